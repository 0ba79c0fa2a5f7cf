' Stand-in for the rest of the HotelGXIF database's procedures that the program calls: the night
' audit's reports (TR_SaveNightDayReport, TR_AutoCheckNightReport, TR_AutoReportCustomSource,
' GY_AutoReportSitedList), bookings and stays (TR_SaveBookEdit, TR_OrderRoomAllSetVIP,
' TR_RefCheckInRoomState, TR_SetRoomSitedPriceFromRate, TR_RoomLinkToRoom,
' TR_OrderRoomSplit, TR_OrderRoomReBackSited, TR_MsgSaveToRoom), rate
' plans (TR_RoomRatePriceDaySet, TR_RateAutoRoomType), agencies and agreement customers
' (TR_Agency*, TR_Custom*), members (VIP_AddPayForVal, VIP_IntegralAdjust, TR_VIPAddScoreValReckonItem), user groups
' (TR_GroupQuanXian*, UT_AddUserGroup), the report plan (TR_HotelReportPlanLoad) and the guest
' history (TR_RefreshHisCustomValue), as their callers use them.
Imports System.Collections.Generic
Imports System.Data

Namespace GXIFServer

    Partial Friend Class SqlProcedures

        Private Sub RegisterMore()
            Proc("TR_SaveNightDayReport", "ChainNo,HotelDay", AddressOf SaveNightDayReport)
            Proc("TR_AutoCheckNightReport", "ChainNo,HotelDay,DoFlag", AddressOf AutoCheckNightReport)
            Proc("TR_AutoReportCustomSource", "ChainNo,HotelDay", AddressOf AutoReportCustomSource)
            Proc("GY_AutoReportSitedList", "ChainNo,HotelDay", AddressOf GYAutoReportSitedList)
            Proc("TR_SaveBookEdit", "OrderNo,CustomName,Company,BookMan,TelNo,BookType,CustomType,CheckInTime,CheckOutTime,CheckDays,WillTime,LadyCount,ManCount,Remarks,VipSubNo,CustomNo,SalerName,Guaran,CustomSource,RateName,OTAOrderNo", AddressOf SaveBookEdit)
            Proc("TR_OrderRoomAllSetVIP", "SubNo,OrderNo,TradeMan,ChainNo,ClearFlag", AddressOf OrderRoomAllSetVIP)
            Proc("TR_RefCheckInRoomState", "RoomNo,BListNo,ChainNo,TradeMan", AddressOf RefCheckInRoomState)
            Proc("TR_SetRoomSitedPriceFromRate", "BListNo,TradeMan", AddressOf SetRoomSitedPriceFromRate)
            Proc("TR_RoomRatePriceDaySet", "RateListNo,StartDay,EndDay,DayIndex,Price", AddressOf RoomRatePriceDaySet)
            Proc("TR_RoomLinkToRoom", "FromOrderNo,ToOrderNo,RoomNo,BListNo,TradeMan", AddressOf RoomLinkToRoom)
            Proc("TR_MsgSaveToRoom", "ChainNo,MsgTime,TradeMan,RoomNo", AddressOf MsgSaveToRoom)
            Proc("TR_HotelReportPlanLoad", "ChainNo,HotelMonth", AddressOf HotelReportPlanLoad)
            Proc("TR_AgencySetRoomBill", "ChainNo,BListNo,AgencyNo,TradeMan,ClearFlag", AddressOf AgencySetRoomBill)
            Proc("TR_AgencySetRoomBillAll", "ChainNo,BListNo,AgencyNo,TradeMan", AddressOf AgencySetRoomBillAll)
            Proc("TR_AgencySavePayFor", "ChainNo,AListNo,PayFor,RDCount,PayForType,TradeMan,PayForMan,Remarks,RoomListNos", AddressOf AgencySavePayFor)
            Proc("TR_AgencyReSetRoomTypePrice", "AListNo", Sub(c) ReSetRoomTypePrice(c, "TR_Agency_Inform", "TR_Agency_RoomType", "AListNo", ",AgencyVal", ",0"))
            Proc("TR_CustomReSetRoomTypePrice", "AListNo", Sub(c) ReSetRoomTypePrice(c, "TR_Custom_Inform", "TR_Custom_RoomType_List", "CustomListNo", "", ""))
            Proc("TR_CustomAddScoreVal", "ChainNo,CListNo,OrderNo,ScoreValue,ManName,TradeMan,InvoiceFlag,Remarks,DepartName", AddressOf CustomAddScoreVal)
            Proc("TR_CustomDubtSendOther", "FromCListNo,ToCListNo,ListNos", AddressOf CustomDubtSendOther)
            Proc("VIP_AddPayForVal", "ChainNo,VIPNo,SubNo,UserName,PayType,PayFor,PayFree,Remarks,OrderNo,SalerMan,TakePlace", AddressOf VIPAddPayForVal)
            Proc("VIP_IntegralAdjust", "ChainNo,VIPNo,SubNo,UserName,Value,CashValue,Remarks,ForItem,RoomNo,DoFlag", AddressOf VIPIntegralAdjust)
            Proc("TR_VIPAddScoreValReckonItem", "ChainNo,SubNo,ItemName,Price,ItemCount,ScoreValue,OrderNo,RoomNo,TradeMan,Remarks,BListNo", AddressOf VIPAddScoreValReckonItem)
            Proc("TR_GroupQuanXianCopy", "SourceNo,TargetNo", AddressOf GroupQuanXianCopy)
            Proc("TR_GroupQuanXianUpdate", "GroupNo", AddressOf GroupQuanXianUpdate)
            Proc("UT_AddUserGroup", "GroupName", AddressOf AddUserGroup)
            Proc("TR_RateAutoRoomType", "ChainNo,RateName,CustomType,DelayRZ,DelayZD,NoShow,Remarks,RateValue", AddressOf RateAutoRoomType)
            Proc("TR_OrderRoomSplit", "OrderNo,ChainNo,BListNos", AddressOf OrderRoomSplit)
            Proc("TR_OrderRoomReBackSited", "OrderNo,BListNo,TradeMan", AddressOf OrderRoomReBackSited)
            Proc("TR_RefreshHisCustomValue", "ListNo", AddressOf RefreshHisCustomValue)
        End Sub

#Region "Night audit reports"

        ' The windows a saved report row compares: the day, month to date, the month before to
        ' the same day, year to date, the same month to date a year back, the year to date a year back.
        Private Shared Function ReportWindows(ByVal p_day As DateTime) As DateTime()()
            Dim m As New DateTime(p_day.Year, p_day.Month, 1)
            Dim y As New DateTime(p_day.Year, 1, 1)
            Return {New DateTime() {p_day, p_day}, New DateTime() {m, p_day}, New DateTime() {m.AddMonths(-1), p_day.AddMonths(-1)},
                    New DateTime() {y, p_day}, New DateTime() {m.AddYears(-1), p_day.AddYears(-1)}, New DateTime() {y.AddYears(-1), p_day.AddYears(-1)}}
        End Function

        Private Shared Sub SetWindow(ByVal c As ProcCall, ByVal p_window() As DateTime)
            c.SetArg("A", p_window(0).ToString("yyyy-MM-dd"))
            c.SetArg("B", p_window(1).ToString("yyyy-MM-dd"))
            c.SetArg("Days", CInt((p_window(1) - p_window(0)).TotalDays) + 1)
        End Sub

        ' the rooms of the chain (by type when p_byType)
        Private Const c_strChainRooms As String = " FROM TR_Room_Inform r,TR_Room_Type t WHERE r.TypeListNo=t.ListNo AND t.Chain_No=@ChainNo"

        ' the charges k of the chain whose hotel day is in the window @A..@B
        Private Const c_strChargesInWindow As String = " FROM TR_Consume_List k WHERE k.Order_No IN (SELECT Order_No FROM TR_Order_Inform WHERE Chain_No=@ChainNo)" &
            " AND " & c_strChargeDay & " BETWEEN @A AND @B"

        ' the lines saved by TR_AutoReportSitedList for the days of the window, d, with their order o
        Private Const c_strSavedLines As String = " FROM TR_Rephoteldaylist d LEFT JOIN TR_Order_Inform o ON o.Order_No=d.Order_No WHERE d.Chain_No=@ChainNo AND date(d.HotelDate) BETWEEN @A AND @B"
        ' a room let for the night: a room line (not the day's other lines), not hourly, not free
        Private Const c_strLetNight As String = "d.BListNo>0 AND ifnull(d.Sited_TimeFlag,0)=0 AND ifnull(d.Sited_FreeFlag,0)=0"

        Private Shared Function Number(ByVal p_value As Object) As Double
            If p_value Is DBNull.Value OrElse p_value Is Nothing Then Return 0
            Return Convert.ToDouble(p_value, Globalization.CultureInfo.InvariantCulture)
        End Function

        Private Shared Function Ratio(ByVal p_num As Double, ByVal p_den As Double, Optional ByVal p_factor As Double = 1) As Double
            If p_den = 0 Then Return 0
            Return Math.Round(p_num * p_factor / p_den, 2)
        End Function

        ' name -> value of a grouped query (first column the name, second the value)
        Private Shared Function Grouped(ByVal c As ProcCall, ByVal p_sql As String) As List(Of KeyValuePair(Of String, Double))
            Dim l As New List(Of KeyValuePair(Of String, Double))
            For Each r As DataRow In c.Rows(p_sql).Rows
                l.Add(New KeyValuePair(Of String, Double)(Convert.ToString(r(0)).Trim(), Number(r(1))))
            Next
            Return l
        End Function

        ' One report section: its TypeID, the heading's name and value, its detail lines.
        Private Class ReportSection
            Public TypeID As Integer
            Public Heading As String
            Public Value As Double
            Public Lines As New List(Of KeyValuePair(Of String, Double))
        End Class

        Private Shared Function Section(ByVal p_list As List(Of ReportSection), ByVal p_typeID As Integer, ByVal p_heading As String, ByVal p_value As Double) As ReportSection
            Dim s As New ReportSection With {.TypeID = p_typeID, .Heading = p_heading, .Value = p_value}
            p_list.Add(s)
            Return s
        End Function

        ' the day report's sections for the window @A..@B (@Days days)
        Private Shared Function DayReportSections(ByVal c As ProcCall, ByVal p_repairNow As Double) As List(Of ReportSection)
            Dim l As New List(Of ReportSection)
            Dim days As Integer = CInt(c.Num("Days"))
            Dim rooms As Double = Number(c.Scalar("SELECT COUNT(*)" & c_strChainRooms)) * days
            Dim s As ReportSection = Section(l, 1, "客房总数", rooms)
            s.Lines.Add(New KeyValuePair(Of String, Double)("维修房数", p_repairNow))
            s.Lines.Add(New KeyValuePair(Of String, Double)("可出租房数", rooms - p_repairNow))

            Dim tot As DataRow = c.Rows("SELECT SUM(CASE WHEN " & c_strLetNight & " THEN 1 ELSE 0 END),SUM(CASE WHEN " & c_strLetNight & " THEN ifnull(d.RoomPrice,0) ELSE 0 END)," &
                "SUM(CASE WHEN d.BListNo>0 AND ifnull(d.Sited_TimeFlag,0)=1 THEN 1 ELSE 0 END),SUM(CASE WHEN d.BListNo>0 AND ifnull(d.Sited_FreeFlag,0)=1 THEN 1 ELSE 0 END)," &
                "SUM(CASE WHEN d.BListNo>0 AND ifnull(d.Sited_LongFlag,0)>0 THEN 1 ELSE 0 END),SUM(ifnull(d.Man_Count,0))" & c_strSavedLines).Rows(0)
            Dim letCount As Double = Number(tot(0))
            Dim roomVal As Double = Number(c.Scalar("SELECT SUM(k.Item_Value)" & c_strChargesInWindow & " AND k.Item_Type='客房'"))
            Dim byType As DataTable = c.Rows("SELECT t.Room_Type,COUNT(r.ListNo)*@Days AS Rooms," &
                "(SELECT COUNT(*)" & c_strSavedLines & " AND d.Room_Type=t.Room_Type AND " & c_strLetNight & ") AS LetCount," &
                "(SELECT SUM(ifnull(d.TJ_RoomVal,0))" & c_strSavedLines & " AND d.Room_Type=t.Room_Type) AS RoomVal," &
                "(SELECT SUM(ifnull(d.RoomPrice,0))" & c_strSavedLines & " AND d.Room_Type=t.Room_Type AND " & c_strLetNight & ") AS PriceSum" &
                " FROM TR_Room_Type t LEFT JOIN TR_Room_Inform r ON r.TypeListNo=t.ListNo WHERE t.Chain_No=@ChainNo GROUP BY t.Room_Type ORDER BY t.Room_Type")

            Dim sLet As ReportSection = Section(l, 2, "客房出租数总数", letCount)
            Dim sRate As ReportSection = Section(l, 3, "客房出租率", Ratio(letCount, rooms, 100))
            Dim sAvg As ReportSection = Section(l, 4, "平均房价", Ratio(Number(tot(1)), letCount))
            Dim sVal As ReportSection = Section(l, 5, "房租收入", roomVal)
            Section(l, 6, "平均房租(房租/出租数)", Ratio(roomVal, letCount))
            Section(l, 7, "住店人数", Number(tot(5)))
            s = Section(l, 8, "住房项目统计", 0)
            s.Lines.Add(New KeyValuePair(Of String, Double)("过夜房数", letCount))
            s.Lines.Add(New KeyValuePair(Of String, Double)("钟点房数", Number(tot(2))))
            s.Lines.Add(New KeyValuePair(Of String, Double)("免费房数", Number(tot(3))))
            s.Lines.Add(New KeyValuePair(Of String, Double)("长包房数", Number(tot(4))))
            s.Lines.Add(New KeyValuePair(Of String, Double)("AVP(房费/住房数)", Ratio(roomVal, letCount)))
            s.Lines.Add(New KeyValuePair(Of String, Double)("RAP(房费/总房数)", Ratio(roomVal, rooms)))
            Dim sRateT As ReportSection = Section(l, 17, "客房出租率-房型", Ratio(letCount, rooms, 100))
            Dim sAvgT As ReportSection = Section(l, 18, "平均房价-房型", Ratio(Number(tot(1)), letCount))
            For Each r As DataRow In byType.Rows
                Dim name As String = Convert.ToString(r("Room_Type")).Trim()
                sLet.Lines.Add(New KeyValuePair(Of String, Double)(name, Number(r("LetCount"))))
                sVal.Lines.Add(New KeyValuePair(Of String, Double)(name, Number(r("RoomVal"))))
                sRateT.Lines.Add(New KeyValuePair(Of String, Double)(name, Ratio(Number(r("LetCount")), Number(r("Rooms")), 100)))
                sAvgT.Lines.Add(New KeyValuePair(Of String, Double)(name, Ratio(Number(r("PriceSum")), Number(r("LetCount")))))
            Next
            sRate.Lines.AddRange(sRateT.Lines)
            sAvg.Lines.AddRange(sAvgT.Lines)

            ' takings: the charges by kind and by item, the payments by way of payment
            s = Section(l, 9, "营业收入项目类型统计", Number(c.Scalar("SELECT SUM(k.Item_Value)" & c_strChargesInWindow)))
            s.Lines = Grouped(c, "SELECT ifnull(k.Item_Type,''),SUM(k.Item_Value)" & c_strChargesInWindow & " AND ifnull(k.Item_Value,0)<>0 GROUP BY ifnull(k.Item_Type,'') ORDER BY 1")
            s = Section(l, 10, "营业收入项目明细统计", Number(c.Scalar("SELECT SUM(k.Item_Value)" & c_strChargesInWindow)))
            s.Lines = Grouped(c, "SELECT ifnull(k.Item_Name,''),SUM(k.Item_Value)" & c_strChargesInWindow & " AND ifnull(k.Item_Value,0)<>0 GROUP BY ifnull(k.Item_Name,'') ORDER BY 1")
            Const payments As String = " FROM TR_Consume_List k WHERE k.Order_No IN (SELECT Order_No FROM TR_Order_Inform WHERE Chain_No=@ChainNo) AND date(k.TradeTime) BETWEEN @A AND @B AND ifnull(k.PayFor_Value,0)<>0"
            s = Section(l, 11, "收款项目统计Σ", Number(c.Scalar("SELECT SUM(k.PayFor_Value)" & payments)))
            s.Lines = Grouped(c, "SELECT ifnull(k.PayFor_Type,''),SUM(k.PayFor_Value)" & payments & " GROUP BY ifnull(k.PayFor_Type,'') ORDER BY 1")

            ' the orders settled in the window: their charges by kind and item, their payments
            Const settled As String = " FROM TR_Consume_List k,TR_Order_Inform o WHERE k.Order_No=o.Order_No AND o.Chain_No=@ChainNo AND o.Order_State=3 AND date(o.ReckonTime) BETWEEN @A AND @B"
            s = Section(l, 12, "结账项目类型统计", Number(c.Scalar("SELECT SUM(k.Item_Value)" & settled)))
            s.Lines = Grouped(c, "SELECT ifnull(k.Item_Type,''),SUM(k.Item_Value)" & settled & " AND ifnull(k.Item_Value,0)<>0 GROUP BY ifnull(k.Item_Type,'') ORDER BY 1")
            s = Section(l, 13, "结账项目明细统计", Number(c.Scalar("SELECT SUM(k.Item_Value)" & settled)))
            s.Lines = Grouped(c, "SELECT ifnull(k.Item_Name,''),SUM(k.Item_Value)" & settled & " AND ifnull(k.Item_Value,0)<>0 GROUP BY ifnull(k.Item_Name,'') ORDER BY 1")
            s = Section(l, 14, "结账收款项目统计", Number(c.Scalar("SELECT SUM(k.PayFor_Value)" & settled)))
            s.Lines = Grouped(c, "SELECT ifnull(k.PayFor_Type,''),SUM(k.PayFor_Value)" & settled & " AND ifnull(k.PayFor_Value,0)<>0 GROUP BY ifnull(k.PayFor_Type,'') ORDER BY 1")

            ' members: cards issued, top-ups by card type and by way of payment, the totals
            Const cards As String = " FROM VIP_Item i,VIP_Main v WHERE i.VIP_No=v.VIP_No AND v.Chain_No=@ChainNo AND date(i.RegisterTime) BETWEEN @A AND @B"
            s = Section(l, 19, "会员办卡数量统计", Number(c.Scalar("SELECT COUNT(*)" & cards)))
            s.Lines = Grouped(c, "SELECT ifnull(v.VIP_Type,''),COUNT(*)" & cards & " GROUP BY ifnull(v.VIP_Type,'') ORDER BY 1")
            Const topUps As String = " FROM VIP_Consume_List p LEFT JOIN VIP_Main v ON v.VIP_No=p.VIP_No WHERE p.Chain_No=@ChainNo AND date(p.Trade_Date) BETWEEN @A AND @B AND ifnull(p.PayFor_Val,0)<>0"
            s = Section(l, 20, "会员类型充值统计", Number(c.Scalar("SELECT SUM(p.PayFor_Val)" & topUps)))
            s.Lines = Grouped(c, "SELECT ifnull(v.VIP_Type,''),SUM(p.PayFor_Val)" & topUps & " GROUP BY ifnull(v.VIP_Type,'') ORDER BY 1")
            s = Section(l, 21, "会员充值方式统计", Number(c.Scalar("SELECT SUM(p.PayFor_Val)" & topUps)))
            s.Lines = Grouped(c, "SELECT ifnull(p.PayMent_Type,''),SUM(p.PayFor_Val)" & topUps & " GROUP BY ifnull(p.PayMent_Type,'') ORDER BY 1")
            s = Section(l, 22, "会员综合项目统计", 0)
            Dim vip As DataRow = c.Rows("SELECT SUM(ifnull(p.PayFor_Val,0)),SUM(ifnull(p.PayFree_Val,0)),SUM(ifnull(p.Score_Val,0)),SUM(ifnull(p.Integ_Val,0)) FROM VIP_Consume_List p WHERE p.Chain_No=@ChainNo AND date(p.Trade_Date) BETWEEN @A AND @B").Rows(0)
            s.Lines.Add(New KeyValuePair(Of String, Double)("会员充值", Number(vip(0))))
            s.Lines.Add(New KeyValuePair(Of String, Double)("会员赠送", Number(vip(1))))
            s.Lines.Add(New KeyValuePair(Of String, Double)("会员消费", Number(vip(2))))
            s.Lines.Add(New KeyValuePair(Of String, Double)("会员积分", Number(vip(3))))
            ' agreement customers: charged to account, paid back, let off
            s = Section(l, 23, "协议应收账款统计", 0)
            Dim dubt As DataRow = c.Rows("SELECT SUM(CASE WHEN DoType=0 THEN ifnull(PayForValue,0) ELSE 0 END),SUM(CASE WHEN DoType=1 AND ifnull(FreeFlag,0)=0 THEN ifnull(PayForValue,0) ELSE 0 END)," &
                "SUM(CASE WHEN DoType=1 AND ifnull(FreeFlag,0)=1 THEN ifnull(PayForValue,0) ELSE 0 END) FROM TR_Custom_Dubt_List WHERE Chain_No=@ChainNo AND date(TradeTime) BETWEEN @A AND @B").Rows(0)
            s.Lines.Add(New KeyValuePair(Of String, Double)("挂账金额", Number(dubt(0))))
            s.Lines.Add(New KeyValuePair(Of String, Double)("回款金额", Number(dubt(1))))
            s.Lines.Add(New KeyValuePair(Of String, Double)("免账金额", Number(dubt(2))))
            Return l
        End Function

        ' TR_SaveNightDayReport chain,day: the day's business report, saved as TR_RepHotelDayReport
        ' rows (TypeID the section, SubID 0 its heading, 1.. its lines), each with its value of
        ' the day, month to date, the month before to the same day, year to date and the same
        ' periods a year back. It reads the rooms in house that TR_AutoReportSitedList saved.
        Private Shared Sub SaveNightDayReport(ByVal c As ProcCall)
            Dim day As DateTime = DateOf(c.Arg("HotelDay")).Date
            c.SetArg("Day", day.ToString("yyyy-MM-dd"))
            c.Run("DELETE FROM TR_RepHotelDayReport WHERE Chain_No=@ChainNo AND date(HotelDate)=@Day")
            Dim repairNow As Double = Number(c.Scalar("SELECT COUNT(*)" & c_strChainRooms & " AND (r.Room_State=6 OR ifnull(r.Fault_Flag,0)=1)"))
            Dim windows()() As DateTime = ReportWindows(day)
            Dim values As New List(Of Dictionary(Of String, Double))
            Dim daySections As List(Of ReportSection) = Nothing
            For w As Integer = 0 To windows.Length - 1
                SetWindow(c, windows(w))
                ' the repair rooms are known for the day only: a window adds up the days saved before
                Dim repair As Double = Number(c.Scalar("SELECT SUM(DayVal) FROM TR_RepHotelDayReport WHERE Chain_No=@ChainNo AND TypeID=1 AND ItemName='维修房数' AND date(HotelDate) BETWEEN @A AND @B"))
                If windows(w)(0) <= day AndAlso day <= windows(w)(1) Then repair += repairNow
                Dim sections As List(Of ReportSection) = DayReportSections(c, repair)
                If w = 0 Then daySections = sections
                Dim d As New Dictionary(Of String, Double)
                For Each s As ReportSection In sections
                    d(s.TypeID & "|" & s.Heading) = s.Value
                    For Each line As KeyValuePair(Of String, Double) In s.Lines
                        d(s.TypeID & "|" & line.Key) = line.Value
                    Next
                Next
                values.Add(d)
            Next
            For Each s As ReportSection In daySections
                SaveReportRow(c, values, s.TypeID, 0, s.Heading)
                For i As Integer = 0 To s.Lines.Count - 1
                    SaveReportRow(c, values, s.TypeID, i + 1, s.Lines(i).Key)
                Next
            Next
        End Sub

        Private Shared Sub SaveReportRow(ByVal c As ProcCall, ByVal p_values As List(Of Dictionary(Of String, Double)), ByVal p_typeID As Integer, ByVal p_subID As Integer, ByVal p_name As String)
            Dim cols() As String = {"DayVal", "MonthVal", "MonthValB", "YearVal", "LMonthVal", "LYearVal"}
            For w As Integer = 0 To cols.Length - 1
                Dim v As Double = 0
                p_values(w).TryGetValue(p_typeID & "|" & p_name, v)
                c.SetArg(cols(w), v)
            Next
            c.SetArg("TypeID", p_typeID)
            c.SetArg("SubID", p_subID)
            c.SetArg("ItemName", p_name)
            c.Run("INSERT INTO TR_RepHotelDayReport(HotelDate,Chain_No,TypeID,SubID,ItemName,DayVal,MonthVal,MonthValB,YearVal,LMonthVal,LYearVal)" &
                  " VALUES(@Day,@ChainNo,@TypeID,@SubID,@ItemName,@DayVal,@MonthVal,@MonthValB,@YearVal,@LMonthVal,@LYearVal)")
        End Sub

        ' TR_AutoCheckNightReport chain,day,flag: after the audit, the day's reports that are not
        ' saved yet are made (the rooms in house, the guests' accounts, and with flag 1 the
        ' business report); the run is logged as TR_Night_Rent_List DoTypeID 2.
        Private Shared Sub AutoCheckNightReport(ByVal c As ProcCall)
            c.SetArg("Day", DateOf(c.Arg("HotelDay")).ToString("yyyy-MM-dd"))
            If Number(c.Scalar("SELECT COUNT(*) FROM TR_Rephoteldaylist WHERE Chain_No=@ChainNo AND date(HotelDate)=@Day")) = 0 Then AutoReportSitedList(c)
            If Number(c.Scalar("SELECT COUNT(*) FROM TR_RepNightSitedList WHERE Chain_No=@ChainNo AND date(HotelDate)=@Day")) = 0 Then SaveNightCheckSited(c)
            If c.Num("DoFlag") = 1 AndAlso Number(c.Scalar("SELECT COUNT(*) FROM TR_RepHotelDayReport WHERE Chain_No=@ChainNo AND date(HotelDate)=@Day")) = 0 Then SaveNightDayReport(c)
            c.SetArg("UserName", "")
            c.Run("INSERT INTO TR_Night_Rent_List(Chain_No,TradeTime,DoTypeID,CheckDate,UserName) VALUES(@ChainNo,datetime('now','localtime'),2,@Day,@UserName)")
        End Sub

        ' TR_AutoReportCustomSource chain,day: the sales of the day by room type (TypeID 0) and by
        ' the orders' channel (Custom_Source, TypeID 1), saved as TR_RepHotelCustomSource: rooms
        ' available, rooms let, average price, occupancy % and RevPer (average price x occupancy)
        ' of the day, month to date (M) and year to date (Y), from the rooms in house that
        ' TR_AutoReportSitedList saved.
        Private Shared Sub AutoReportCustomSource(ByVal c As ProcCall)
            Dim day As DateTime = DateOf(c.Arg("HotelDay")).Date
            c.SetArg("Day", day.ToString("yyyy-MM-dd"))
            c.Run("DELETE FROM TR_RepHotelCustomSource WHERE Chain_No=@ChainNo AND date(HotelDate)=@Day")
            Dim windows()() As DateTime = ReportWindows(day)
            Dim groups()() As String = {New String() {"0", "t.Room_Type", "d.Room_Type"}, New String() {"1", "NULL", "ifnull(o.Custom_Source,'')"}}
            Dim allRooms As Double = Number(c.Scalar("SELECT COUNT(*)" & c_strChainRooms))
            For Each g() As String In groups
                ' the names: every room type; every channel with a room let this year
                Dim names As New List(Of String)
                Dim rack As New Dictionary(Of String, Double)
                Dim rooms As New Dictionary(Of String, Double)
                If g(0) = "0" Then
                    For Each r As DataRow In c.Rows("SELECT t.Room_Type,MAX(t.Room_Price),COUNT(r.ListNo) FROM TR_Room_Type t LEFT JOIN TR_Room_Inform r ON r.TypeListNo=t.ListNo WHERE t.Chain_No=@ChainNo GROUP BY t.Room_Type ORDER BY t.Room_Type").Rows
                        Dim n As String = Convert.ToString(r(0)).Trim()
                        names.Add(n)
                        rack(n) = Number(r(1))
                        rooms(n) = Number(r(2))
                    Next
                Else
                    SetWindow(c, windows(3))
                    For Each r As DataRow In c.Rows("SELECT DISTINCT " & g(2) & c_strSavedLines & " AND " & c_strLetNight & " ORDER BY 1").Rows
                        Dim n As String = Convert.ToString(r(0)).Trim()
                        names.Add(n)
                        rack(n) = 0
                        rooms(n) = allRooms
                    Next
                End If
                Dim stats As New List(Of Dictionary(Of String, Double()))
                For Each w As Integer In {0, 1, 3}
                    SetWindow(c, windows(w))
                    Dim d As New Dictionary(Of String, Double())
                    For Each r As DataRow In c.Rows("SELECT " & g(2) & ",SUM(CASE WHEN " & c_strLetNight & " THEN 1 ELSE 0 END),SUM(ifnull(d.TJ_RoomVal,0))" & c_strSavedLines & " GROUP BY 1").Rows
                        d(Convert.ToString(r(0)).Trim()) = {Number(r(1)), Number(r(2)), CInt(c.Num("Days"))}
                    Next
                    stats.Add(d)
                Next
                For Each n As String In names
                    c.SetArg("TypeID", CInt(g(0)))
                    c.SetArg("ItemName", n)
                    c.SetArg("RoomPrice", rack(n))
                    c.SetArg("RoomCount", rooms(n))
                    Dim suffix() As String = {"", "M", "Y"}
                    For k As Integer = 0 To 2
                        Dim v() As Double = Nothing
                        If Not stats(k).TryGetValue(n, v) Then v = {0, 0, 0}
                        Dim days As Double = If(k = 0, 1, (windows(If(k = 1, 1, 3))(1) - windows(If(k = 1, 1, 3))(0)).TotalDays + 1)
                        Dim avg As Double = Ratio(v(1), v(0))
                        Dim rate As Double = Ratio(v(0), rooms(n) * days, 100)
                        c.SetArg("CZCount" & suffix(k), v(0))
                        c.SetArg("AVPrice" & suffix(k), avg)
                        c.SetArg("CZRateVal" & suffix(k), rate)
                        c.SetArg("RevPer" & suffix(k), Math.Round(avg * rate / 100, 2))
                    Next
                    c.Run("INSERT INTO TR_RepHotelCustomSource(HotelDate,Chain_No,TypeID,ItemName,RoomPrice,RoomCount,CZCount,AVPrice,CZRateVal,RevPer,CZCountM,AVPriceM,CZRateValM,RevPerM,CZCountY,AVPriceY,CZRateValY,RevPerY)" &
                          " VALUES(@Day,@ChainNo,@TypeID,@ItemName,@RoomPrice,@RoomCount,@CZCount,@AVPrice,@CZRateVal,@RevPer,@CZCountM,@AVPriceM,@CZRateValM,@RevPerM,@CZCountY,@AVPriceY,@CZRateValY,@RevPerY)")
                Next
            Next
        End Sub

        ' GY_AutoReportSitedList chain,day: the apartment (long-stay) part of the rooms in house of
        ' the day is made again from the orders (a stay changed to or from long-stay after the
        ' audit counts as it now is); the other saved lines of the day stay as they were.
        Private Shared Sub GYAutoReportSitedList(ByVal c As ProcCall)
            c.SetArg("Day", DateOf(c.Arg("HotelDay")).ToString("yyyy-MM-dd"))
            Const others As String = "FROM TR_Rephoteldaylist WHERE Chain_No=@ChainNo AND date(HotelDate)=@Day AND ifnull(Sited_LongFlag,0)=0"
            Dim keep As DataTable = c.Rows("SELECT * " & others)
            AutoReportSitedList(c)
            c.Run("DELETE " & others)
            Dim cols As New List(Of String)
            For Each col As DataColumn In keep.Columns
                If col.ColumnName <> "ListNo" Then cols.Add(col.ColumnName)
            Next
            Dim sql As String = "INSERT INTO TR_Rephoteldaylist(" & String.Join(",", cols) & ") VALUES(@K_" & String.Join(",@K_", cols) & ")"
            For Each r As DataRow In keep.Rows
                For Each col As String In cols
                    ' the day as the audit saved it (text yyyy-MM-dd, as the reports compare it), not the DateTime read back
                    c.SetArg("K_" & col, If(col = "HotelDate", c.Arg("Day"), r(col)))
                Next
                c.Run(sql)
            Next
        End Sub

#End Region

#Region "Bookings and stays"

        ' TR_SaveBookEdit order,name,company,booker,tel,booktype,customtype,arrival,departure,days,
        ' holduntil,ladies,men,remarks,vipsubno,customno,saler,guarantee,source,rate,otano: the
        ' booking's details are changed; its room lines not yet in house take the new arrival
        ' and departure.
        Private Shared Sub SaveBookEdit(ByVal c As ProcCall)
            For Each n As String In {"CheckInTime", "CheckOutTime", "WillTime"}
                c.SetArg(n, DateOf(c.Arg(n)).ToString("yyyy-MM-dd HH:mm:ss"))
            Next
            If c.Run("UPDATE TR_Order_Inform SET Custom_Name=@CustomName,Custom_Company=@Company,Book_LinkMan=@BookMan,Book_LinkTel=@TelNo,Book_Type=@BookType,Custom_Type=@CustomType," &
                     "CheckInTime=@CheckInTime,CheckOutTime=@CheckOutTime,CheckDays=@CheckDays,WillTime=@WillTime,Lady_Count=@LadyCount,Man_Count=@ManCount,Remarks=@Remarks,Custom_No=@CustomNo," &
                     "Vip_SubNo=@VipSubNo,SalerName=@SalerName,intGuaran=@Guaran,Custom_Source=@CustomSource,RateName=@RateName,OTAOrderNo=@OTAOrderNo WHERE Order_No=@OrderNo") = 0 Then
                Throw New InvalidOperationException("order " & c.Str("OrderNo") & " not found")
            End If
            c.SetArg("Days", Math.Max(1, CInt((DateOf(c.Arg("CheckOutTime")).Date - DateOf(c.Arg("CheckInTime")).Date).TotalDays)))
            c.Run("UPDATE TR_Order_Room_List SET Into_Date=@CheckInTime,SelectRoomTime=@CheckInTime,Cancel_Date=@CheckOutTime,DefCancel_Time=@CheckOutTime,Sited_Days=@Days" &
                  " WHERE Order_No=@OrderNo AND Room_BillState<2")
        End Sub

        ' the price of rate plan @Rate for the line's room type on @Day, or NULL when the plan has none
        Private Const c_strLineRatePrice As String = "SELECT TR_GetRateDayRoomPrice(o.Chain_No,@Rate,l.Room_Type,@Day) FROM TR_Order_Room_List l,TR_Order_Inform o WHERE l.Order_No=o.Order_No AND l.ListNo=@BListNo"

        ' logs a room line's price change as TR_AddRoomPriceList (SqlProcedures.FrontDesk.vb) does
        Private Shared Sub LogPriceChange(ByVal c As ProcCall, ByVal p_old As Object, ByVal p_new As Object, ByVal p_remarks As String)
            c.SetArg("OldPrice", p_old)
            c.SetArg("NewPrice", p_new)
            c.SetArg("Remarks", p_remarks)
            AddRoomPriceList(c)
        End Sub

        ' TR_OrderRoomAllSetVIP subno,order,trademan,chain,flag: flag 0 puts the member card on the
        ' order and gives its rooms not yet gone the member's price (the card type's rate plan,
        ' VIP_Type_List 'T6房价代码'); flag 1 takes the card off and puts the rooms back on the
        ' room type's rack price. Each price changed is logged in TR_RoomPrice_List.
        Private Shared Sub OrderRoomAllSetVIP(ByVal c As ProcCall)
            Dim clear As Boolean = c.Num("ClearFlag") = 1
            Dim rate As Object = DBNull.Value
            If clear Then
                c.Run("UPDATE TR_Order_Inform SET Vip_SubNo='',Custom_No=CASE WHEN Custom_No IN (SELECT VIP_No FROM VIP_Item WHERE Sub_No=@SubNo) THEN '' ELSE Custom_No END WHERE Order_No=@OrderNo")
            Else
                rate = c.Scalar("SELECT a.RateName FROM VIP_Type_List a,VIP_Main c,VIP_Item d WHERE a.Type_Name=c.VIP_Type AND c.VIP_No=d.VIP_No AND d.Sub_No=@SubNo AND a.Chain_No=@ChainNo AND a.Modul_Name='T6房价代码' LIMIT 1")
                c.SetArg("Rate", rate)
                c.Run("UPDATE TR_Order_Inform SET Vip_SubNo=@SubNo,Custom_No=ifnull((SELECT VIP_No FROM VIP_Item WHERE Sub_No=@SubNo),Custom_No)," &
                      "RateName=CASE WHEN ifnull(@Rate,'')<>'' THEN @Rate ELSE RateName END WHERE Order_No=@OrderNo")
                If rate Is DBNull.Value Then rate = c.Scalar("SELECT RateName FROM TR_Order_Inform WHERE Order_No=@OrderNo")
            End If
            c.SetArg("Rate", rate)
            c.SetArg("Day", Now.ToString("yyyy-MM-dd"))
            For Each r As DataRow In c.Rows("SELECT l.ListNo,l.RoomPrice,t.Room_Price FROM TR_Order_Room_List l,TR_Order_Inform o,TR_Room_Type t WHERE l.Order_No=o.Order_No AND t.Chain_No=o.Chain_No AND t.Room_Type=l.Room_Type" &
                                            " AND l.Order_No=@OrderNo AND l.Room_BillState<3").Rows
                c.SetArg("BListNo", r("ListNo"))
                Dim price As Object = If(clear, r("Room_Price"), c.Scalar(c_strLineRatePrice))
                If price Is DBNull.Value OrElse Number(price) = Number(r("RoomPrice")) Then Continue For
                c.SetArg("Price", price)
                c.Run("UPDATE TR_Order_Room_List SET RoomPrice=@Price,RateName=CASE WHEN @Rate IS NULL THEN RateName ELSE @Rate END WHERE ListNo=@BListNo")
                LogPriceChange(c, r("RoomPrice"), price, If(clear, "清除会员价", "会员价:" & c.Str("SubNo")))
            Next
        End Sub

        ' TR_RefCheckInRoomState room,blistno,chain,trademan: after a stay is edited the room's state
        ' follows it: in house makes the room occupied (hourly when the stay is), a booked line
        ' makes a vacant room booked.
        Private Shared Sub RefCheckInRoomState(ByVal c As ProcCall)
            Dim t As DataTable = c.Rows("SELECT l.Room_BillState,ifnull(l.Sited_TimeFlag,0) AS TimeFlag,l.Room_No FROM TR_Order_Room_List l WHERE l.ListNo=@BListNo")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("room line " & c.Str("BListNo") & " not found")
            If c.Str("RoomNo") = "" Then c.SetArg("RoomNo", t.Rows(0)("Room_No"))
            Dim state As Object = c.Scalar("SELECT a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@RoomNo AND b.Chain_No=@ChainNo")
            If state Is DBNull.Value Then Throw New InvalidOperationException("room " & c.Str("RoomNo") & " not found")
            Dim bill As Integer = CInt(Number(t.Rows(0)("Room_BillState")))
            Dim want As Integer = CInt(Number(state))
            If bill = 2 Then
                want = If(Number(t.Rows(0)("TimeFlag")) = 1, 3, 2)
            ElseIf bill < 2 AndAlso want = 0 Then
                want = 1
            End If
            If want = CInt(Number(state)) Then Return
            Dim trademan As Object = c.Arg("TradeMan")
            RoomTo(c, c.Arg("RoomNo"), want, "入住修改")
            c.SetArg("TradeMan", trademan)
        End Sub

        ' TR_SetRoomSitedPriceFromRate blistno,trademan: the stay's price plan (TR_Order_RoomPrice_List)
        ' is made again: the nights not yet charged are removed and each night from arrival to
        ' departure that has none gets the price of the stay's rate plan for its room type on that
        ' day (the stay's own price where the plan has none).
        Private Shared Sub SetRoomSitedPriceFromRate(ByVal c As ProcCall)
            Dim t As DataTable = c.Rows("SELECT l.SelectRoomTime,l.Cancel_Date,l.RoomPrice,CASE WHEN ifnull(l.RateName,'')<>'' THEN l.RateName ELSE o.RateName END AS Rate" &
                                        " FROM TR_Order_Room_List l,TR_Order_Inform o WHERE l.Order_No=o.Order_No AND l.ListNo=@BListNo")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("room line " & c.Str("BListNo") & " not found")
            c.SetArg("Rate", t.Rows(0)("Rate"))
            c.Run("DELETE FROM TR_Order_RoomPrice_List WHERE BListNo=@BListNo AND ifnull(UsedFlag,0)=0")
            Dim first As DateTime = DateOf(t.Rows(0)("SelectRoomTime")).Date
            Dim last As DateTime = DateOf(t.Rows(0)("Cancel_Date")).Date.AddDays(-1)
            If last < first Then last = first
            Dim d As DateTime = first
            While d <= last
                c.SetArg("Day", d.ToString("yyyy-MM-dd"))
                Dim price As Object = c.Scalar(c_strLineRatePrice)
                c.SetArg("Price", If(price Is DBNull.Value, t.Rows(0)("RoomPrice"), price))
                c.Run("INSERT INTO TR_Order_RoomPrice_List(BListNo,TradeTime,UserName,HotelDay,RoomPrice,UsedFlag) SELECT @BListNo,datetime('now','localtime'),@TradeMan,@Day,@Price,0" &
                      " WHERE NOT EXISTS(SELECT 1 FROM TR_Order_RoomPrice_List WHERE BListNo=@BListNo AND date(HotelDay)=@Day)")
                d = d.AddDays(1)
            End While
        End Sub

        ' TR_RoomRatePriceDaySet ratelistno,start,end,dayindex,price: the plan line's own price on
        ' each day of the period (dayindex 0 every day, 1..7 only Sundays..Saturdays), TR_Room_Rate_Day.
        Private Shared Sub RoomRatePriceDaySet(ByVal c As ProcCall)
            If c.Scalar("SELECT ListNo FROM TR_Room_Rate_List WHERE ListNo=@RateListNo") Is DBNull.Value Then Throw New InvalidOperationException("rate line " & c.Str("RateListNo") & " not found")
            Dim index As Integer = CInt(c.Num("DayIndex"))
            Dim d As DateTime = DateOf(c.Arg("StartDay")).Date
            Dim last As DateTime = DateOf(c.Arg("EndDay")).Date
            While d <= last
                If index = 0 OrElse CInt(d.DayOfWeek) = index - 1 Then
                    c.SetArg("Day", d.ToString("yyyy-MM-dd"))
                    If c.Run("UPDATE TR_Room_Rate_Day SET RatePrice=@Price WHERE RateListNo=@RateListNo AND date(RateDay)=@Day") = 0 Then
                        c.Run("INSERT INTO TR_Room_Rate_Day(RateListNo,RateDay,RatePrice) VALUES(@RateListNo,@Day,@Price)")
                    End If
                End If
                d = d.AddDays(1)
            End While
        End Sub

        ' TR_RoomLinkToRoom fromorder,toorder,room,blistno,trademan: the room (its line and charges
        ' not settled) joins the other order; an order left with no room is closed as cancelled.
        Private Shared Sub RoomLinkToRoom(ByVal c As ProcCall)
            If c.Str("FromOrderNo") = c.Str("ToOrderNo") Then Throw New InvalidOperationException("the room is on that order already")
            If c.Scalar("SELECT Order_No FROM TR_Order_Inform WHERE Order_No=@ToOrderNo AND Order_State<2") Is DBNull.Value Then Throw New InvalidOperationException("order " & c.Str("ToOrderNo") & " is not open")
            If c.Run("UPDATE TR_Order_Room_List SET Order_No=@ToOrderNo,IsMainRoom=0 WHERE ListNo=@BListNo AND Order_No=@FromOrderNo") = 0 Then
                Throw New InvalidOperationException("room line " & c.Str("BListNo") & " is not on order " & c.Str("FromOrderNo"))
            End If
            c.Run("UPDATE TR_Consume_List SET Order_No=@ToOrderNo WHERE Order_No=@FromOrderNo AND (BListNo=@BListNo OR Room_No=@RoomNo) AND ifnull(CheckOk,0)=0")
            If Number(c.Scalar("SELECT COUNT(*) FROM TR_Order_Room_List WHERE Order_No=@FromOrderNo")) = 0 Then
                c.Run("UPDATE TR_Consume_List SET Order_No=@ToOrderNo WHERE Order_No=@FromOrderNo AND ifnull(CheckOk,0)=0")
                c.Run("UPDATE TR_Order_Inform SET Order_State=2,ReckonTime=datetime('now','localtime'),ReckonMan=@TradeMan,Remarks=ifnull(Remarks,'') || ' 联房:' || @ToOrderNo WHERE Order_No=@FromOrderNo")
            End If
        End Sub

        ' TR_MsgSaveToRoom chain,time,trademan,room: the message just saved for the room (the
        ' user's newest TR_Message_List row for it since that time) is put on the room.
        Private Shared Sub MsgSaveToRoom(ByVal c As ProcCall)
            c.SetArg("MsgTime", DateOf(c.Arg("MsgTime")).AddMinutes(-1).ToString("yyyy-MM-dd HH:mm:ss"))
            Dim msg As Object = c.Scalar("SELECT MAX(ListNo) FROM TR_Message_List WHERE Chain_No=@ChainNo AND Room_No=@RoomNo AND TradeMan=@TradeMan AND TradeTime>=@MsgTime")
            If msg Is DBNull.Value Then msg = c.Scalar("SELECT MAX(ListNo) FROM TR_Message_List WHERE Chain_No=@ChainNo AND Room_No=@RoomNo")
            If msg Is DBNull.Value Then Throw New InvalidOperationException("no message for room " & c.Str("RoomNo"))
            c.SetArg("MsgListNo", msg)
            c.Run("UPDATE TR_Room_Inform SET Msg_ListNo=@MsgListNo WHERE Room_No=@RoomNo AND TypeListNo IN (SELECT ListNo FROM TR_Room_Type WHERE Chain_No=@ChainNo)")
        End Sub

        ' TR_HotelReportPlanLoad chain,month: the month's plan (TR_RepHotelPlan) gets a row, at 0,
        ' for each takings line of the business report that it has none for.
        Private Shared Sub HotelReportPlanLoad(ByVal c As ProcCall)
            c.SetArg("HotelMonth", DateOf(c.Arg("HotelMonth")).ToString("yyyy-MM-01"))
            Dim items() As String = {"客房收入", "餐饮收入", "会议收入", "其他收入", "营业收入"}
            For i As Integer = 0 To items.Length - 1
                c.SetArg("ItemName", items(i))
                c.SetArg("OrderID", i + 1)
                c.Run("INSERT INTO TR_RepHotelPlan(Chain_No,HotelMonth,ItemName,MonthVal,YearVal,OrderID) SELECT @ChainNo,@HotelMonth,@ItemName,0,0,@OrderID" &
                      " WHERE NOT EXISTS(SELECT 1 FROM TR_RepHotelPlan WHERE Chain_No=@ChainNo AND HotelMonth=@HotelMonth AND ItemName=@ItemName)")
            Next
        End Sub

#End Region

#Region "Agencies, agreement customers, members"

        Private Shared Function ListNos(ByVal p_text As String) As List(Of Long)
            Dim l As New List(Of Long)
            For Each part As String In p_text.Split(","c)
                Dim n As Long
                If Long.TryParse(part.Trim(), n) AndAlso n > 0 Then l.Add(n)
            Next
            Return l
        End Function

        ' TR_AgencySetRoomBill chain,blistno,agencyno,trademan,flag: flag 0 puts the stay on the
        ' agency (Comp_No): it takes the agency's price for its room type and a commission line a
        ' night (TR_Agency_RoomList, AgState 0) is written for the nights of the stay; flag 1 takes
        ' it off: its unpaid commission lines go and it is back on its rate plan's (else the rack)
        ' price. A price changed is logged in TR_RoomPrice_List.
        Private Shared Sub AgencySetRoomBill(ByVal c As ProcCall)
            Dim t As DataTable = c.Rows("SELECT l.Order_No,l.Room_No,l.Room_Type,l.RoomPrice,l.SelectRoomTime,l.Cancel_Date,ifnull(l.Man_Name,'') AS Man_Name," &
                                        "CASE WHEN ifnull(l.RateName,'')<>'' THEN l.RateName ELSE o.RateName END AS Rate,t.Room_Price FROM TR_Order_Room_List l,TR_Order_Inform o" &
                                        " LEFT JOIN TR_Room_Type t ON t.Chain_No=o.Chain_No AND t.Room_Type=l.Room_Type WHERE l.Order_No=o.Order_No AND l.ListNo=@BListNo")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("room line " & c.Str("BListNo") & " not found")
            Dim r As DataRow = t.Rows(0)
            c.SetArg("RoomType", r("Room_Type"))
            c.Run("DELETE FROM TR_Agency_RoomList WHERE BListNo=@BListNo AND ifnull(AgState,0)=0")
            Dim price As Object
            If c.Num("ClearFlag") = 1 Then
                c.Run("UPDATE TR_Order_Room_List SET Comp_No='' WHERE ListNo=@BListNo")
                c.SetArg("Rate", r("Rate"))
                c.SetArg("Day", Now.ToString("yyyy-MM-dd"))
                price = c.Scalar(c_strLineRatePrice)
                If price Is DBNull.Value Then price = r("Room_Price")
            Else
                Dim a As DataTable = c.Rows("SELECT a.ListNo,t.RoomPrice,ifnull(t.AgencyVal,0) AS AgencyVal FROM TR_Agency_Inform a LEFT JOIN TR_Agency_RoomType t ON t.AListNo=a.ListNo AND t.RoomType=@RoomType" &
                                            " WHERE a.Comp_No=@AgencyNo AND a.Chain_No=@ChainNo")
                If a.Rows.Count = 0 Then Throw New InvalidOperationException("agency " & c.Str("AgencyNo") & " not found")
                c.Run("UPDATE TR_Order_Room_List SET Comp_No=@AgencyNo WHERE ListNo=@BListNo")
                price = If(Number(a.Rows(0)("RoomPrice")) > 0, a.Rows(0)("RoomPrice"), DBNull.Value)
                c.SetArg("AListNo", a.Rows(0)("ListNo"))
                c.SetArg("AgencyVal", a.Rows(0)("AgencyVal"))
                c.SetArg("OrderNo", r("Order_No"))
                c.SetArg("RoomNo", r("Room_No"))
                c.SetArg("ManName", r("Man_Name"))
                c.SetArg("NightPrice", If(price Is DBNull.Value, r("RoomPrice"), price))
                Dim first As DateTime = DateOf(r("SelectRoomTime")).Date
                Dim last As DateTime = DateOf(r("Cancel_Date")).Date.AddDays(-1)
                If last < first Then last = first
                Dim d As DateTime = first
                While d <= last
                    c.SetArg("Day", d.ToString("yyyy-MM-dd"))
                    c.Run("INSERT INTO TR_Agency_RoomList(AgencyVal,AListNo,AgState,RoomPrice,RoomDay,PayListNo,Order_No,Room_No,RoomType,ManName,BListNo,TradeMan,TradeTime)" &
                          " SELECT @AgencyVal,@AListNo,0,@NightPrice,datetime(@Day),0,@OrderNo,@RoomNo,@RoomType,@ManName,@BListNo,@TradeMan,datetime('now','localtime')" &
                          " WHERE NOT EXISTS(SELECT 1 FROM TR_Agency_RoomList WHERE BListNo=@BListNo AND date(RoomDay)=@Day)")
                    d = d.AddDays(1)
                End While
            End If
            If price Is DBNull.Value OrElse Number(price) = Number(r("RoomPrice")) Then Return
            c.SetArg("Price", price)
            c.Run("UPDATE TR_Order_Room_List SET RoomPrice=@Price WHERE ListNo=@BListNo")
            LogPriceChange(c, r("RoomPrice"), price, If(c.Num("ClearFlag") = 1, "清除中介价", "中介价:" & c.Str("AgencyNo")))
        End Sub

        ' TR_AgencySetRoomBillAll chain,blistno,agencyno,trademan: every room of the stay's order not
        ' yet gone is put on the agency as TR_AgencySetRoomBill does.
        Private Shared Sub AgencySetRoomBillAll(ByVal c As ProcCall)
            Dim lines As DataTable = c.Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Room_BillState<3 AND Order_No=(SELECT Order_No FROM TR_Order_Room_List WHERE ListNo=@BListNo)")
            If lines.Rows.Count = 0 Then Throw New InvalidOperationException("room line " & c.Str("BListNo") & " not found")
            For Each r As DataRow In lines.Rows
                c.SetArg("BListNo", r("ListNo"))
                c.SetArg("ClearFlag", 0)
                AgencySetRoomBill(c)
            Next
        End Sub

        ' TR_AgencySavePayFor chain,agency,amount,nights,paytype,trademan,payee,remarks,'1,2,..': the
        ' commission paid to the agency (TR_Agency_PayList); the commission lines listed are
        ' marked paid with it (AgState 1, PayListNo).
        Private Shared Sub AgencySavePayFor(ByVal c As ProcCall)
            If c.Scalar("SELECT ListNo FROM TR_Agency_Inform WHERE ListNo=@AListNo") Is DBNull.Value Then Throw New InvalidOperationException("agency " & c.Str("AListNo") & " not found")
            c.Run("INSERT INTO TR_Agency_PayList(AListNo,PayForType,PayForVal,RDCount,TradeMan,TradeTime,PayForMan,Remarks) VALUES(@AListNo,@PayForType,@PayFor,@RDCount,@TradeMan,datetime('now','localtime'),@PayForMan,@Remarks)")
            c.SetArg("PayListNo", c.Scalar("SELECT last_insert_rowid()"))
            For Each n As Long In ListNos(c.Str("RoomListNos"))
                c.SetArg("RoomListNo", n)
                c.Run("UPDATE TR_Agency_RoomList SET AgState=1,PayListNo=@PayListNo,PayForTime=datetime('now','localtime') WHERE ListNo=@RoomListNo AND AListNo=@AListNo AND ifnull(AgState,0)=0")
            Next
        End Sub

        ' TR_AgencyReSetRoomTypePrice / TR_CustomReSetRoomTypePrice listno: the agency's (agreement
        ' customer's) prices by room type are made again: a row for each room type of its hotel
        ' at the type's rack price (no commission).
        Private Shared Sub ReSetRoomTypePrice(ByVal c As ProcCall, ByVal p_owner As String, ByVal p_table As String, ByVal p_key As String, ByVal p_extraCol As String, ByVal p_extraVal As String)
            Dim chain As Object = c.Scalar("SELECT Chain_No FROM " & p_owner & " WHERE ListNo=@AListNo")
            If chain Is DBNull.Value Then Throw New InvalidOperationException(p_owner & " " & c.Str("AListNo") & " not found")
            c.SetArg("ChainNo", chain)
            c.Run("DELETE FROM " & p_table & " WHERE " & p_key & "=@AListNo")
            c.Run("INSERT INTO " & p_table & "(" & p_key & ",RoomType,RoomPrice" & p_extraCol & ") SELECT @AListNo,Room_Type,MAX(ifnull(Room_Price,0))" & p_extraVal &
                  " FROM TR_Room_Type WHERE Chain_No=@ChainNo GROUP BY Room_Type ORDER BY MIN(ListNo)")
        End Sub

        ' TR_CustomAddScoreVal chain,clistno,order,amount,name,trademan,invoice,remarks,depart: an
        ' amount put on the agreement customer's account (补账: TR_Custom_Dubt_List DoType 0,
        ' ScoreValue), which adds to what it owes (HangSumAll).
        Private Shared Sub CustomAddScoreVal(ByVal c As ProcCall)
            If c.Run("UPDATE TR_Custom_Inform SET HangSumAll=ifnull(HangSumAll,0)+@ScoreValue,ScoreSumAll=ifnull(ScoreSumAll,0)+@ScoreValue WHERE ListNo=@CListNo") = 0 Then
                Throw New InvalidOperationException("customer " & c.Str("CListNo") & " not found")
            End If
            c.Run("INSERT INTO TR_Custom_Dubt_List(TradeTime,Chain_No,CustomListNo,PayForValue,ScoreValue,PayForType,TradeMan,FreeFlag,HangState,DoType,Remarks,OrderNo,ManName,DepartName,InvoiceFlag,PayOtherListNo,PayUpListNo,AppTypeID)" &
                  " VALUES(datetime('now','localtime'),@ChainNo,@CListNo,0,@ScoreValue,'补账',@TradeMan,0,0,0,@Remarks,@OrderNo,@ManName,@DepartName,ifnull(@InvoiceFlag,0),0,0,0)")
        End Sub

        ' TR_CustomDubtSendOther from,to,'1,2,..': the account lines listed move from one agreement
        ' customer to the other, and what each owes (HangSumAll) with them.
        Private Shared Sub CustomDubtSendOther(ByVal c As ProcCall)
            If c.Scalar("SELECT ListNo FROM TR_Custom_Inform WHERE ListNo=@ToCListNo") Is DBNull.Value Then Throw New InvalidOperationException("customer " & c.Str("ToCListNo") & " not found")
            For Each n As Long In ListNos(c.Str("ListNos"))
                c.SetArg("DubtListNo", n)
                Dim owed As Double = Number(c.Scalar("SELECT ifnull(ScoreValue,0)-ifnull(PayForValue,0) FROM TR_Custom_Dubt_List WHERE ListNo=@DubtListNo AND CustomListNo=@FromCListNo"))
                If c.Run("UPDATE TR_Custom_Dubt_List SET CustomListNo=@ToCListNo WHERE ListNo=@DubtListNo AND CustomListNo=@FromCListNo") = 0 Then Continue For
                c.SetArg("Owed", owed)
                c.Run("UPDATE TR_Custom_Inform SET HangSumAll=ifnull(HangSumAll,0)-@Owed WHERE ListNo=@FromCListNo")
                c.Run("UPDATE TR_Custom_Inform SET HangSumAll=ifnull(HangSumAll,0)+@Owed WHERE ListNo=@ToCListNo")
            Next
        End Sub

        ' the member card (VIP_Main) of the number or of the sub-card; its balance and points
        Private Shared Function LoadCard(ByVal c As ProcCall) As DataRow
            If Not c.Args.ContainsKey("VIPNo") Then c.SetArg("VIPNo", DBNull.Value)
            Dim t As DataTable = c.Rows("SELECT v.VIP_No,ifnull(v.VIP_LiftSum,0) AS LiftSum,ifnull(v.VIP_IntegVal,0) AS IntegVal FROM VIP_Main v WHERE v.VIP_No=@VIPNo" &
                                        " OR v.VIP_No=(SELECT VIP_No FROM VIP_Item WHERE Sub_No=@SubNo) LIMIT 1")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("member card " & c.Str("VIPNo") & c.Str("SubNo") & " not found")
            c.SetArg("VIPNo", t.Rows(0)("VIP_No"))
            Return t.Rows(0)
        End Function

        Private Const c_strVipLog As String = "INSERT INTO VIP_Consume_List(Chain_No,VIP_No,Sub_No,Trade_Date,User_Name,Take_Place,Score_Item,Score_Val,Score_Cash,Score_Other,Integ_Val,LiftSum_Val,Remarks,OrderNo,PayMent_Type,PayFor_Val,PayFree_Val,PayOtherListNo,PayUpListNo,SalerMan,CommissVal,UserCommVal)" &
            " VALUES(@ChainNo,@VIPNo,@SubNo,datetime('now','localtime'),@UserName,@TakePlace,@ScoreItem,@ScoreVal,0,0,@IntegVal,@LiftSum,@Remarks,@OrderNo,@PayType,@PayFor,@PayFree,0,0,@SalerMan,0,0)"

        Private Shared Sub VipLogDefaults(ByVal c As ProcCall)
            For Each n As String In {"TakePlace", "ScoreItem", "Remarks", "OrderNo", "PayType", "SalerMan"}
                If c.Arg(n) Is DBNull.Value Then c.SetArg(n, "")
            Next
            For Each n As String In {"ScoreVal", "IntegVal", "PayFor", "PayFree"}
                If c.Arg(n) Is DBNull.Value Then c.SetArg(n, 0)
            Next
        End Sub

        ' VIP_AddPayForVal chain,card,subcard,user,paytype,amount,gift,remarks,order,saler,place: a
        ' top-up of the member card: its balance grows by the amount and the gift; the top-up is
        ' logged in VIP_Consume_List with the new balance (LiftSum_Val), which the caller reads.
        Private Shared Sub VIPAddPayForVal(ByVal c As ProcCall)
            Dim card As DataRow = LoadCard(c)
            Dim balance As Double = Number(card("LiftSum")) + c.Num("PayFor") + c.Num("PayFree")
            c.SetArg("LiftSum", balance)
            c.Run("UPDATE VIP_Main SET VIP_LiftSum=@LiftSum WHERE VIP_No=@VIPNo")
            c.SetArg("ScoreItem", "账户充值")
            VipLogDefaults(c)
            c.Run(c_strVipLog)
        End Sub

        ' VIP_IntegralAdjust chain,card,subcard,user,points,cash,remarks,item,room,flag: the card's
        ' points change by the value (a redemption is negative); logged in VIP_Consume_List
        ' (Integ_Val) and VIP_Integral_List.
        Private Shared Sub VIPIntegralAdjust(ByVal c As ProcCall)
            Dim card As DataRow = LoadCard(c)
            c.SetArg("IntegNew", Number(card("IntegVal")) + c.Num("Value"))
            c.Run("UPDATE VIP_Main SET VIP_IntegVal=@IntegNew WHERE VIP_No=@VIPNo")
            c.SetArg("IntegVal", c.Num("Value"))
            c.SetArg("LiftSum", card("LiftSum"))
            c.SetArg("ScoreItem", c.Arg("ForItem"))
            c.SetArg("TakePlace", c.Arg("RoomNo"))
            VipLogDefaults(c)
            c.Run(c_strVipLog)
            c.Run("INSERT INTO VIP_Integral_List(Chain_No,VIP_No,User_Name,Trade_Date) VALUES(@ChainNo,@VIPNo,@UserName,datetime('now','localtime'))")
        End Sub

        ' TR_VIPAddScoreValReckonItem chain,subcard,item,price,count,amount,order,room,trademan,
        ' remarks,blistno: a charge put on the stay and paid at once from the member card: the
        ' card must hold the amount; its balance goes down (VIP_Consume_List logs it) and the
        ' stay gets the charge, paid by 会员卡.
        Private Shared Sub VIPAddScoreValReckonItem(ByVal c As ProcCall)
            Dim card As DataRow = LoadCard(c)
            Dim amount As Double = c.Num("ScoreValue")
            If amount > Number(card("LiftSum")) Then Throw New InvalidOperationException("the member card's balance is short")
            c.SetArg("LiftSum", Number(card("LiftSum")) - amount)
            c.Run("UPDATE VIP_Main SET VIP_LiftSum=@LiftSum,VIP_UsedSum=ifnull(VIP_UsedSum,0)+@ScoreValue WHERE VIP_No=@VIPNo")
            c.SetArg("UserName", c.Arg("TradeMan"))
            c.SetArg("TakePlace", "客房")
            c.SetArg("ScoreItem", c.Arg("ItemName"))
            c.SetArg("ScoreVal", amount)
            VipLogDefaults(c)
            c.Run(c_strVipLog)
            c.SetArg("VBListNo", c.Scalar("SELECT last_insert_rowid()"))
            c.Run("INSERT INTO TR_Consume_List(Order_No,Room_No,BListNo,OrigBListNo,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Item_State,PayFor_Type,PayFor_Value," &
                  "Remarks,Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo)" &
                  " SELECT @OrderNo,@RoomNo,@BListNo,@BListNo,datetime('now','localtime'),@TradeMan,'',@ItemName,''," &
                  "ifnull((SELECT Item_Type FROM TR_Basic_Item WHERE Item_Name=@ItemName LIMIT 1),''),'',@Price,@ItemCount,@ScoreValue,'会员','会员卡',@ScoreValue,@Remarks,0,0,0,0,1,0,0,0,@VBListNo,'',0,''")
        End Sub

#End Region

#Region "User groups, rate plans, accounts, guest history"

        ' TR_GroupQuanXianCopy source,target: the target group's rights become the source's.
        Private Shared Sub GroupQuanXianCopy(ByVal c As ProcCall)
            If Number(c.Scalar("SELECT COUNT(*) FROM Sys_Group_Quanxian WHERE Group_No=@SourceNo")) = 0 Then Throw New InvalidOperationException("group " & c.Str("SourceNo") & " has no rights")
            c.Run("DELETE FROM Sys_Group_Quanxian WHERE Group_No=@TargetNo")
            c.Run("INSERT INTO Sys_Group_Quanxian(Modul_Name,Modul_Caption,Use_Flag,Group_No) SELECT Modul_Name,Modul_Caption,Use_Flag,@TargetNo FROM Sys_Group_Quanxian WHERE Group_No=@SourceNo")
        End Sub

        ' the rights rows (Use_Flag 0) a group lacks for the modules of Sys_Menu_List, captioned as
        ' the module's rights rows of the other groups are (else by the module's name)
        Private Const c_strAddMissingRights As String = "INSERT INTO Sys_Group_Quanxian(Modul_Name,Modul_Caption,Use_Flag,Group_No) SELECT m.Modul_Name," &
            "ifnull((SELECT MAX(q.Modul_Caption) FROM Sys_Group_Quanxian q WHERE q.Modul_Name=m.Modul_Name AND ifnull(q.Modul_Caption,'')<>''),m.Modul_Name),0,@GroupNo FROM Sys_Menu_List m" &
            " WHERE NOT EXISTS(SELECT 1 FROM Sys_Group_Quanxian q WHERE q.Group_No=@GroupNo AND q.Modul_Name=m.Modul_Name) GROUP BY m.Modul_Name"

        ' TR_GroupQuanXianUpdate group: the group gets a right (off) for each module it has none
        ' for; the rights of modules no longer in Sys_Menu_List go.
        Private Shared Sub GroupQuanXianUpdate(ByVal c As ProcCall)
            c.Run(c_strAddMissingRights)
            c.Run("DELETE FROM Sys_Group_Quanxian WHERE Group_No=@GroupNo AND Modul_Name NOT IN (SELECT Modul_Name FROM Sys_Menu_List)")
        End Sub

        ' UT_AddUserGroup name: the new group (User_Group) gets its hotel (User_Group_Chain) and a
        ' right, off, for each module.
        Private Shared Sub AddUserGroup(ByVal c As ProcCall)
            Dim g As DataTable = c.Rows("SELECT Group_No,Chain_No,Chain_Name FROM User_Group WHERE Group_Name=@GroupName")
            If g.Rows.Count = 0 Then Throw New InvalidOperationException("group " & c.Str("GroupName") & " not found")
            c.SetArg("GroupNo", g.Rows(0)("Group_No"))
            c.SetArg("ChainNo", g.Rows(0)("Chain_No"))
            c.SetArg("ChainName", g.Rows(0)("Chain_Name"))
            c.Run("INSERT INTO User_Group_Chain(Group_No,Chain_No,Chain_Name) SELECT @GroupNo,@ChainNo,@ChainName WHERE NOT EXISTS(SELECT 1 FROM User_Group_Chain WHERE Group_No=@GroupNo AND Chain_No=@ChainNo)")
            c.Run(c_strAddMissingRights)
        End Sub

        ' TR_RateAutoRoomType chain,rate,customtype,delayrz,delayzd,noshow,remarks,ratio: the rate
        ' plan's earlier lines (and their day prices) give way to a line for each room type of the
        ' hotel, at the type's rack price times the ratio, a percentage (frmRateRoomTypeAuto's 折扣率 %).
        Private Shared Sub RateAutoRoomType(ByVal c As ProcCall)
            If c.Str("RateName") = "" Then Throw New InvalidOperationException("no rate name")
            Dim ratio As Double = c.Num("RateValue") / 100
            If ratio <= 0 Then ratio = 1
            c.SetArg("Ratio", ratio)
            c.Run("DELETE FROM TR_Room_Rate_Day WHERE RateListNo IN(SELECT ListNo FROM TR_Room_Rate_List WHERE Chain_No=@ChainNo AND RateName=@RateName)")
            c.Run("DELETE FROM TR_Room_Rate_List WHERE Chain_No=@ChainNo AND RateName=@RateName")
            c.Run("INSERT INTO TR_Room_Rate_List(Room_Type,RatePrice,Chain_No,RateName,NoShow,Remarks,CustomType,DelayRZ,DelayZD,RateValue)" &
                  " SELECT t.Room_Type,round(MAX(ifnull(t.Room_Price,0))*@Ratio,2),@ChainNo,@RateName,@NoShow,@Remarks,@CustomType,@DelayRZ,@DelayZD,@RateValue FROM TR_Room_Type t WHERE t.Chain_No=@ChainNo GROUP BY t.Room_Type ORDER BY MIN(t.ListNo)")
        End Sub

        ' TR_OrderRoomSplit order,chain,'1,2,..': the room lines listed leave the order for a new
        ' one (a copy of it, numbered as TR_GetNewOrderNo numbers) with their charges not
        ' settled; the first of them is the new order's main room.
        Private Shared Sub OrderRoomSplit(ByVal c As ProcCall)
            Dim lines As List(Of Long) = ListNos(c.Str("BListNos"))
            If lines.Count = 0 Then Throw New InvalidOperationException("no room lines")
            If Number(c.Scalar("SELECT COUNT(*) FROM TR_Order_Room_List WHERE Order_No=@OrderNo")) <= lines.Count Then Throw New InvalidOperationException("the order keeps no room")
            c.SetArg("NewOrderNo", c.Scalar("SELECT TR_GetNewOrderNo(@ChainNo,datetime('now','localtime'))"))
            Dim cols As New List(Of String)
            For Each col As DataColumn In c.Rows("SELECT * FROM TR_Order_Inform WHERE 0").Columns
                If col.ColumnName <> "Order_No" Then cols.Add(col.ColumnName)
            Next
            c.Run("INSERT INTO TR_Order_Inform(Order_No," & String.Join(",", cols) & ") SELECT @NewOrderNo," & String.Join(",", cols) & " FROM TR_Order_Inform WHERE Order_No=@OrderNo")
            For i As Integer = 0 To lines.Count - 1
                c.SetArg("BListNo", lines(i))
                c.SetArg("Main", If(i = 0, 1, 0))
                If c.Run("UPDATE TR_Order_Room_List SET Order_No=@NewOrderNo,IsMainRoom=@Main WHERE ListNo=@BListNo AND Order_No=@OrderNo") = 0 Then
                    Throw New InvalidOperationException("room line " & lines(i) & " is not on order " & c.Str("OrderNo"))
                End If
                c.Run("UPDATE TR_Consume_List SET Order_No=@NewOrderNo WHERE Order_No=@OrderNo AND BListNo=@BListNo AND ifnull(CheckOk,0)=0")
            Next
            c.Run("UPDATE TR_Order_Room_List SET IsMainRoom=1 WHERE ListNo=(SELECT MIN(ListNo) FROM TR_Order_Room_List WHERE Order_No=@OrderNo) AND NOT EXISTS(SELECT 1 FROM TR_Order_Room_List WHERE Order_No=@OrderNo AND IsMainRoom=1)")
        End Sub

        ' TR_OrderRoomReBackSited order,blistno,trademan: a guest who left comes back: the line is
        ' in house again with its departure cleared to its planned one, the room occupied and a
        ' settled order open again.
        Private Shared Sub OrderRoomReBackSited(ByVal c As ProcCall)
            If Not LoadLine(c) Then Throw New InvalidOperationException("room line " & c.Str("BListNo") & " not found")
            If c.Num("Line_Room_BillState") <> 3 Then Throw New InvalidOperationException("the guest of room line " & c.Str("BListNo") & " has not left")
            c.Run("UPDATE TR_Order_Room_List SET Room_BillState=2,Cancel_Date=CASE WHEN DefCancel_Time>datetime('now','localtime') THEN DefCancel_Time ELSE datetime('now','localtime','+1 day') END WHERE ListNo=@BListNo")
            c.Run("UPDATE TR_Order_Inform SET Order_State=1,ReckonTime=NULL,ReckonMan='' WHERE Order_No=@Line_Order_No AND Order_State=3")
            RoomTo(c, c.Arg("Line_Room_No"), InHouseState(c), "恢复入住")
        End Sub

        ' TR_RefreshHisCustomValue listno: the stays of the guest (by ID number, else by name) are
        ' linked to the guest history (HisListNo, which its stay lists read) and its totals worked
        ' out again from them: orders (His_SumCount), nights (His_SumRooms) and charges (His_SumValue).
        Private Shared Sub RefreshHisCustomValue(ByVal c As ProcCall)
            Dim h As DataTable = c.Rows("SELECT ifnull(His_IDNo,'') AS IDNo,ifnull(His_Name,'') AS Name,Chain_No FROM TR_His_Custom_Inform WHERE ListNo=@ListNo")
            If h.Rows.Count = 0 Then Throw New InvalidOperationException("guest " & c.Str("ListNo") & " not found")
            c.SetArg("IDNo", h.Rows(0)("IDNo"))
            c.SetArg("Name", h.Rows(0)("Name"))
            Dim guest As String = If(Convert.ToString(h.Rows(0)("IDNo")).Trim() <> "", "b.Man_IDNo=@IDNo", "b.Man_Name=@Name")
            Const stays As String = " FROM TR_Order_Room_List b,TR_Order_Inform a WHERE a.Order_No=b.Order_No AND b.Room_BillState IN (2,3) AND "
            c.Run("UPDATE TR_Order_Room_List SET HisListNo=@ListNo WHERE ListNo IN (SELECT b.ListNo" & stays & guest & ")")
            c.Run("UPDATE TR_His_Custom_Inform SET His_SumCount=(SELECT COUNT(DISTINCT b.Order_No)" & stays & guest & ")," &
                  "His_SumRooms=(SELECT ifnull(SUM(ifnull(b.Sited_Days,0)),0)" & stays & guest & ")," &
                  "His_SumValue=(SELECT ifnull(SUM(k.Item_Value),0) FROM TR_Consume_List k WHERE k.BListNo IN (SELECT b.ListNo" & stays & guest & ")) WHERE ListNo=@ListNo")
        End Sub

        ' at checkout (TR_CancelOrderRoom): the stay goes to the chain's guest history that takes it
        ' in TR_RefreshHisCustomValue (by ID number, else by name), one added from the stay's guest
        ' when there is none, and its totals are worked out again.
        Private Shared Sub LinkStayToHisCustom(ByVal c As ProcCall)
            c.SetArg("ListNo", c.Scalar("SELECT h.ListNo FROM TR_His_Custom_Inform h,TR_Order_Room_List b WHERE b.ListNo=@BListNo AND h.Chain_No=@Line_Chain_No" &
                                        " AND CASE WHEN ifnull(h.His_IDNo,'')<>'' THEN h.His_IDNo=b.Man_IDNo ELSE h.His_Name=b.Man_Name END ORDER BY ifnull(h.His_IDNo,'')='' LIMIT 1"))
            If c.Arg("ListNo") Is DBNull.Value Then
                If c.Run("INSERT INTO TR_His_Custom_Inform(TradeTime,Chain_No,His_Name,His_Sex,His_IDType,His_IDNo,His_Nation,His_National,His_Borth,His_Company,His_Area,His_Address,His_TelNo)" &
                         " SELECT " & c_strNow & ",@Line_Chain_No,Man_Name,Man_Sex,Man_IDType,Man_IDNo,Man_Nation,Man_Nationality,Man_Borth,Man_Company,Man_Area,Man_Address,Man_TelNo" &
                         " FROM TR_Order_Room_List WHERE ListNo=@BListNo AND (ifnull(Man_IDNo,'')<>'' OR ifnull(Man_Name,'')<>'')") = 0 Then Return
                c.SetArg("ListNo", c.Scalar("SELECT last_insert_rowid()"))
            End If
            RefreshHisCustomValue(c)
        End Sub

#End Region

    End Class

End Namespace
