' Stand-in for the HotelGXIF database's procedure TR_ConsumePayForSet, as frmConsumePayForSet
' calls it (order, room line, amount, user, the original pay type with its member card and unit,
' the new pay type with its member card and unit, the reason): the amount paid one way is moved
' to the other way on the account.
Imports System.Data

Namespace GXIFServer

    Partial Friend Class SqlProcedures

        Private Sub RegisterPayForSet()
            Proc("TR_ConsumePayForSet", "OrderNo,BListNo,PayVal,TradeMan,LastType,LastVIPSubNo,LastCustomNo,NowType,NowVIPSubNo,NowCustomNo,Remarks", AddressOf ConsumePayForSet)
        End Sub

        ' Two payment rows on the room line (the original way taken back, the new way paid), settled
        ' as the account is; a member card given back the amount taken back and charged the amount
        ' paid, which it must hold.
        Private Shared Sub ConsumePayForSet(ByVal c As ProcCall)
            If c.Num("PayVal") <= 0 Then Throw New InvalidOperationException("the amount must be above zero")
            c.SetArg("CheckOk", If(Number(c.Scalar("SELECT COUNT(*) FROM TR_Order_Inform WHERE Order_No=@OrderNo AND Order_State=3")) > 0, 1, 0))
            c.SetArg("RoomNo", c.Scalar("SELECT ifnull((SELECT Room_No FROM TR_Order_Room_List WHERE ListNo=@BListNo),'主单')"))
            c.SetArg("Back", -c.Num("PayVal"))
            MoveCard(c, "LastVIPSubNo", -c.Num("PayVal"))
            MoveCard(c, "NowVIPSubNo", c.Num("PayVal"))
            For Each way As String() In {New String() {"LastType", "Back", "LastVIPSubNo", "LastCustomNo"}, New String() {"NowType", "PayVal", "NowVIPSubNo", "NowCustomNo"}}
                c.SetArg("Way", c.Arg(way(0)))
                c.SetArg("Value", c.Arg(way(1)))
                c.SetArg("Note", (c.Str("Remarks") & " " & c.Str(way(2)) & c.Str(way(3))).Trim())
                c.Run("INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value," &
                      "Item_State,PayFor_Type,PayFor_Value,Remarks,Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo) " &
                      "VALUES(@OrderNo,@BListNo,@BListNo,@RoomNo,datetime('now','localtime'),@TradeMan,'','付款调整','FKTZ','付款','',0,0,0,'',@Way,@Value,@Note,0,0,0,0,0,@CheckOk,0,0,0,'',0,'')")
            Next
        End Sub

        ' The card of the sub-card number p_arg (none: nothing) takes p_charge off its balance.
        Private Shared Sub MoveCard(ByVal c As ProcCall, ByVal p_arg As String, ByVal p_charge As Double)
            If c.Str(p_arg) = "" Then Exit Sub
            c.SetArg("SubNo", c.Arg(p_arg))
            c.SetArg("Charge", p_charge)
            Dim lift As Object = c.Scalar("SELECT v.VIP_LiftSum FROM VIP_Main v,VIP_Item i WHERE v.VIP_No=i.VIP_No AND i.Sub_No=@SubNo")
            If lift Is DBNull.Value OrElse lift Is Nothing Then Throw New InvalidOperationException("member card " & c.Str(p_arg) & " not found")
            If Number(lift) < p_charge Then Throw New InvalidOperationException("the member card's balance is short")
            c.Run("UPDATE VIP_Main SET VIP_LiftSum=ifnull(VIP_LiftSum,0)-@Charge,VIP_UsedSum=ifnull(VIP_UsedSum,0)+@Charge WHERE VIP_No=(SELECT VIP_No FROM VIP_Item WHERE Sub_No=@SubNo)")
        End Sub

    End Class

End Namespace
