' Stands in for a part of the data host's TR_AutoReportSitedList (SqlProcedures.Night.vb saves the rooms in house):
' the two summary lines of the day that the daily stay list (frmReportHotelSitedList) shows after the rooms and opens
' in frmReportBillItemList: 已退房, the day's charges on stays checked out before the day's end (so not among the
' rooms in house), and 临时帐, the day's charges on an order's own account (BListNo 0, room 主单).
Imports System.Data

Namespace GXIFServer

    Partial Friend Class SqlProcedures

        ' the lines read @ChainNo, @Day, @DayEnd; saved after the rooms, they are numbered after them (ORDER BY RowID),
        ' BListNo 0 keeps them out of the room counts
        Private Shared Sub SaveDayOtherLines(ByVal c As ProcCall)
            Dim lines()() As String = {
                New String() {"已退房", "k.BListNo IN (SELECT s.ListNo FROM TR_Order_Room_List s WHERE s.Room_BillState=3 AND s.Cancel_Date<@DayEnd AND NOT (ifnull(s.Sited_TimeFlag,0)=1 AND s.Cancel_Date>=@Day))"},
                New String() {"临时帐", "k.BListNo=0"}}
            For Each l() As String In lines
                c.SetArg("Line", l(0))
                c.Run("INSERT INTO TR_Rephoteldaylist(Chain_No,rowid,HotelDate,Room_No,BListNo,TJ_RoomVal,TJ_TelVal,TJ_FBVal,TJ_PCVal,TJ_VIPVal,TJ_OtherVal,TJ_SumVal)" &
                      " SELECT @ChainNo,0,@Day,@Line,0,r,t,f,p,v,o,s FROM (SELECT COUNT(*) AS n," &
                      "SUM(CASE WHEN k.Item_Type='客房' THEN k.Item_Value ELSE 0 END) AS r," &
                      "SUM(CASE WHEN k.Item_Name LIKE '%电话%' THEN k.Item_Value ELSE 0 END) AS t," &
                      "SUM(CASE WHEN k.RoomBar=1 THEN k.Item_Value ELSE 0 END) AS f," &
                      "SUM(CASE WHEN k.Item_Name LIKE '%赔偿%' THEN k.Item_Value ELSE 0 END) AS p," &
                      "SUM(CASE WHEN ifnull(k.VIP_Flag,0)=1 THEN k.Item_Value ELSE 0 END) AS v," &
                      "SUM(CASE WHEN ifnull(k.Item_Type,'')<>'客房' AND ifnull(k.RoomBar,0)=0 AND k.Item_Name NOT LIKE '%电话%' AND k.Item_Name NOT LIKE '%赔偿%' THEN k.Item_Value ELSE 0 END) AS o," &
                      "SUM(k.Item_Value) AS s FROM TR_Consume_List k,TR_Order_Inform b WHERE k.Order_No=b.Order_No AND b.Chain_No=@ChainNo AND ifnull(k.Item_Value,0)<>0 AND " &
                      c_strChargeDay & "=@Day AND " & l(1) & ") WHERE n>0")
            Next
        End Sub

    End Class

End Namespace
