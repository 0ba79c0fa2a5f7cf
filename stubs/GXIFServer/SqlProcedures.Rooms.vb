' Stand-in for the HotelGXIF database's room-status logic: the functions TR_GetRoomState,
' TR_GetOrderState, TR_GetNewOrderNo, TR_GetNowTimeIsMornint, WXF_GetChainName, the procedures
' TR_SetRoomState, TR_SetRoomStateOk, TR_ClearRoomViewError and the table-valued functions
' TR_RoomStateTJ and TR_RoomStateCountTJ, as their callers use them.
' Room_State: 0 vacant, 1 booked, 2 occupied, 3 hourly, 4 own use, 5 checked out (dirty),
' 6 under repair, 7 locked. Order_State: 0 booking, 1 in house, 2 cancelled, 3 settled.
' Room_BillState of an order's room line: 0/1 booked, 2 in house, 3 left, 4 cancelled.
Imports System.Data
Imports Mono.Data.Sqlite

Namespace GXIFServer

    <SqliteFunction(Name:="TR_GetRoomState", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnGetRoomState
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As ProcCall = SqlProcedures.Current.NewCall("RoomNo,ChainNo", args)
            Return c.Scalar("SELECT a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@RoomNo AND b.Chain_No=@ChainNo LIMIT 1")
        End Function
    End Class

    <SqliteFunction(Name:="TR_GetOrderState", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnGetOrderState
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As ProcCall = SqlProcedures.Current.NewCall("OrderNo", args)
            Return c.Scalar("SELECT Order_State FROM TR_Order_Inform WHERE Order_No=@OrderNo LIMIT 1")
        End Function
    End Class

    ' A new order number: the chain's number, the day (yyMMdd) and a four-digit serial of that day.
    <SqliteFunction(Name:="TR_GetNewOrderNo", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnGetNewOrderNo
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As ProcCall = SqlProcedures.Current.NewCall("ChainNo,Day", args)
            Dim prefix As String = c.Str("ChainNo") & SqlProcedures.DateOf(c.Arg("Day")).ToString("yyMMdd")
            c.SetArg("Prefix", prefix)
            c.SetArg("PrefixLen", prefix.Length)
            Dim last As Object = c.Scalar("SELECT MAX(CAST(substr(Order_No,@PrefixLen+1) AS INTEGER)) FROM TR_Order_Inform WHERE substr(Order_No,1,@PrefixLen)=@Prefix AND length(Order_No)=@PrefixLen+4")
            Dim n As Integer = If(last Is DBNull.Value, 0, Convert.ToInt32(last))
            Return prefix & (n + 1).ToString("0000")
        End Function
    End Class

    ' 1 when a guest checks in in the small hours (before 06:00), which counts as the night before.
    <SqliteFunction(Name:="TR_GetNowTimeIsMornint", Arguments:=2, FuncType:=FunctionType.Scalar)>
    Friend Class FnGetNowTimeIsMornint
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Return If(SqlProcedures.DateOf(args(1)).Hour < 6, 1, 0)
        End Function
    End Class

    <SqliteFunction(Name:="WXF_GetChainName", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class FnGetChainName
        Inherits SqliteFunction
        Public Overrides Function Invoke(ByVal args() As Object) As Object
            Dim c As ProcCall = SqlProcedures.Current.NewCall("ChainNo", args)
            Return c.Scalar("SELECT Chain_Name FROM Chain_Infor WHERE Chain_No=@ChainNo LIMIT 1")
        End Function
    End Class

    Partial Friend Class SqlProcedures

        ''' <summary>Registers the scalar functions; the connections opened after this call have them.</summary>
        Public Shared Sub RegisterFunctions()
            For Each t As Type In GetType(SqlProcedures).Assembly.GetTypes()
                If t.Name.StartsWith("Fn") AndAlso t.IsSubclassOf(GetType(SqliteFunction)) AndAlso t.GetCustomAttributes(GetType(SqliteFunctionAttribute), False).Length > 0 Then
                    SqliteFunction.RegisterFunction(t)
                End If
            Next
        End Sub

        Friend Shared Function DateOf(ByVal p_value As Object) As DateTime
            If p_value Is Nothing OrElse p_value Is DBNull.Value Then Return Now
            If TypeOf p_value Is DateTime Then Return CDate(p_value)
            Dim d As DateTime
            If DateTime.TryParse(Convert.ToString(p_value), Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d) Then Return d
            Return Now
        End Function

        ' The room of the chain: its type, state; the statements below read @RoomNo, @ChainNo.
        Private Const c_strRoomOfChain As String = "SELECT a.ListNo,a.Room_State,b.Room_Type,a.Dirty_Flag FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@RoomNo AND b.Chain_No=@ChainNo LIMIT 1"

        Private Const c_strLogState As String = "INSERT INTO TR_Room_State_List(Chain_No,TradeTime,TradeMan,User_Name,Room_No,Room_Type,DoType,StateOld,StateNew,ClearValue,Remarks) VALUES(@ChainNo,datetime('now','localtime'),@TradeMan,@UserName,@RoomNo,@RoomType,@DoType,@StateOld,@StateNew,@ClearValue,@Remarks)"

        Private Sub RegisterRoomState()
            ' TR_SetRoomState room,state,dotype,trademan,username,chain,remarks,clearvalue,dirtyid:
            ' sets the room's state and logs the change (TR_Room_State_List, as the room board's own
            ' manual entry writes it). A room set to 5 (dirty) takes the time and SetDirtyID.
            Proc("TR_SetRoomState", "RoomNo,RoomState,DoType,TradeMan,UserName,ChainNo,Remarks,ClearValue,DirtyID", AddressOf SetRoomState)
            ' TR_SetRoomStateOk room,trademan,cleaner,chain,oktype: the room is cleaned. A checked
            ' out room becomes vacant, an occupied one loses its dirty flag; the cleaning is logged
            ' with its type (1 room, 3 stay-over, 4 hourly, 5 dusting) and the room type's fee for it.
            Proc("TR_SetRoomStateOk", "RoomNo,TradeMan,UserName,ChainNo,OkType", AddressOf SetRoomStateOk)
            ' TR_ClearRoomViewError chain: puts right the rooms whose state disagrees with the orders.
            Proc("TR_ClearRoomViewError", "ChainNo", AddressOf ClearRoomViewError)
            TableFunction("TR_RoomStateTJ", "ChainNo", AddressOf RoomStateTJ)
            TableFunction("TR_RoomStateCountTJ", "ChainNo", AddressOf RoomStateCountTJ)
        End Sub

        Private Shared Function LoadRoom(ByVal c As ProcCall) As Boolean
            Dim room As DataTable = c.Rows(c_strRoomOfChain)
            If room.Rows.Count = 0 Then Return False
            c.SetArg("RoomListNo", room.Rows(0)("ListNo"))
            c.SetArg("StateOld", room.Rows(0)("Room_State"))
            c.SetArg("RoomType", room.Rows(0)("Room_Type"))
            c.SetArg("DirtyOld", room.Rows(0)("Dirty_Flag"))
            Return True
        End Function

        Private Shared Sub SetRoomState(ByVal c As ProcCall)
            If Not LoadRoom(c) Then Return
            c.SetArg("StateNew", c.Arg("RoomState"))
            c.Run("UPDATE TR_Room_Inform SET Room_State=@RoomState WHERE ListNo=@RoomListNo")
            If c.Num("RoomState") = 5 Then
                c.Run("UPDATE TR_Room_Inform SET SetDirtyTime=datetime('now','localtime'),SetDirtyID=@DirtyID WHERE ListNo=@RoomListNo")
            ElseIf c.Num("RoomState") = 0 Then
                c.Run("UPDATE TR_Room_Inform SET Dirty_Flag=0,SetDirtyID=0 WHERE ListNo=@RoomListNo")
            End If
            If c.Arg("ClearValue") Is DBNull.Value Then c.SetArg("ClearValue", 0)
            c.Run(c_strLogState)
        End Sub

        Private Shared Sub SetRoomStateOk(ByVal c As ProcCall)
            If Not LoadRoom(c) Then Return
            Dim oldState As Integer = CInt(c.Num("StateOld"))
            Dim newState As Integer = If(oldState = 5, 0, oldState)
            c.SetArg("StateNew", newState)
            c.SetArg("DoType", CInt(c.Num("OkType")))
            c.Run("UPDATE TR_Room_Inform SET Room_State=@StateNew,Dirty_Flag=0,SetDirtyID=0 WHERE ListNo=@RoomListNo")
            Dim feeColumn As String
            Select Case CInt(c.Num("OkType"))
                Case 3 : feeColumn = "Room_OkVal1"
                Case 4 : feeColumn = "Room_OkVal2"
                Case 5 : feeColumn = "Room_OkVal3"
                Case Else : feeColumn = "Room_OkVal"
            End Select
            c.SetArg("ClearValue", c.Scalar("SELECT ifnull(b." & feeColumn & ",0) FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.ListNo=@RoomListNo"))
            c.SetArg("Remarks", "清扫房间")
            c.Run(c_strLogState)
        End Sub

        Private Shared Sub ClearRoomViewError(ByVal c As ProcCall)
            ' an open order line for the room: in house (2) or booked (0/1) on an open order
            Const openLine As String = "FROM TR_Order_Room_List m,TR_Order_Inform n WHERE m.Order_No=n.Order_No AND n.Chain_No=@ChainNo AND (n.Order_State=0 OR n.Order_State=1) AND m.Room_No=a.Room_No"
            Dim wrong As DataTable = c.Rows("SELECT a.Room_No,a.Room_State," &
                "(SELECT MAX(CASE WHEN m.Sited_TimeFlag=1 THEN 3 ELSE 2 END) " & openLine & " AND m.Room_BillState=2) AS InHouse," &
                "(SELECT COUNT(*) " & openLine & " AND m.Room_BillState<2 AND n.SelRoomState=1) AS Booked " &
                "FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No=@ChainNo")
            c.SetArg("DoType", 0)
            c.SetArg("TradeMan", "")
            c.SetArg("UserName", "")
            c.SetArg("ClearValue", 0)
            c.SetArg("Remarks", "房态纠错")
            For Each r As DataRow In wrong.Rows
                Dim state As Integer = If(r("Room_State") Is DBNull.Value, 0, CInt(r("Room_State")))
                Dim newState As Integer = state
                If r("InHouse") IsNot DBNull.Value Then
                    If state <> 2 AndAlso state <> 3 Then newState = CInt(r("InHouse"))
                ElseIf state = 2 OrElse state = 3 Then
                    newState = 5
                ElseIf state = 1 AndAlso CInt(r("Booked")) = 0 Then
                    newState = 0
                End If
                If newState = state Then Continue For
                c.SetArg("RoomNo", r("Room_No"))
                c.SetArg("RoomState", newState)
                c.SetArg("DirtyID", 0)
                SetRoomState(c)
            Next
        End Sub

        ' TR_RoomStateTJ(chain): a row for each room with its state's name, floor and building; a
        ' room that is also dirty, faulty or locked by flag gets a second row for that.
        Private Shared Sub RoomStateTJ(ByVal c As ProcCall)
            Const stateName As String = "CASE a.Room_State WHEN 0 THEN '空房' WHEN 1 THEN '预订房' WHEN 2 THEN '在住房' WHEN 3 THEN '钟点房' WHEN 4 THEN '自用房' WHEN 5 THEN '脏房' WHEN 6 THEN '维修房' WHEN 7 THEN '临时锁房' ELSE '空房' END"
            Const from As String = " FROM TR_Room_Inform a JOIN TR_Room_Type b ON a.TypeListNo=b.ListNo LEFT JOIN TR_Build d ON a.BuildListNo=d.ListNo WHERE b.Chain_No=@ChainNo"
            Const cols As String = "a.Room_No,CAST(a.Room_Floor AS INTEGER) AS Room_Floor,ifnull(d.BuildName,'') AS BuildName,b.Room_Type"
            c.Returns("SELECT " & cols & "," & stateName & " AS State_Name" & from &
                      " UNION ALL SELECT " & cols & ",'脏房'" & from & " AND a.Dirty_Flag=1 AND a.Room_State<>5" &
                      " UNION ALL SELECT " & cols & ",'维修房'" & from & " AND a.Fault_Flag=1 AND a.Room_State<>6" &
                      " UNION ALL SELECT " & cols & ",'临时锁房'" & from & " AND a.Keep_Flag=1 AND a.Room_State<>7")
        End Sub

        ' TR_RoomStateCountTJ(chain): one row of counts, SRCount1..8 the rooms in state 0..7,
        ' SRCount9 the long-stay rooms in house, SRCount10 the occupied rooms flagged dirty,
        ' SRCount11 all the rooms to be cleaned.
        Private Shared Sub RoomStateCountTJ(ByVal c As ProcCall)
            Dim sql As String = "SELECT "
            For s As Integer = 0 To 7
                sql &= "SUM(CASE WHEN a.Room_State=" & s & " THEN 1 ELSE 0 END) AS SRCount" & (s + 1) & ","
            Next
            sql &= "(SELECT COUNT(DISTINCT m.Room_No) FROM TR_Order_Room_List m,TR_Order_Inform n WHERE m.Order_No=n.Order_No AND n.Chain_No=@ChainNo AND n.Order_State<2 AND m.Room_BillState=2 AND m.Sited_LongFlag>0) AS SRCount9,"
            sql &= "SUM(CASE WHEN (a.Room_State=2 OR a.Room_State=3) AND a.Dirty_Flag=1 THEN 1 ELSE 0 END) AS SRCount10,"
            sql &= "SUM(CASE WHEN a.Room_State=5 OR a.Dirty_Flag=1 THEN 1 ELSE 0 END) AS SRCount11"
            sql &= " FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No=@ChainNo"
            c.Returns(sql)
        End Sub

    End Class

End Namespace
