' Part D — back office: goods-out bills and their approval against the stock on hand, the
' carry-over of guests' stock consumption into a goods-out bill, rentals returned free or paid to
' the room bill, the electronic breakfast voucher, the supplier picker and a supply request line.
' Root forms open as frmMain's menu opens them; each dialog is opened with the fields its caller
' sets, driven through its buttons, and checked in the data it wrote.

Imports System.Linq

Public Class PartDTests

    Private Shared m_intSeq As Integer = 0

    Private Shared Function NewNo(ByVal strHead As String) As String
        m_intSeq += 1
        Return strHead & Now.ToString("HHmmss") & m_intSeq.ToString("00")
    End Function

    Private Shared Function Scalar(ByVal strSql As String) As Object
        Dim lds As DataSet = GetDateSet(strSql, False, False)
        Assert.NotNull(lds)
        If lds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return lds.Tables(0).Rows(0)(0)
    End Function

    Private Shared Function Shown(Of T As Form)(ByVal frm As T) As T
        frm.Show()
        ProgramSession.Pump()
        Return frm
    End Function

    Private Shared ReadOnly Property Chain As String
        Get
            Return main_ParamList.m_strCurrentChainNo
        End Get
    End Property

    ''' <summary>A warehouse with an approved goods-in bill of p_fltCount of item p_strItemNo at p_fltPrice.</summary>
    Private Shared Function StockIn(ByVal strItemNo As String, ByVal fltCount As Double, ByVal fltPrice As Double) As String
        ProgramSession.Start()
        Dim strStock As String = NewNo("仓")
        Assert.True(RunCommSql("INSERT INTO TR_Basic_Item(Chain_No,Item_Type,Item_Name) VALUES('" & Chain & "','仓库名称','" & strStock & "')", False))
        Assert.True(RunCommSql("INSERT INTO TR_Basic_Item(Chain_No,Item_Type,Item_Name) VALUES('" & Chain & "','仓库领用部门','客房部')", False))
        Dim strBill As String = GetNewStockBillNo(0)
        Assert.True(RunCommSql("INSERT INTO TR_Stock_Bill(Bill_No,Chain_No,TradeType,CheckFlag,TradeTime,BillDate,StockName) VALUES('" & strBill & "','" & Chain & "',0,1,GETDATE(),GETDATE(),'" & strStock & "')", False))
        Assert.True(RunCommSql("INSERT INTO TR_Stock_Bill_Item(Bill_No,Item_No,Item_Name,Item_Unite,Item_Price,Item_CountIn,Item_ValueIn,Item_CountOut,Item_ValueOut) VALUES('" & strBill & "','" & strItemNo & "','矿泉水','瓶'," & fltPrice & "," & fltCount & "," & fltPrice * fltCount & ",0,0)", False))
        Return strStock
    End Function

    Private Shared Function NewOutBill(ByVal strStock As String, ByVal strItemNo As String, ByVal fltCount As Double) As frmStockBillEditOut
        Dim frm As New frmStockBillEditOut
        frm.m_blnNewFlag = True
        frm.m_strBillNo = ""
        frm.m_blnReadOnly = False
        frm.m_intNewBillType = 0
        Shown(frm)
        frm.ComboBox2.Text = strStock
        frm.ComboBox1.Text = "客房部"
        frm.ComboBox3.Text = "张三"
        ' the line as frmStockItemSelList hands it back: code, name, unit, price, count, amount, type, spelling
        Dim itm As New ListViewItem(New String() {strItemNo, "矿泉水", "瓶", "2.00", fltCount.ToString, (2 * fltCount).ToString, "饮料", "KQS"})
        itm.SubItems(3).Tag = "2"
        itm.SubItems(1).Tag = ""
        itm.Tag = "0"
        frm.ListView1.Items.Add(itm)
        frm.Button5.PerformClick()
        ProgramSession.Pump()
        Return frm
    End Function

    <Fact>
    Public Sub GoodsOutBillIsSavedAndApprovedFromTheStockBillList()
        Dim frmList As Form = ProgramSession.OpenFromMenu(GetType(frmStockBill))
        Assert.NotNull(frmList)
        Dim strItem As String = NewNo("I")
        Dim strStock As String = StockIn(strItem, 10, 2)
        Dim frm As frmStockBillEditOut = NewOutBill(strStock, strItem, 4)
        Assert.True(frm.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        Assert.StartsWith("CK", frm.m_strBillNo)
        Assert.Equal(1L, CLng(Scalar("SELECT TradeType FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        Assert.Equal("客房部", CStr(Scalar("SELECT OutDepartName FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        Assert.Equal(4.0, CDbl(Scalar("SELECT Item_CountOut FROM TR_Stock_Bill_Item WHERE Bill_No='" & frm.m_strBillNo & "'")))
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button7.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.Equal(1L, CLng(Scalar("SELECT CheckFlag FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        Dim fltLeft As Double
        GetItemAvgPrice(True, strItem, strStock, fltLeft)
        Assert.Equal(6.0, fltLeft)
        frm.Close()
    End Sub

    <Fact>
    Public Sub GoodsOutBillBeyondTheStockIsNotApproved()
        Dim strItem As String = NewNo("I")
        Dim strStock As String = StockIn(strItem, 3, 2)
        Dim frm As frmStockBillEditOut = NewOutBill(strStock, strItem, 5)
        Assert.True(frm.m_blnUpdateFlag)
        ProgramSession.Messages.Clear()
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button7.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("库存不足"))
        Assert.Equal(0L, CLng(Scalar("SELECT CheckFlag FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub ConsumablesAreCarriedOverIntoAGoodsOutBill()
        ' shown on its own: as an MDI child of the hidden main window it is never loaded under Mono
        ProgramSession.Start()
        Dim frmCons As frmStockConsumable = Shown(New frmStockConsumable)
        Dim strItem As String = NewNo("I")
        Dim strStock As String = StockIn(strItem, 10, 2)
        Dim strOrder As String = NewNo("D")
        ' the form's cut-off is at most the server time ten minutes before it opened
        Dim strTime As String = Now.AddHours(-1).ToString("yyyy-MM-dd HH:mm:ss")
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,Chain_No,TempFlag) VALUES('" & strOrder & "',1,'" & Chain & "',0)", False))
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Stock_Flag,SBillNo) VALUES('" &
            strOrder & "',1,'8101','" & strTime & "','admin','" & strItem & "','矿泉水','饮料','瓶',5,2,10,1,'')", False))
        frmCons.DateTime1.Value = Now
        frmCons.Button1.PerformClick()
        ProgramSession.Pump()
        Dim frm As New frmStockBillEditOut
        frm.m_blnNewFlag = True
        frm.m_strBillNo = ""
        frm.m_intNewBillType = 1
        frm.m_lvListView = frmCons.ListView2
        frm.m_datRoomBarTime = frmCons.DateTime1.Value
        Shown(frm)
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strItem)
        frm.ComboBox2.Text = strStock
        frm.ComboBox1.Text = "客房部"
        frm.Button5.PerformClick()
        ProgramSession.Pump()
        Assert.True(frm.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        Assert.Equal(1L, CLng(Scalar("SELECT OutTypeID FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        Assert.Equal(frm.m_strBillNo, CStr(Scalar("SELECT SBillNo FROM TR_Consume_List WHERE Order_No='" & strOrder & "'")))
        frm.Close()
        frmCons.Close()
    End Sub

    Private Shared Function NewLoan(ByVal intOrderState As Integer, ByRef strOrder As String) As String
        ProgramSession.OpenFromMenu(GetType(frmLendOutList))
        strOrder = NewNo("L")
        Dim strItem As String = NewNo("伞")
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,Chain_No,TempFlag) VALUES('" & strOrder & "'," & intOrderState & ",'" & Chain & "',0)", False))
        Assert.True(RunCommSql("INSERT INTO TR_LendOut_Item(Chain_No,ItemName,ItemCount,LendCount,ItemPrice,ItemValue,FreeFlag) VALUES('" & Chain & "','" & strItem & "',5,2,80,10,0)", False))
        Assert.True(RunCommSql("INSERT INTO TR_LendOut_List(Chain_No,Order_No,Room_No,Custom_Name,BListNo,LendOutTime,LendOutMan,LendOutCount,LendOutState,ItemName,ItemPrice,ItemValue,FreeFlag,CBListNo) VALUES('" &
            Chain & "','" & strOrder & "','8101','王五',7,GETDATE(),'admin',2,0,'" & strItem & "',80,10,0,0)", False))
        Return CStr(Scalar("SELECT MAX(ListNo) FROM TR_LendOut_List WHERE Order_No='" & strOrder & "'"))
    End Function

    <Fact>
    Public Sub PaidRentalReturnChargesTheRoomAndFreesTheStock()
        Dim strOrder As String = ""
        Dim strListNo As String = NewLoan(1, strOrder)
        Dim strItem As String = CStr(Scalar("SELECT ItemName FROM TR_LendOut_List WHERE ListNo=" & strListNo))
        Dim frm As New frmLendOutReturn
        frm.m_blnIsFreeFlag = False
        frm.m_fltItemValue = 10
        frm.m_intItemCount = 2
        frm.m_strBListNo = "7"
        frm.m_strRoomNo = "8101"
        frm.m_strOrderNo = strOrder
        frm.m_strCustomName = "王五"
        frm.m_strItemName = strItem
        frm.m_strListNo = strListNo
        Shown(frm)
        Assert.Equal("20", frm.TextBox1.Text)
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.True(frm.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        Assert.Equal(1L, CLng(Scalar("SELECT LendOutState FROM TR_LendOut_List WHERE ListNo=" & strListNo)))
        Assert.Equal(20.0, CDbl(Scalar("SELECT SUM(Item_Value) FROM TR_Consume_List WHERE Order_No='" & strOrder & "' AND BListNo=7")))
        Assert.Equal(CLng(Scalar("SELECT ListNo FROM TR_Consume_List WHERE Order_No='" & strOrder & "'")), CLng(Scalar("SELECT CBListNo FROM TR_LendOut_List WHERE ListNo=" & strListNo)))
        Assert.Equal(0.0, CDbl(Scalar("SELECT LendCount FROM TR_LendOut_Item WHERE ItemName='" & strItem & "'")))
    End Sub

    <Fact>
    Public Sub DamageOnACheckedOutOrderIsNotCharged()
        Dim strOrder As String = ""
        Dim strListNo As String = NewLoan(2, strOrder)
        Dim frm As New frmLendOutReturnPay
        frm.m_fltItemPrice = 80
        frm.m_intItemCount = 2
        frm.m_strBListNo = "7"
        frm.m_strRoomNo = "8101"
        frm.m_strOrderNo = strOrder
        frm.m_strItemName = CStr(Scalar("SELECT ItemName FROM TR_LendOut_List WHERE ListNo=" & strListNo))
        frm.m_strListNo = strListNo
        Shown(frm)
        Assert.Equal("160", frm.TextBox1.Text)
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.False(frm.m_blnUpdateFlag)
        Assert.Equal(0L, CLng(Scalar("SELECT LendOutState FROM TR_LendOut_List WHERE ListNo=" & strListNo)))
        Assert.Null(Scalar("SELECT ListNo FROM TR_Consume_List WHERE Order_No='" & strOrder & "'"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub BreakfastVoucherIsUsedOnceAndOnlyOnItsDay()
        ProgramSession.OpenFromMenu(GetType(frmBreakFastList))
        Dim strToday As String = GetServerDate().ToString("yyyy-MM-dd")
        Dim strTomorrow As String = GetServerDate().AddDays(1).ToString("yyyy-MM-dd")
        Assert.True(RunCommSql("INSERT INTO TR_Room_BreakFast_List(Chain_No,Order_No,Room_No,RoomManName,Meal_Date,PrintTimes,UsedFlag,TradeTime,UserName,BListNo) VALUES('" & Chain & "','X','8101','赵六','" & strToday & "',1,0,GETDATE(),'admin',77)", False))
        Dim lngToday As Long = CLng(Scalar("SELECT MAX(ListNo) FROM TR_Room_BreakFast_List"))
        Assert.True(RunCommSql("INSERT INTO TR_Room_BreakFast_List(Chain_No,Order_No,Room_No,RoomManName,Meal_Date,PrintTimes,UsedFlag,TradeTime,UserName,BListNo) VALUES('" & Chain & "','X','8101','赵六','" & strTomorrow & "',1,0,GETDATE(),'admin',77)", False))
        Dim lngTomorrow As Long = CLng(Scalar("SELECT MAX(ListNo) FROM TR_Room_BreakFast_List"))
        Dim frm As frmBreakFastLock = Shown(New frmBreakFastLock)
        frm.TextBox1.Text = "BRF:" & lngToday.ToString("00000000") & "42" & "77"
        frm.Button1.PerformClick()
        Assert.Contains("成功", frm.LabelX2.Text)
        Assert.Equal(1L, CLng(Scalar("SELECT UsedFlag FROM TR_Room_BreakFast_List WHERE ListNo=" & lngToday)))
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = lngToday.ToString)
        Assert.Contains("已使用", frm.UseBreakFastCode("BRF:" & lngToday.ToString("00000000") & "07" & "77"))
        Assert.Contains("不是今天", frm.UseBreakFastCode("BRF:" & lngTomorrow.ToString("00000000") & "07" & "77"))
        Assert.Contains("没有", frm.UseBreakFastCode("BRF:" & lngToday.ToString("00000000") & "07" & "78"))
        Assert.Equal(0L, CLng(Scalar("SELECT UsedFlag FROM TR_Room_BreakFast_List WHERE ListNo=" & lngTomorrow)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub SupplierPickerFindsByNameAndClears()
        ProgramSession.OpenFromMenu(GetType(frmStockCompany))
        Dim strNo As String = NewNo("S")
        Assert.True(RunCommSql("INSERT INTO TR_Stock_Company(Chain_No,Comp_No,Comp_Name,Comp_Spell) VALUES('" & Chain & "','" & strNo & "','绿源" & strNo & "','LY')", False))
        Dim frm As frmStockCompanySel = Shown(New frmStockCompanySel With {.m_blnCanSelClear = False})
        frm.TextBox1.Text = "绿源" & strNo
        ProgramSession.Pump()
        Assert.Equal(1, frm.ListView1.Items.Count)
        Assert.False(frm.Button3.Enabled)
        frm.Button1.PerformClick()
        Assert.True(frm.m_blnUpdateFlag)
        Assert.Equal(strNo, frm.m_strSelCompNo)
        Dim frmClear As frmStockCompanySel = Shown(New frmStockCompanySel With {.m_blnCanSelClear = True, .m_strSelCompNo = strNo})
        frmClear.Button3.PerformClick()
        Assert.True(frmClear.m_blnUpdateFlag)
        Assert.Equal("", frmClear.m_strSelCompNo)
    End Sub

    <Fact>
    Public Sub SupplyRequestLineEditsWhatItsStateAllows()
        ProgramSession.Start()
        Dim frm As frmGMSBillItemEdit = Shown(New frmGMSBillItemEdit With {.m_strItemNo = "G1", .m_strItemName = "毛巾", .m_fltItemCount = 5, .m_fltItemSendCount = 0, .m_fltItemPrice = 3, .m_intDoType = 1})
        Assert.False(frm.TextBox2.Enabled)
        frm.TextBox1.Text = "0"
        frm.Button1.PerformClick()
        Assert.False(frm.m_blnUpdateFlag)
        frm.TextBox1.Text = "8"
        frm.Button1.PerformClick()
        Assert.True(frm.m_blnUpdateFlag)
        Assert.Equal(8.0, frm.m_fltItemCount)
        Dim frmView As frmGMSBillItemEdit = Shown(New frmGMSBillItemEdit With {.m_intDoType = 3})
        Assert.False(frmView.Button1.Enabled)
        frmView.Close()
    End Sub
End Class
