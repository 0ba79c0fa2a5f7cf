' Stand-in for the HotelGXIF database's booking logic: the procedure TR_AddNewRoomOrderBook (a
' room put on a booking), the scalar functions TR_GetRateDayRoomPrice (a rate plan's price of a
' room type on a day), MTF_GetRoomIsFree (a meeting room's session taken or not) and
' TR_GetVipSameCity (a member card of the hotel's own city) and the table-valued function
' TR_GetRateDayRoomTypePrice (a rate plan's price of each room type on a day), as their callers
' use them.
Imports System.Data
Imports Mono.Data.Sqlite

Namespace GXIFServer

    ' The price of a rate plan (TR_Room_Rate_List, by name) for a room type on a day: the day's own
    ' price (TR_Room_Rate_Day) where one is set, else the plan's price. A plan line with no room
    ' type applies to every type; the type's own line wins. Where no line applies (no plan named,
    ' as a walk-in without a default rate code) it is the room type's walk-in price, Room_PriceS,
    ' which its callers read it as and restore to when the rate code is cleared.
    <SqliteFunction(Name:="TR_GetRateDayRoomPrice", Arguments:=4, FuncType:=FunctionType.Scalar)>
    Friend Class FnGetRateDayRoomPrice
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As ProcCall = SqlProcedures.Current.NewCall("ChainNo,RateName,RoomType,Day", args)
            c.SetArg("Day", SqlProcedures.DateOf(c.Arg("Day")).ToString("yyyy-MM-dd"))
            Return c.Scalar("SELECT ifnull((SELECT " & SqlProcedures.c_strRateDayPrice & " FROM TR_Room_Rate_List r WHERE r.Chain_No=@ChainNo AND r.RateName=@RateName" &
                            " AND (r.Room_Type=@RoomType OR ifnull(r.Room_Type,'')='') ORDER BY CASE WHEN r.Room_Type=@RoomType THEN 0 ELSE 1 END LIMIT 1)," &
                            "(SELECT t.Room_PriceS FROM TR_Room_Type t WHERE t.Chain_No=@ChainNo AND t.Room_Type=@RoomType LIMIT 1))")
        End Function
    End Class

    ' A meeting room's session (0 morning, 1 afternoon, 2 evening) on a day: 1 booked, 2 in use
    ' (the order's state 0 or 1), 0 free.
    <SqliteFunction(Name:="MTF_GetRoomIsFree", Arguments:=4, FuncType:=FunctionType.Scalar)>
    Friend Class FnMTGetRoomIsFree
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As ProcCall = SqlProcedures.Current.NewCall("ChainNo,Day,Runs,RoomNo", args)
            c.SetArg("Day", SqlProcedures.DateOf(c.Arg("Day")).ToString("yyyy-MM-dd"))
            Dim v As Object = c.Scalar("SELECT MAX(a.Order_State+1) FROM MT_Order_Inform a,MT_Order_Room_List b WHERE a.OrderNo=b.OrderNo AND a.Chain_No=@ChainNo" &
                                       " AND b.Room_No=@RoomNo AND date(b.MT_Day)=@Day AND CAST(b.MT_Runs AS INTEGER)=CAST(@Runs AS INTEGER) AND a.Order_State<2")
            Return If(v Is DBNull.Value, 0, Convert.ToInt32(v))
        End Function
    End Class

    ' 1 when the member card (VIP_Main.VIP_No) was issued by a hotel of the same city as this one.
    <SqliteFunction(Name:="TR_GetVipSameCity", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnGetVipSameCity
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As ProcCall = SqlProcedures.Current.NewCall("VipNo,ChainNo", args)
            Dim v As Object = c.Scalar("SELECT COUNT(*) FROM VIP_Main v,Chain_Infor a,Chain_Infor b WHERE v.VIP_No=@VipNo AND a.Chain_No=v.Chain_No AND b.Chain_No=@ChainNo" &
                                       " AND ifnull(a.CityName,'')<>'' AND a.CityName=b.CityName")
            Return If(Convert.ToInt32(v) > 0, 1, 0)
        End Function
    End Class

    Partial Friend Class SqlProcedures

        ' the price of plan line r on @Day
        Friend Const c_strRateDayPrice As String = "ifnull((SELECT d.RatePrice FROM TR_Room_Rate_Day d WHERE d.RateListNo=r.ListNo AND date(d.RateDay)=@Day ORDER BY d.ListNo DESC LIMIT 1),r.RatePrice)"

        Private Sub RegisterBook()
            ' TR_AddNewRoomOrderBook order,room,trademan,price,start,end,bookok: the room is put on
            ' the booking as a room line at the price, with its type's rack price (Room_Price),
            ' tentative (0) or confirmed (1); a confirmed one books the room when it is vacant.
            Proc("TR_AddNewRoomOrderBook", "OrderNo,RoomNo,TradeMan,Price,StartTime,EndTime,BookOk", AddressOf AddNewRoomOrderBook)
            ' TR_GetRateDayRoomTypePrice(chain,rate,day): Room_Type, RatePrice of each type the plan has.
            TableFunction("TR_GetRateDayRoomTypePrice", "ChainNo,RateName,Day", AddressOf GetRateDayRoomTypePrice)
        End Sub

        Private Shared Sub AddNewRoomOrderBook(ByVal c As ProcCall)
            Dim o As DataTable = c.Rows("SELECT Chain_No,RateName,Man_Count FROM TR_Order_Inform WHERE Order_No=@OrderNo")
            If o.Rows.Count = 0 Then Throw New InvalidOperationException("order " & c.Str("OrderNo") & " not found")
            c.SetArg("ChainNo", o.Rows(0)("Chain_No"))
            c.SetArg("RateName", o.Rows(0)("RateName"))
            Dim t As DataTable = c.Rows("SELECT b.Room_Type,b.Room_Price,b.Room_PriceT,b.Room_PriceS,ifnull(b.Room_Service,0) AS Room_Service,b.Bed_Count,a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@RoomNo AND b.Chain_No=@ChainNo")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("room " & c.Str("RoomNo") & " not found")
            For Each col As DataColumn In t.Columns
                c.SetArg("T_" & col.ColumnName, t.Rows(0)(col))
            Next
            c.SetArg("StartTime", DateOf(c.Arg("StartTime")).ToString("yyyy-MM-dd HH:mm:ss"))
            c.SetArg("EndTime", DateOf(c.Arg("EndTime")).ToString("yyyy-MM-dd HH:mm:ss"))
            Dim days As Integer = CInt((DateOf(c.Arg("EndTime")).Date - DateOf(c.Arg("StartTime")).Date).TotalDays)
            c.SetArg("Days", Math.Max(days, 1))
            c.SetArg("Bill", If(c.Num("BookOk") = 1, 1, 0))
            c.SetArg("Price", c.Num("Price"))
            c.Run("INSERT INTO TR_Order_Room_List(Order_No,Room_No,Room_Type,Room_BillState,Into_Date,SelectRoomTime,Cancel_Date,DefCancel_Time,Sited_Days,RateName," &
                  "Room_Price,RoomPrice,Room_PriceT,Room_PriceS,Room_Service,Room_BedCount,Room_OldState,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Sited_FazeFlag,Sited_AddBedFlag," &
                  "HadNightCheck,IsMainRoom,Room_SetOkFlag,AddNextFlag,WebVipFlag,SecrecyFlag,Man_Count,TradeMan,Man_Name)" &
                  " VALUES(@OrderNo,@RoomNo,@T_Room_Type,@Bill,@StartTime,@StartTime,@EndTime,@EndTime,@Days,@RateName," &
                  "@T_Room_Price,@Price,@T_Room_PriceT,@T_Room_PriceS,@T_Room_Service,@T_Bed_Count,@T_Room_State,0,0,0,0,0," &
                  "0,CASE WHEN EXISTS(SELECT 1 FROM TR_Order_Room_List WHERE Order_No=@OrderNo AND IsMainRoom=1) THEN 0 ELSE 1 END,0,0,0,0,1,@TradeMan,'')")
            c.Run("UPDATE TR_Order_Inform SET SelRoomCount=(SELECT COUNT(*) FROM TR_Order_Room_List WHERE Order_No=@OrderNo AND Room_BillState<2)" &
                  ",SelRoomState=CASE WHEN @Bill=1 THEN 1 ELSE ifnull(SelRoomState,0) END WHERE Order_No=@OrderNo")
            If c.Num("Bill") = 1 AndAlso Convert.ToString(c.Arg("T_Room_State")) = "0" Then RoomTo(c, c.Arg("RoomNo"), 1, "预订排房")
        End Sub

        Private Shared Sub GetRateDayRoomTypePrice(ByVal c As ProcCall)
            c.SetArg("Day", DateOf(c.Arg("Day")).ToString("yyyy-MM-dd"))
            ' the plan's own lines by type; a line with no type gives the types that have none
            c.Returns("SELECT r.Room_Type AS Room_Type," & c_strRateDayPrice & " AS RatePrice FROM TR_Room_Rate_List r WHERE r.Chain_No=@ChainNo AND r.RateName=@RateName AND ifnull(r.Room_Type,'')<>''" &
                      " UNION ALL SELECT t.Room_Type," & c_strRateDayPrice & " FROM TR_Room_Rate_List r,TR_Room_Type t WHERE r.Chain_No=@ChainNo AND r.RateName=@RateName AND ifnull(r.Room_Type,'')=''" &
                      " AND t.Chain_No=@ChainNo AND NOT EXISTS(SELECT 1 FROM TR_Room_Rate_List x WHERE x.Chain_No=@ChainNo AND x.RateName=@RateName AND x.Room_Type=t.Room_Type)")
        End Sub

    End Class

End Namespace
