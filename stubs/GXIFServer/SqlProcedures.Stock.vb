' Stand-in for the HotelGXIF database's back-office procedures and functions, as their callers use
' them:
' TR_RoomBreakFastNew chain,blistno,mealdate,price,address,telno,mealtime,user,0 (frmBreakFastEdit)
' and TR_RoomCarParkingNew chain,blistno,day,price,address,telno,time,user,carno,0 (frmParkingEdit)
' write one voucher of the stay's room line (TR_Room_BreakFast_List / TR_Room_Parking_List, not
' yet printed nor used) and return its number as CListNo.
' TR_StockOrderInToOut inbill,user,department,receiver (frmStockBillEditIn) makes an unapproved
' goods-out bill (OutTypeID 3, OrderNo the goods-in bill) of the goods-in bill's stock and lines.
' TR_StockMoveToBillCheck bill (frmStockMoveBillEdit, after it marks the transfer approved) books
' the transfer as an approved goods-out bill of the source stock and an approved goods-in bill of
' the target stock, whose numbers go into OutBill_No / InBill_No; TR_StockMoveUnCheck bill takes
' them back and leaves the transfer unapproved.
' Table functions: TR_GetStockItemNowCount(chain,stock) the count on hand of each item (SumCountIn);
' TR_GetReportStockInOut(start,end,stock,type,chain) each item's opening (A), in (B) and out (C)
' count and value of the approved bills, by the time the bill was made (TradeTime, as frmStockRepSumAll reads it).
Imports System.Data

Namespace GXIFServer

    Partial Friend Class SqlProcedures

        Private Sub RegisterStock()
            Proc("TR_RoomBreakFastNew", "ChainNo,BListNo,MealDate,Price,Address,TelNo,MealTime,UserName,TypeID", Sub(c) NewVoucher(c, "TR_Room_BreakFast_List", ""))
            Proc("TR_RoomCarParkingNew", "ChainNo,BListNo,MealDate,Price,Address,TelNo,MealTime,UserName,CarNo,TypeID", Sub(c) NewVoucher(c, "TR_Room_Parking_List", "CarNo"))
            Proc("TR_StockOrderInToOut", "BillNo,TradeMan,DepartName,ReciveMan", AddressOf StockOrderInToOut)
            Proc("TR_StockMoveToBillCheck", "BillNo", AddressOf StockMoveToBillCheck)
            Proc("TR_StockMoveUnCheck", "BillNo", AddressOf StockMoveUnCheck)
            TableFunction("TR_GetStockItemNowCount", "ChainNo,StockName", AddressOf GetStockItemNowCount)
            TableFunction("TR_GetReportStockInOut", "Start,End,StockName,ItemType,ChainNo", AddressOf GetReportStockInOut)
        End Sub

        Private Shared Sub NewVoucher(ByVal c As ProcCall, ByVal p_table As String, ByVal p_extra As String)
            Dim t As DataTable = c.Rows("SELECT b.Order_No,b.Room_No,b.Man_Name FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Chain_No=@ChainNo AND b.ListNo=@BListNo")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("The room line " & c.Str("BListNo") & " is not of the chain.")
            c.SetArg("OrderNo", t.Rows(0)("Order_No"))
            c.SetArg("RoomNo", t.Rows(0)("Room_No"))
            c.SetArg("ManName", t.Rows(0)("Man_Name"))
            c.SetArg("MealPrice", c.Num("Price"))
            c.SetArg("MealDate", DateOf(c.Arg("MealDate")).ToString("yyyy-MM-dd"))
            Dim strCols As String = If(p_extra = "", "", "," & p_extra)
            Dim strVals As String = If(p_extra = "", "", ",@" & p_extra)
            c.Run("INSERT INTO " & p_table & "(Order_No,Room_No,RoomManName,UsedMan,Meal_Date,PrintTimes,UsedFlag,TradeTime,UserName,BListNo,Meal_Price,Chain_No" & strCols & ")" &
                  " VALUES(@OrderNo,@RoomNo,@ManName,'',@MealDate,0,0," & c_strNow & ",@UserName,@BListNo,@MealPrice,@ChainNo" & strVals & ")")
            c.SetArg("NewListNo", c.Scalar("SELECT last_insert_rowid()"))
            c.Returns("SELECT @NewListNo AS CListNo")
        End Sub

        ' the next bill number of the type (0 in, 1 out) of @ChainNo, as @NewBillNo
        Private Shared Function NewStockBill(ByVal c As ProcCall, ByVal p_type As Integer) As String
            c.SetArg("BillType", p_type)
            Dim strNo As String = Convert.ToString(c.Scalar("SELECT TR_GetNewSTOrderNo(@ChainNo," & c_strNow & ",@BillType)"))
            c.SetArg("NewBillNo", strNo)
            Return strNo
        End Function

        Private Shared Sub StockOrderInToOut(ByVal c As ProcCall)
            Dim t As DataTable = c.Rows("SELECT Chain_No,StockName FROM TR_Stock_Bill WHERE Bill_No=@BillNo AND TradeType=0")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("The goods-in bill " & c.Str("BillNo") & " is not found.")
            If Convert.ToInt32(c.Scalar("SELECT COUNT(*) FROM TR_Stock_Bill WHERE OrderNo=@BillNo AND TradeType=1")) > 0 Then
                Throw New InvalidOperationException("The goods-in bill " & c.Str("BillNo") & " has its goods-out bill already.")
            End If
            c.SetArg("ChainNo", t.Rows(0)("Chain_No"))
            c.SetArg("StockName", t.Rows(0)("StockName"))
            NewStockBill(c, 1)
            ' the header before its lines, which name it (the schema's cascade)
            c.Run("INSERT INTO TR_Stock_Bill(Bill_No,OrderNo,Chain_No,TradeTime,TradeMan,TradeType,BillDate,StockName,Remarks,ItemCount,ItemValue,CheckFlag,CheckMan,CheckTime,InCompNo,InCompName,InBuyer,OutDepartName,OutReciveMan,OutTypeID)" &
                  " SELECT @NewBillNo,@BillNo,@ChainNo," & c_strNow & ",@TradeMan,1," & c_strNow & ",@StockName,'',ifnull(SUM(Item_CountIn),0),ifnull(SUM(Item_ValueIn),0),0,''," & c_strNow & ",'','','',@DepartName,@ReciveMan,3" &
                  " FROM TR_Stock_Bill_Item WHERE Bill_No=@BillNo")
            c.Run("INSERT INTO TR_Stock_Bill_Item(Bill_No,Item_No,Item_Name,Item_Type,Item_Unite,Item_Spell,Item_CountIn,Item_Price,Item_ValueIn,Item_CountOut,Item_ValueOut,Item_Spec,TradeTime,Remarks)" &
                  " SELECT @NewBillNo,Item_No,Item_Name,Item_Type,Item_Unite,Item_Spell,0,Item_Price,0,Item_CountIn,Item_ValueIn,Item_Spec," & c_strNow & ",Remarks FROM TR_Stock_Bill_Item WHERE Bill_No=@BillNo ORDER BY ListNo")
        End Sub

        Private Shared Sub StockMoveToBillCheck(ByVal c As ProcCall)
            Dim t As DataTable = c.Rows("SELECT * FROM TR_MoveTo_Bill WHERE Bill_No=@BillNo")
            If t.Rows.Count = 0 Then Throw New InvalidOperationException("The transfer " & c.Str("BillNo") & " is not found.")
            Dim r As DataRow = t.Rows(0)
            For Each k As String In New String() {"Chain_No", "OutStock_Name", "InStock_Name", "OutDepart_Name", "OutReci_Man", "InComp_No", "InComp_Name", "Check_Man", "Trade_Date"}
                c.SetArg(k, r(k))
            Next
            c.SetArg("ChainNo", r("Chain_No"))
            Const strLines As String = "INSERT INTO TR_Stock_Bill_Item(Bill_No,Item_No,Item_Name,Item_Type,Item_Unite,Item_Spell,Item_CountIn,Item_Price,Item_ValueIn,Item_CountOut,Item_ValueOut,Item_Spec,TradeTime,Remarks) SELECT @NewBillNo,Item_No,Item_Name,Item_Type,Item_Unite,Item_Spell,{0},Item_Price,{1},{2},{3},Item_Speci," & c_strNow & ",Remarks FROM TR_MoveTo_Bill_Item WHERE Bill_No=@BillNo ORDER BY List_No"
            Const strBill As String = "INSERT INTO TR_Stock_Bill(Bill_No,OrderNo,Chain_No,TradeTime,TradeMan,TradeType,BillDate,StockName,Remarks,ItemCount,ItemValue,CheckFlag,CheckMan,CheckTime,InCompNo,InCompName,InBuyer,OutDepartName,OutReciveMan,OutTypeID) SELECT @NewBillNo,@BillNo,@Chain_No," & c_strNow & ",@Check_Man,{0},@Trade_Date,{1},'',ifnull(SUM(Item_Count),0),ifnull(SUM(Item_Value),0),1,@Check_Man," & c_strNow & ",{2},0 FROM TR_MoveTo_Bill_Item WHERE Bill_No=@BillNo"
            ' each header before its lines, which name it (the schema's cascade)
            c.SetArg("OutNo", NewStockBill(c, 1))
            c.Run(String.Format(strBill, "1", "@OutStock_Name", "'','','',@OutDepart_Name,@OutReci_Man"))
            c.Run(String.Format(strLines, "0", "0", "Item_Count", "Item_Value"))
            c.SetArg("InNo", NewStockBill(c, 0))
            c.Run(String.Format(strBill, "0", "@InStock_Name", "@InComp_No,@InComp_Name,@OutReci_Man,'',''"))
            c.Run(String.Format(strLines, "Item_Count", "Item_Value", "0", "0"))
            c.Run("UPDATE TR_MoveTo_Bill SET OutBill_No=@OutNo,InBill_No=@InNo,Check_Flag=1 WHERE Bill_No=@BillNo")
        End Sub

        Private Shared Sub StockMoveUnCheck(ByVal c As ProcCall)
            For Each strCol As String In New String() {"OutBill_No", "InBill_No"}
                c.Run("DELETE FROM TR_Stock_Bill_Item WHERE Bill_No=(SELECT " & strCol & " FROM TR_MoveTo_Bill WHERE Bill_No=@BillNo) AND Bill_No<>''")
                c.Run("DELETE FROM TR_Stock_Bill WHERE Bill_No=(SELECT " & strCol & " FROM TR_MoveTo_Bill WHERE Bill_No=@BillNo) AND Bill_No<>''")
            Next
            c.Run("UPDATE TR_MoveTo_Bill SET OutBill_No='',InBill_No='',Check_Flag=0,Check_Man='' WHERE Bill_No=@BillNo")
        End Sub

        Private Shared Sub GetStockItemNowCount(ByVal c As ProcCall)
            c.Returns("SELECT a.Item_No,MAX(a.Item_Name) AS Item_Name,SUM(ifnull(a.Item_CountIn,0)-ifnull(a.Item_CountOut,0)) AS SumCountIn," &
                      "SUM(ifnull(a.Item_Price,0)*(ifnull(a.Item_CountIn,0)-ifnull(a.Item_CountOut,0))) AS SumValueIn" &
                      " FROM TR_Stock_Bill_Item a,TR_Stock_Bill b WHERE a.Bill_No=b.Bill_No AND b.CheckFlag>0 AND b.Chain_No=@ChainNo AND (@StockName='' OR b.StockName=@StockName) GROUP BY a.Item_No")
        End Sub

        Private Shared Sub GetReportStockInOut(ByVal c As ProcCall)
            c.SetArg("Start", DateOf(c.Arg("Start")).ToString("yyyy-MM-dd HH:mm:ss"))
            c.SetArg("End", DateOf(c.Arg("End")).ToString("yyyy-MM-dd HH:mm:ss"))
            Const strBefore As String = "b.TradeTime<@Start"
            Const strIn As String = "b.TradeTime>=@Start AND b.TradeTime<=@End"
            c.Returns("SELECT a.Item_No,MAX(a.Item_Name) AS Item_Name,MAX(ifnull(a.Item_Type,'')) AS Item_Type,MAX(ifnull(a.Item_Unite,'')) AS Item_Unite,MAX(ifnull(a.Item_Spell,'')) AS Item_Spell," &
                      "SUM(CASE WHEN " & strBefore & " THEN ifnull(a.Item_CountIn,0)-ifnull(a.Item_CountOut,0) ELSE 0 END) AS SumCountA," &
                      "SUM(CASE WHEN " & strBefore & " THEN ifnull(a.Item_ValueIn,0)-ifnull(a.Item_ValueOut,0) ELSE 0 END) AS SumValueA," &
                      "SUM(CASE WHEN " & strIn & " THEN ifnull(a.Item_CountIn,0) ELSE 0 END) AS SumCountB," &
                      "SUM(CASE WHEN " & strIn & " THEN ifnull(a.Item_ValueIn,0) ELSE 0 END) AS SumValueB," &
                      "SUM(CASE WHEN " & strIn & " THEN ifnull(a.Item_CountOut,0) ELSE 0 END) AS SumCountC," &
                      "SUM(CASE WHEN " & strIn & " THEN ifnull(a.Item_ValueOut,0) ELSE 0 END) AS SumValueC" &
                      " FROM TR_Stock_Bill_Item a,TR_Stock_Bill b WHERE a.Bill_No=b.Bill_No AND b.CheckFlag>0 AND b.Chain_No=@ChainNo AND b.TradeTime<=@End" &
                      " AND (@StockName='' OR b.StockName=@StockName) AND (@ItemType='' OR a.Item_Type=@ItemType) GROUP BY a.Item_No")
        End Sub

    End Class

End Namespace
