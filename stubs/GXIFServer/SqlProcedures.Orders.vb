' Stand-in for the HotelGXIF database's order and account procedures: check-in of further rooms
' (TR_AddNewRoomOrder), booking to check-in (TR_BookRoomToCheckIn, TR_BookRoomToBookOk), taking a
' room off an order (TR_DeleteRoomNoFromOrder), room checkout (TR_CancelOrderRoom), cancelling an
' order and undoing it (TR_CancelOrderNo, TR_CancelOrderNoBack), room change (TR_ChangeRoomSave),
' deleting and reversing a charge (TR_ConsumeDelete, TR_ConsumeStrike) and an agreement
' customer's payment (TR_CustomSavePayFor), as their callers use them.
Imports System.Data

Namespace GXIFServer

    Partial Friend Class SqlProcedures

        Private Const c_strNow As String = "datetime('now','localtime')"

        ' the columns of an order's room line that a further room of the same order takes over
        Private Const c_strLineCopy As String = "Order_No,Room_BillState,Into_Date,RateName,Sited_Days,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Sited_FazeFlag,Sited_AddBedFlag,RZDelayHour,ZDDelayHour,MorningIn,TimeID,Breakfast,SecrecyFlag,Man_Count"

        Private Sub RegisterOrders()
            Proc("TR_AddNewRoomOrder", "OrderNo,RoomNo,BListNo,TradeMan,DefCancelTime,EndTime", AddressOf AddNewRoomOrder)
            Proc("TR_DeleteRoomNoFromOrder", "BListNo,TradeMan", AddressOf DeleteRoomNoFromOrder)
            Proc("TR_CancelOrderRoom", "OrderNo,BListNo,TradeMan,ChainNo", AddressOf CancelOrderRoom)
            Proc("TR_CancelOrderNo", "OrderNo,TradeMan,Remarks", AddressOf CancelOrderNo)
            Proc("TR_CancelOrderNoBack", "OrderNo,TradeMan", AddressOf CancelOrderNoBack)
            Proc("TR_BookRoomToBookOk", "RoomNo,BListNo,TradeMan", AddressOf BookRoomToBookOk)
            Proc("TR_BookRoomToCheckIn", "RoomNo,BListNo,TradeMan,OutTime", AddressOf BookRoomToCheckIn)
            Proc("TR_ChangeRoomSave", "ChainNo,BListNo,TradeMan,NewRoomNo,NewPrice,Remarks", AddressOf ChangeRoomSave)
            Proc("TR_ConsumeDelete", "CBListNo,TradeMan,DelFlag,Remarks", AddressOf ConsumeDelete)
            Proc("TR_ConsumeStrike", "CBListNo,TradeMan,Remarks", AddressOf ConsumeStrike)
            Proc("TR_OrderItemReckon", "NewOrderNo,CBListNos", AddressOf OrderItemReckon)
            Proc("TR_RoomScoreItemSplit", "CBListNo,ItemCount,ScoreValue,PayForValue", AddressOf RoomScoreItemSplit)
            Proc("TR_SaveHangPayFor", "ChainNo,OrderNo,ConsumeListNo,PayFor,TradeMan,CListNo,Remarks,ManName", AddressOf SaveHangPayFor)
            Proc("TR_CustomSavePayFor", "ChainNo,CListNo,PayFor,FreeValue,PayForType,TradeMan,ClearFlag,Remarks,OrderNo,DepartName", AddressOf CustomSavePayFor)
        End Sub

        ''' <summary>Loads the room line @BListNo with its order's chain; False when there is none.</summary>
        Private Shared Function LoadLine(ByVal c As ProcCall) As Boolean
            Dim t As DataTable = c.Rows("SELECT a.Room_No,a.Order_No,a.Room_BillState,a.Sited_TimeFlag,b.Chain_No,b.Order_State FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.ListNo=@BListNo")
            If t.Rows.Count = 0 Then Return False
            For Each col As DataColumn In t.Columns
                c.SetArg("Line_" & col.ColumnName, t.Rows(0)(col))
            Next
            If c.Arg("ChainNo") Is DBNull.Value Then c.SetArg("ChainNo", t.Rows(0)("Chain_No"))
            Return True
        End Function

        ' sets a room's state as TR_SetRoomState does, logged with the procedure's own remark
        Private Shared Sub RoomTo(ByVal c As ProcCall, ByVal p_roomNo As Object, ByVal p_state As Integer, ByVal p_remarks As String)
            c.SetArg("RoomNo", p_roomNo)
            c.SetArg("RoomState", p_state)
            c.SetArg("DoType", 0)
            c.SetArg("UserName", "")
            c.SetArg("ClearValue", 0)
            c.SetArg("DirtyID", 0)
            c.SetArg("Remarks", p_remarks)
            SetRoomState(c)
        End Sub

        Private Shared Function InHouseState(ByVal c As ProcCall) As Integer
            Return If(c.Num("Line_Sited_TimeFlag") = 1, 3, 2)
        End Function

        ' TR_AddNewRoomOrder order,room,blistno,trademan,defcanceltime,endtime: a further room on
        ' the order, a copy of the line being edited (@BListNo) with the room's own type and price;
        ' an in-house line puts the room in house.
        Private Shared Sub AddNewRoomOrder(ByVal c As ProcCall)
            If Not LoadLine(c) Then Throw New InvalidOperationException("room line " & c.Str("BListNo") & " not found")
            c.Run("INSERT INTO TR_Order_Room_List(" & c_strLineCopy & ",Room_No,Room_Type,Room_Price,Room_PriceT,Room_PriceS,RoomPrice,Room_Service,Room_BedCount,Room_OldState,Cancel_Date,DefCancel_Time,SelectRoomTime,HadNightCheck,IsMainRoom,Room_SetOkFlag,AddNextFlag,WebVipFlag,TradeMan,Man_Name)" &
                  " SELECT l." & c_strLineCopy.Replace(",", ",l.") & ",@RoomNo,t.Room_Type," &
                  "CASE WHEN t.Room_Type=l.Room_Type THEN l.Room_Price ELSE t.Room_Price END,t.Room_PriceT,t.Room_PriceS," &
                  "CASE WHEN t.Room_Type=l.Room_Type THEN l.RoomPrice ELSE t.Room_Price END,ifnull(t.Room_Service,0),t.Bed_Count,r.Room_State," &
                  "@EndTime,@DefCancelTime," & c_strNow & ",0,0,0,0,0,@TradeMan,''" &
                  " FROM TR_Order_Room_List l,TR_Order_Inform o,TR_Room_Inform r,TR_Room_Type t WHERE l.ListNo=@BListNo AND o.Order_No=l.Order_No" &
                  " AND r.TypeListNo=t.ListNo AND t.Chain_No=o.Chain_No AND r.Room_No=@RoomNo")
            If c.Num("Line_Room_BillState") = 2 Then
                RoomTo(c, c.Arg("RoomNo"), InHouseState(c), "排房入住")
            ElseIf CInt(c.Num("Line_Order_State")) = 0 Then
                RoomTo(c, c.Arg("RoomNo"), 1, "排房预订")
            End If
        End Sub

        ' TR_DeleteRoomNoFromOrder blistno,trademan: the room line goes; its room, held by it, is
        ' free again (dirty when a guest was in it).
        Private Shared Sub DeleteRoomNoFromOrder(ByVal c As ProcCall)
            If Not LoadLine(c) Then Return
            c.Run("DELETE FROM TR_Order_Room_List WHERE ListNo=@BListNo")
            Dim bill As Integer = CInt(c.Num("Line_Room_BillState"))
            If bill = 2 Then
                RoomTo(c, c.Arg("Line_Room_No"), 5, "删除排房")
            ElseIf bill < 2 Then
                c.SetArg("RoomNo", c.Arg("Line_Room_No"))
                If Convert.ToString(c.Scalar("SELECT a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@RoomNo AND b.Chain_No=@ChainNo")) = "1" Then
                    RoomTo(c, c.Arg("Line_Room_No"), 0, "删除排房")
                End If
            End If
        End Sub

        ' TR_CancelOrderRoom order,blistno,trademan,chain: the guest of that room line leaves; the
        ' room is to be cleaned. The order waits for its settlement.
        Private Shared Sub CancelOrderRoom(ByVal c As ProcCall)
            If Not LoadLine(c) Then Return
            If c.Num("Line_Room_BillState") <> 2 Then Return
            c.Run("UPDATE TR_Order_Room_List SET Room_BillState=3,Cancel_Date=" & c_strNow & " WHERE ListNo=@BListNo")
            LinkStayToHisCustom(c)
            RoomTo(c, c.Arg("Line_Room_No"), 5, "退房")
        End Sub

        ' TR_CancelOrderNo order,trademan,remarks: the order is cancelled with all its room lines;
        ' rooms that it held are free again.
        Private Shared Sub CancelOrderNo(ByVal c As ProcCall)
            Dim lines As DataTable = c.Rows("SELECT a.ListNo,a.Room_No,a.Room_BillState,b.Chain_No FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.Order_No=@OrderNo AND b.Order_State<2")
            Dim remarks As String = c.Str("Remarks")
            c.Run("UPDATE TR_Order_Inform SET Order_State=2,ReckonTime=" & c_strNow & ",ReckonMan=@TradeMan WHERE Order_No=@OrderNo AND Order_State<2")
            For Each r As DataRow In lines.Rows
                c.SetArg("BListNo", r("ListNo"))
                c.Run("UPDATE TR_Order_Room_List SET Room_BillState=4,Cancel_Date=" & c_strNow & " WHERE ListNo=@BListNo")
                c.SetArg("ChainNo", r("Chain_No"))
                c.SetArg("RoomNo", r("Room_No"))
                Dim state As String = Convert.ToString(c.Scalar("SELECT a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@RoomNo AND b.Chain_No=@ChainNo"))
                Dim bill As Integer = If(r("Room_BillState") Is DBNull.Value, 0, CInt(r("Room_BillState")))
                If bill = 2 AndAlso (state = "2" OrElse state = "3") Then
                    RoomTo(c, r("Room_No"), 5, remarks)
                ElseIf bill < 2 AndAlso state = "1" Then
                    RoomTo(c, r("Room_No"), 0, remarks)
                End If
            Next
        End Sub

        ' TR_CancelOrderNoBack order,trademan: a cancelled order comes back as left but not settled.
        Private Shared Sub CancelOrderNoBack(ByVal c As ProcCall)
            If c.Run("UPDATE TR_Order_Inform SET Order_State=1,ReckonTime=NULL,ReckonMan='' WHERE Order_No=@OrderNo AND Order_State=2") = 0 Then
                Throw New InvalidOperationException("order " & c.Str("OrderNo") & " is not cancelled")
            End If
            c.Run("UPDATE TR_Order_Room_List SET Room_BillState=3 WHERE Order_No=@OrderNo AND Room_BillState=4")
        End Sub

        ' TR_BookRoomToBookOk room,blistno,trademan: the booked line gets its room; the room is
        ' booked.
        Private Shared Sub BookRoomToBookOk(ByVal c As ProcCall)
            If Not LoadLine(c) Then Return
            c.Run("UPDATE TR_Order_Room_List SET Room_No=@RoomNo,Room_BillState=1,SelectRoomTime=" & c_strNow & ",TradeMan=@TradeMan WHERE ListNo=@BListNo")
            c.Run("UPDATE TR_Order_Inform SET SelRoomState=1 WHERE Order_No=@Line_Order_No")
            Dim prev As String = Convert.ToString(c.Arg("Line_Room_No")).Trim()
            If prev <> "" AndAlso prev <> c.Str("RoomNo") Then
                c.SetArg("RoomNo", prev)
                If Convert.ToString(c.Scalar("SELECT a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@RoomNo AND b.Chain_No=@ChainNo")) = "1" Then RoomTo(c, prev, 0, "预订换房")
                c.SetArg("RoomNo", c.Arg("Line_Room_No"))
            End If
            Dim roomNo As Object = c.Scalar("SELECT Room_No FROM TR_Order_Room_List WHERE ListNo=@BListNo")
            c.SetArg("RoomNo", roomNo)
            If Convert.ToString(c.Scalar("SELECT a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@RoomNo AND b.Chain_No=@ChainNo")) = "0" Then RoomTo(c, roomNo, 1, "预订排房")
        End Sub

        ' TR_BookRoomToCheckIn room,blistno,trademan,outtime: the booked line's guest arrives; the
        ' order is in house, the room occupied.
        Private Shared Sub BookRoomToCheckIn(ByVal c As ProcCall)
            If Not LoadLine(c) Then Throw New InvalidOperationException("room line " & c.Str("BListNo") & " not found")
            c.Run("UPDATE TR_Order_Room_List SET Room_No=@RoomNo,Room_BillState=2,Into_Date=" & c_strNow & ",SelectRoomTime=" & c_strNow & ",Cancel_Date=@OutTime,DefCancel_Time=@OutTime,TradeMan=@TradeMan," &
                  "Room_OldState=(SELECT a.Room_State FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@RoomNo AND b.Chain_No=@ChainNo) WHERE ListNo=@BListNo")
            c.Run("UPDATE TR_Order_Inform SET Order_State=1,SelRoomState=1,CheckInTime=" & c_strNow & " WHERE Order_No=@Line_Order_No AND Order_State=0")
            RoomTo(c, c.Arg("RoomNo"), InHouseState(c), "预订入住")
        End Sub

        ' TR_ChangeRoomSave chain,blistno,trademan,newroom,newprice,remarks: the guest moves to
        ' the new room at the new price, with the new room type's rack price (Room_Price); the
        ' change is logged (TR_RoomChange_List, which the caller reads back, with the old sale
        ' price), a changed price also in TR_RoomPrice_List; the old room is to be cleaned.
        Private Shared Sub ChangeRoomSave(ByVal c As ProcCall)
            If Not LoadLine(c) Then Throw New InvalidOperationException("room line " & c.Str("BListNo") & " not found")
            Dim newType As Object = c.Scalar("SELECT b.Room_Type FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No=@NewRoomNo AND b.Chain_No=@ChainNo")
            If newType Is DBNull.Value Then Throw New InvalidOperationException("room " & c.Str("NewRoomNo") & " not found")
            c.SetArg("NewRoomType", newType)
            Dim oldPrice As Object = c.Scalar("SELECT RoomPrice FROM TR_Order_Room_List WHERE ListNo=@BListNo")
            c.Run("INSERT INTO TR_RoomChange_List(TradeTime,TradeMan,Order_No,CustomName,OldRoomNo,OldRoomPrice,OldRoomType,NewRoomNo,NewRoomPrice,NewRoomType,Remarks,BListNo,Chain_No)" &
                  " SELECT " & c_strNow & ",@TradeMan,Order_No,Man_Name,Room_No,RoomPrice,Room_Type,@NewRoomNo,@NewPrice,@NewRoomType,@Remarks,ListNo,@ChainNo FROM TR_Order_Room_List WHERE ListNo=@BListNo")
            c.Run("UPDATE TR_Order_Room_List SET Room_No=@NewRoomNo,Room_Type=@NewRoomType,RoomPrice=@NewPrice," &
                  "Room_Price=(SELECT Room_Price FROM TR_Room_Type WHERE Room_Type=@NewRoomType AND Chain_No=@ChainNo)," &
                  "Room_PriceT=(SELECT Room_PriceT FROM TR_Room_Type WHERE Room_Type=@NewRoomType AND Chain_No=@ChainNo)," &
                  "Room_PriceS=(SELECT Room_PriceS FROM TR_Room_Type WHERE Room_Type=@NewRoomType AND Chain_No=@ChainNo) WHERE ListNo=@BListNo")
            c.Run("UPDATE TR_Consume_List SET Room_No=@NewRoomNo WHERE BListNo=@BListNo AND ifnull(CheckOk,0)=0")
            Dim remarks As String = "换房:" & c.Str("Line_Room_No") & "->" & c.Str("NewRoomNo")
            If Number(oldPrice) <> c.Num("NewPrice") Then LogPriceChange(c, oldPrice, c.Num("NewPrice"), remarks)
            If c.Num("Line_Room_BillState") = 2 Then
                Dim newState As Integer = InHouseState(c)
                Dim oldRoom As Object = c.Arg("Line_Room_No")
                RoomTo(c, oldRoom, 5, remarks)
                RoomTo(c, c.Arg("NewRoomNo"), newState, remarks)
            Else
                RoomTo(c, c.Arg("Line_Room_No"), 0, remarks)
                RoomTo(c, c.Arg("NewRoomNo"), 1, remarks)
            End If
        End Sub

        ' TR_ConsumeDelete cblistno,trademan,delflag,reason: the charge is taken off the account;
        ' the deletion is logged in TR_Strike_List.
        Private Shared Sub ConsumeDelete(ByVal c As ProcCall)
            Dim t As DataTable = c.Rows("SELECT Order_No,Room_No,Item_Name,Item_Count,Item_Value,PayFor_Value FROM TR_Consume_List WHERE ListNo=@CBListNo AND ifnull(CheckOk,0)=0 AND ifnull(StrikeListNo,0)=0")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("charge " & c.Str("CBListNo") & " not found, settled or reversed")
            Dim r As DataRow = t.Rows(0)
            c.SetArg("OrderNo", r("Order_No"))
            c.SetArg("LogText", "删除:" & Convert.ToString(r("Room_No")).Trim() & "," & Convert.ToString(r("Item_Name")).Trim() & ",数量" & Convert.ToString(r("Item_Count")) &
                     ",金额" & Convert.ToString(If(Convert.ToString(r("Item_Value")) = "0" OrElse r("Item_Value") Is DBNull.Value, r("PayFor_Value"), r("Item_Value"))) & "," & c.Str("Remarks"))
            c.Run("INSERT INTO TR_Strike_List(TradeTime,TradeMan,Remarks,Order_No,DelFlag) VALUES(" & c_strNow & ",@TradeMan,@LogText,@OrderNo,@DelFlag)")
            c.Run("DELETE FROM TR_Consume_List WHERE ListNo=@CBListNo")
        End Sub

        ' TR_RoomScoreItemSplit cblistno,count,charge,payment: the charge is split in two; a new
        ' line takes the given count and amounts and the original keeps the rest.
        Private Shared Sub RoomScoreItemSplit(ByVal c As ProcCall)
            If c.Rows("SELECT ListNo FROM TR_Consume_List WHERE ListNo=@CBListNo AND ifnull(CheckOk,0)=0 AND ifnull(StrikeListNo,0)=0").Rows.Count = 0 Then Throw New InvalidOperationException("charge " & c.Str("CBListNo") & " not found, settled or reversed")
            c.Run("INSERT INTO TR_Consume_List(Order_No,Room_No,BListNo,PayFor_Value,Item_Value,TradeTime,TradeUser,Item_Name,PayFor_Type,Item_State,Remarks,Item_Type,Item_Count,VIP_Flag,CheckOk,StrikeListNo,OrigBListNo,Item_No,Item_Spell,Item_Unite,Item_Price,Credit_Flag,HavePrintTimes,Stock_Flag,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo)" &
                  " SELECT Order_No,Room_No,BListNo,@PayForValue,@ScoreValue,TradeTime,TradeUser,Item_Name,PayFor_Type,Item_State,Remarks,Item_Type,@ItemCount,VIP_Flag,0,0,OrigBListNo,Item_No,Item_Spell,Item_Unite,Item_Price,Credit_Flag,HavePrintTimes,Stock_Flag,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo" &
                  " FROM TR_Consume_List WHERE ListNo=@CBListNo")
            c.Run("UPDATE TR_Consume_List SET PayFor_Value=ifnull(PayFor_Value,0)-@PayForValue,Item_Value=ifnull(Item_Value,0)-@ScoreValue,Item_Count=ifnull(Item_Count,0)-@ItemCount WHERE ListNo=@CBListNo")
        End Sub

        ' TR_ConsumeStrike cblistno,trademan,reason: the charge is reversed by a line of the
        ' opposite amount; each line names the other (StrikeListNo); logged in TR_Strike_List.
        Private Shared Sub ConsumeStrike(ByVal c As ProcCall)
            Dim t As DataTable = c.Rows("SELECT Order_No,Room_No,Item_Name FROM TR_Consume_List WHERE ListNo=@CBListNo AND ifnull(CheckOk,0)=0 AND ifnull(StrikeListNo,0)=0")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("charge " & c.Str("CBListNo") & " not found, settled or reversed")
            c.SetArg("OrderNo", t.Rows(0)("Order_No"))
            c.Run("INSERT INTO TR_Consume_List(Order_No,Room_No,BListNo,PayFor_Value,Item_Value,TradeTime,TradeUser,Item_Name,PayFor_Type,Item_State,Remarks,Item_Type,Item_Count,VIP_Flag,CheckOk,StrikeListNo,OrigBListNo,Item_No,Item_Spell,Item_Unite,Item_Price,Credit_Flag,HavePrintTimes,Stock_Flag,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo)" &
                  " SELECT Order_No,Room_No,BListNo,-PayFor_Value,-Item_Value," & c_strNow & ",@TradeMan,Item_Name,PayFor_Type,'冲账',@Remarks,Item_Type,-Item_Count,VIP_Flag,0,ListNo,OrigBListNo,Item_No,Item_Spell,Item_Unite,Item_Price,Credit_Flag,0,Stock_Flag,0,0,VBListNo,MBillNo,RoomBar,SBillNo" &
                  " FROM TR_Consume_List WHERE ListNo=@CBListNo")
            c.SetArg("NewListNo", c.Scalar("SELECT last_insert_rowid()"))
            c.Run("UPDATE TR_Consume_List SET StrikeListNo=@NewListNo WHERE ListNo=@CBListNo")
            c.SetArg("LogText", "冲账:" & Convert.ToString(t.Rows(0)("Room_No")).Trim() & "," & Convert.ToString(t.Rows(0)("Item_Name")).Trim() & "," & c.Str("Remarks"))
            c.Run("INSERT INTO TR_Strike_List(TradeTime,TradeMan,Remarks,Order_No,DelFlag) VALUES(" & c_strNow & ",@TradeMan,@LogText,@OrderNo,0)")
        End Sub

        ' TR_OrderItemReckon neworder,'1,2,3': the charges listed move to the (temporary) order
        ' that settles them apart.
        Private Shared Sub OrderItemReckon(ByVal c As ProcCall)
            For Each part As String In c.Str("CBListNos").Split(","c)
                Dim n As Long
                If Not Long.TryParse(part.Trim(), n) Then Continue For
                c.SetArg("CBListNo", n)
                c.Run("UPDATE TR_Consume_List SET Order_No=@NewOrderNo WHERE ListNo=@CBListNo AND ifnull(CheckOk,0)=0")
            Next
        End Sub

        ' TR_SaveHangPayFor chain,order,consumelistno,value,trademan,clistno,remarks,manname: the
        ' amount paid by charging it to an agreement customer (DoType 0, 挂账) in
        ' TR_Custom_Dubt_List; a second call for the same payment line changes its row.
        Private Shared Sub SaveHangPayFor(ByVal c As ProcCall)
            If c.Run("UPDATE TR_Custom_Dubt_List SET PayForValue=@PayFor,CustomListNo=@CListNo,TradeMan=@TradeMan,Remarks=@Remarks,ManName=@ManName" &
                     " WHERE OrderNo=@OrderNo AND ConsumeListNo=@ConsumeListNo AND DoType=0 AND ifnull(HangState,0)=0") > 0 Then Return
            c.Run("INSERT INTO TR_Custom_Dubt_List(TradeTime,Chain_No,CustomListNo,ConsumeListNo,PayForValue,ScoreValue,PayForType,TradeMan,FreeFlag,HangState,DoType,Remarks,OrderNo,ManName,DepartName,InvoiceFlag,PayOtherListNo,PayUpListNo,AppTypeID)" &
                  " VALUES(" & c_strNow & ",@ChainNo,@CListNo,@ConsumeListNo,@PayFor,0,'挂账',@TradeMan,0,0,0,@Remarks,@OrderNo,@ManName,'客房',0,0,0,0)")
        End Sub

        ' TR_CustomSavePayFor chain,clistno,payfor,free,paytype,trademan,clearflag,remarks,order,
        ' depart: an agreement customer's payment (DoType 1, 回款) and, when given, the amount
        ' let off (FreeFlag 1), in TR_Custom_Dubt_List, which the caller reads back; what the
        ' customer owes (HangSumAll) goes down by both.
        Private Shared Sub CustomSavePayFor(ByVal c As ProcCall)
            Const insert As String = "INSERT INTO TR_Custom_Dubt_List(TradeTime,Chain_No,CustomListNo,PayForValue,ScoreValue,PayForType,TradeMan,FreeFlag,HangState,DoType,Remarks,OrderNo,DepartName,InvoiceFlag,PayOtherListNo,PayUpListNo,AppTypeID)" &
                " VALUES(" & c_strNow & ",@ChainNo,@CListNo,@Value,0,@PayForType,@TradeMan,@Free,@ClearFlag,1,@Remarks,@OrderNo,@DepartName,0,0,0,0)"
            If c.Num("PayFor") <> 0 Then
                c.SetArg("Value", c.Num("PayFor"))
                c.SetArg("Free", 0)
                c.Run(insert)
            End If
            If c.Num("FreeValue") <> 0 Then
                c.SetArg("Value", c.Num("FreeValue"))
                c.SetArg("Free", 1)
                c.Run(insert)
            End If
            c.SetArg("Paid", c.Num("PayFor") + c.Num("FreeValue"))
            c.Run("UPDATE TR_Custom_Inform SET HangSumAll=ifnull(HangSumAll,0)-@Paid WHERE ListNo=@CListNo")
        End Sub

    End Class

End Namespace
