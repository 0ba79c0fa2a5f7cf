' Stand-in for the HotelGXIF database's room-price log as the front desk uses it:
' TR_AddRoomPriceList chain,blistno,oldprice,newprice,trademan,remarks (mdlOrderInform.AddRoomPriceList)
' writes one row of TR_RoomPrice_List for the room line, which the price-change report reads, with
' the minutes from the stay's check-in to the change (MinuteSum, shown as LongTime) that the
' abnormal-cases report filters on.
Imports System.Data

Namespace GXIFServer

    Partial Friend Class SqlProcedures

        Private Sub RegisterFrontDesk()
            Proc("TR_AddRoomPriceList", "ChainNo,BListNo,OldPrice,NewPrice,TradeMan,Remarks", AddressOf AddRoomPriceList)
        End Sub

        Private Shared Sub AddRoomPriceList(ByVal c As ProcCall)
            Dim t As DataTable = c.Rows("SELECT Order_No,Room_No,ifnull((strftime('%s','now','localtime')-strftime('%s',SelectRoomTime))/60,0) AS Minutes FROM TR_Order_Room_List WHERE ListNo=@BListNo")
            c.SetArg("OrderNo", If(t.Rows.Count > 0, t.Rows(0)("Order_No"), ""))
            c.SetArg("RoomNo", If(t.Rows.Count > 0, t.Rows(0)("Room_No"), ""))
            c.SetArg("Minutes", If(t.Rows.Count > 0, t.Rows(0)("Minutes"), 0))
            c.Run("INSERT INTO TR_RoomPrice_List(TradeMan,TradeTime,Old_Price,New_Price,Remarks,LongTime,Order_No,BListNo,MinuteSum,Room_No,Chain_No) VALUES(@TradeMan,datetime('now','localtime'),@OldPrice,@NewPrice,@Remarks,@Minutes,@OrderNo,@BListNo,@Minutes,@RoomNo,@ChainNo)")
        End Sub

    End Class

End Namespace
