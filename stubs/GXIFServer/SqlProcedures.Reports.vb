' Stand-in for the HotelGXIF database's table-valued functions of the stay reports: TR_RoomCountSum,
' TR_RoomCountSumB, TR_RoomCountSumReckon (the stays of a period with their charges),
' TR_GetRoomSitedSumOrder (the guests ranked by their stays and spending) and TR_GetHaveReckonList
' (the orders settled in a period without any charge), as their callers read them.
' Charges are TR_Consume_List rows of the stay (BListNo): Item_Value is a charge, room charges are
' of the room department (Item_Type '客房'), minibar ones are RoomBar=1.
Imports System.Data

Namespace GXIFServer

    Partial Friend Class SqlProcedures

        ' one row a stay: the room line b of order a, with its charges in the period @Start..@End
        Private Const c_strStayCols As String = "SELECT b.Room_No,b.Room_Type,b.SelectRoomTime,b.Cancel_Date,b.Sited_Days,ifnull(a.Custom_No,'') AS Custom_No,ifnull(a.Vip_SubNo,'') AS Vip_SubNo,b.RoomPrice," &
            "ifnull(b.Sited_LongFlag,0) AS Sited_LongFlag,ifnull(b.Sited_TimeFlag,0) AS Sited_TimeFlag,ifnull(b.Sited_FreeFlag,0) AS Sited_FreeFlag," &
            "ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k WHERE k.BListNo=b.ListNo AND k.Item_Type='客房'{0}),0) AS RoomScoreSum," &
            "ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k WHERE k.BListNo=b.ListNo AND k.RoomBar=1{0}),0) AS RoomBarSum," &
            "ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k WHERE k.BListNo=b.ListNo{0}),0) AS AllScoreSum," &
            "1 AS SitedCount,ifnull(a.Custom_Type,'') AS Custom_Type,ifnull(a.Custom_Source,'') AS Custom_Source,ifnull(b.Man_Name,'') AS Man_Name,ifnull(b.Man_TelNo,'') AS Man_TelNo,ifnull(b.Remarks,'') AS Remarks,a.Order_No,b.ListNo AS BListNo" &
            " FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Chain_No=@ChainNo AND b.Room_BillState IN (2,3)"

        Private Const c_strInPeriod As String = " AND k.TradeTime>=@Start AND k.TradeTime<=@End"

        Private Sub RegisterReports()
            ' TR_RoomCountSum(chain,start,end,lastarrival): the stays in house in the period (arrived
            ' before the end or the end day's half-day time, whichever is later, and not gone before the start), with
            ' the charges made in the period.
            TableFunction("TR_RoomCountSum", "ChainNo,Start,End,LastIn", AddressOf RoomCountSum)
            ' TR_RoomCountSumB(chain,start,end,lastarrival): the stays that arrived in the period.
            TableFunction("TR_RoomCountSumB", "ChainNo,Start,End,LastIn", AddressOf RoomCountSumB)
            ' TR_RoomCountSumReckon(chain,start,end): the stays that left in the period, with all
            ' their charges.
            TableFunction("TR_RoomCountSumReckon", "ChainNo,Start,End", AddressOf RoomCountSumReckon)
            TableFunction("TR_GetRoomSitedSumOrder", "ChainNo,Start,End", AddressOf GetRoomSitedSumOrder)
            TableFunction("TR_GetHaveReckonList", "ChainNo,Start,End", AddressOf GetHaveReckonList)
        End Sub

        Private Shared Sub PeriodArgs(ByVal c As ProcCall)
            c.SetArg("Start", DateOf(c.Arg("Start")).ToString("yyyy-MM-dd HH:mm:ss"))
            c.SetArg("End", DateOf(c.Arg("End")).ToString("yyyy-MM-dd HH:mm:ss"))
            If c.Args.ContainsKey("LastIn") Then
                ' the later of the end and the end day's half-day time
                Dim lastIn As DateTime = If(c.Arg("LastIn") Is DBNull.Value, DateOf(c.Arg("End")), DateOf(c.Arg("LastIn")))
                If lastIn < DateOf(c.Arg("End")) Then lastIn = DateOf(c.Arg("End"))
                c.SetArg("LastIn", lastIn.ToString("yyyy-MM-dd HH:mm:ss"))
            End If
        End Sub

        Private Shared Sub RoomCountSum(ByVal c As ProcCall)
            PeriodArgs(c)
            c.Returns(String.Format(c_strStayCols, c_strInPeriod) &
                      " AND b.SelectRoomTime<@LastIn AND (b.Room_BillState=2 OR b.Cancel_Date>=@Start)")
        End Sub

        Private Shared Sub RoomCountSumB(ByVal c As ProcCall)
            PeriodArgs(c)
            c.Returns(String.Format(c_strStayCols, "") & " AND b.SelectRoomTime>=@Start AND b.SelectRoomTime<@LastIn")
        End Sub

        Private Shared Sub RoomCountSumReckon(ByVal c As ProcCall)
            PeriodArgs(c)
            c.Returns(String.Format(c_strStayCols, "") & " AND b.Room_BillState=3 AND b.Cancel_Date>=@Start AND b.Cancel_Date<=@End")
        End Sub

        ' TR_GetRoomSitedSumOrder(chain,start,end): a row a guest (by ID number, else name and
        ' phone) of the stays that arrived in the period: SumTimes the orders, SumRoomCount the
        ' nights, SumRoomVal the room charges, SumFBVal the minibar, SumPCVal the damages
        ' (items named 赔偿...), SumValue all charges.
        Private Shared Sub GetRoomSitedSumOrder(ByVal c As ProcCall)
            PeriodArgs(c)
            c.Returns("SELECT MAX(b.Man_Name) AS Man_Name,MAX(ifnull(b.Man_Sex,'')) AS Man_Sex,MAX(ifnull(b.Man_IDType,'')) AS Man_IDType,ifnull(b.Man_IDNo,'') AS Man_IDNo," &
                      "MAX(b.Man_Borth) AS Man_Borth,MAX(ifnull(b.Man_Nation,'')) AS Man_Nation,MAX(ifnull(b.Man_Nationality,'')) AS Man_Nationality,MAX(ifnull(b.Man_Area,'')) AS Man_Area," &
                      "MAX(ifnull(b.Man_Address,'')) AS Man_Address,MAX(ifnull(b.Man_TelNo,'')) AS Man_TelNo,MAX(ifnull(a.Custom_Type,'')) AS Custom_Type,MAX(ifnull(a.Custom_No,'')) AS Custom_No," &
                      "MAX(ifnull(a.Vip_SubNo,'')) AS Vip_SubNo,COUNT(DISTINCT a.Order_No) AS SumTimes,SUM(ifnull(b.Sited_Days,0)) AS SumRoomCount," &
                      "SUM(ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k WHERE k.BListNo=b.ListNo AND k.Item_Type='客房'),0)) AS SumRoomVal," &
                      "SUM(ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k WHERE k.BListNo=b.ListNo AND k.RoomBar=1),0)) AS SumFBVal," &
                      "SUM(ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k WHERE k.BListNo=b.ListNo AND k.Item_Name LIKE '%赔偿%'),0)) AS SumPCVal," &
                      "SUM(ifnull((SELECT SUM(k.Item_Value) FROM TR_Consume_List k WHERE k.BListNo=b.ListNo),0)) AS SumValue" &
                      " FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Chain_No=@ChainNo AND b.Room_BillState IN (2,3)" &
                      " AND b.SelectRoomTime>=@Start AND b.SelectRoomTime<=@End AND ifnull(b.Man_Name,'')<>''" &
                      " GROUP BY CASE WHEN ifnull(b.Man_IDNo,'')<>'' THEN b.Man_IDNo ELSE b.Man_Name || '|' || ifnull(b.Man_TelNo,'') END,ifnull(b.Man_IDNo,'')")
        End Sub

        ' TR_GetHaveReckonList(chain,start,end): Order_No of the orders settled in the period that
        ' carry no charge.
        Private Shared Sub GetHaveReckonList(ByVal c As ProcCall)
            PeriodArgs(c)
            c.Returns("SELECT a.Order_No FROM TR_Order_Inform a WHERE a.Chain_No=@ChainNo AND a.Order_State=3 AND a.ReckonTime>=@Start AND a.ReckonTime<=@End" &
                      " AND ifnull((SELECT SUM(abs(ifnull(k.Item_Value,0))) FROM TR_Consume_List k WHERE k.Order_No=a.Order_No),0)=0")
        End Sub

    End Class

End Namespace
