' Back office: goods-out bills and their approval against the stock on hand, the
' carry-over of guests' stock consumption into a goods-out bill, rentals returned free or paid to
' the room bill, the electronic breakfast voucher, the supplier picker and a supply request line.
' Root forms open as frmMain's menu opens them; each dialog is opened with the fields its caller
' sets, driven through its buttons, and checked in the data it wrote.

Imports System.Linq
Imports System.Collections.Generic

''' <summary>
''' Tests are xUnit facts that drive the program's own forms against one shared database. Nothing a
''' test inserts is removed afterwards, so every warehouse, item, order, room and card a test
''' creates is named through NewNo. That keeps one test's rows out of another test's counts, totals
''' and Single() lookups. Values that several tests share on purpose, such as the department 客房部 or
''' the room numbers 8101 and 8201, are only ever read back through keys that are unique to the
''' test.
''' </summary>
Public Class BackOfficeTests

    ''' <summary>Each test begins behind the program's start and login, whichever test ran first.</summary>
    Public Sub New()
        ' xUnit builds a new instance of the class for every fact, so this call comes before each
        ' test. The shared helpers below call Start again themselves, so they still work when a
        ' test reaches them before anything else has touched the session.
        ProgramSession.Start()
    End Sub

    ''' <summary>
    ''' The field is Shared, so the count keeps rising across all tests in the process. Within one
    ''' run the counter alone keeps NewNo's results apart, even when two numbers are made in the
    ''' same second.
    ''' </summary>
    Private Shared m_intSeq As Integer = 0

    ''' <summary>
    ''' Builds a key from the prefix, the local time as HHmmss and the class-wide counter. For
    ''' example, NewNo("I") at 14:03:07 with the counter at 4 gives "I14030705". Once the counter
    ''' passes 99, the "00" format simply prints three digits, so the values stay distinct.
    ''' </summary>
    Private Shared Function NewNo(ByVal strHead As String) As String
        m_intSeq += 1
        Return strHead & Now.ToString("HHmmss") & m_intSeq.ToString("00")
    End Function

    ''' <summary>
    ''' Returns column 0 of row 0, or Nothing when the query matched no rows. That Nothing is what
    ''' the Assert.Null checks rely on. Aggregates such as COUNT, SUM and MAX always return a row,
    ''' so they never give Nothing here. A null dataset means the query itself failed, and the
    ''' NotNull assert stops the test at that point rather than later with a null reference.
    ''' </summary>
    Private Shared Function Scalar(ByVal strSql As String) As Object
        Dim lds As DataSet = GetDateSet(strSql, False, False)
        Assert.NotNull(lds)
        If lds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return lds.Tables(0).Rows(0)(0)
    End Function

    ''' <summary>
    ''' Shows the form modeless and pumps before returning, so the form's load work has run before
    ''' the test types into it. Being generic, it hands back the same instance with its own type,
    ''' which lets callers write Shown(New frmX With {...}) and keep the typed reference.
    ''' </summary>
    Private Shared Function Shown(Of T As Form)(ByVal frm As T) As T
        frm.Show()
        ProgramSession.Pump()
        Return frm
    End Function

    ''' <summary>
    ''' Read on every use rather than cached, so it always reflects the chain that
    ''' ProgramSession.Start logged in to.
    ''' </summary>
    Private Shared ReadOnly Property Chain As String
        Get
            Return main_ParamList.m_strCurrentChainNo
        End Get
    End Property

    ''' <summary>A warehouse with an approved goods-in bill of p_fltCount of item p_strItemNo at p_fltPrice.</summary>
    Private Shared Function StockIn(ByVal strItemNo As String, ByVal fltCount As Double, ByVal fltPrice As Double) As String
        ' The helper is Shared and may be the first thing a test calls, so it starts the session
        ' itself before touching the database through Chain.
        ProgramSession.Start()
        ' A fresh warehouse name per call means the on-hand figures GetItemAvgPrice reports for
        ' this item and warehouse come only from this test's bills.
        Dim strStock As String = NewNo("仓")
        Assert.True(RunCommSql("INSERT INTO TR_Basic_Item(Chain_No,Item_Type,Item_Name) VALUES('" & Chain & "','仓库名称','" & strStock & "')", False))
        ' NewOutBill and the goods-in tests pick this department from a combo box, so it has to be
        ' in the chain's basic list before any goods-out bill is saved.
        Assert.True(RunCommSql("INSERT INTO TR_Basic_Item(Chain_No,Item_Type,Item_Name) VALUES('" & Chain & "','仓库领用部门','客房部')", False))
        ' The number comes from the program's own bill-number generator, so it has the form and
        ' sequence the program itself would give. Here the argument is 0; NewTransfer passes 5 for
        ' its bill.
        Dim strBill As String = GetNewStockBillNo(0)
        ' Written with CheckFlag 1, so the bill already counts as stock on hand and no approval
        ' step is needed. TradeType 0 marks the goods-in side; the goods-out test asserts
        ' TradeType 1 for the bill it saves.
        Assert.True(RunCommSql("INSERT INTO TR_Stock_Bill(Bill_No,Chain_No,TradeType,CheckFlag,TradeTime,BillDate,StockName) VALUES('" & strBill & "','" & Chain & "',0,1,GETDATE(),GETDATE(),'" & strStock & "')", False))
        ' The line's value is price times count. For example, StockIn(item, 10, 2) stores 10 in at
        ' 2, value 20. The in/out report test reads exactly these figures back as "10.00" and
        ' "20.00".
        Assert.True(RunCommSql("INSERT INTO TR_Stock_Bill_Item(Bill_No,Item_No,Item_Name,Item_Unite,Item_Price,Item_CountIn,Item_ValueIn,Item_CountOut,Item_ValueOut) VALUES('" & strBill & "','" & strItemNo & "','矿泉水','瓶'," & fltPrice & "," & fltCount & "," & fltPrice * fltCount & ",0,0)", False))
        Return strStock
    End Function

    ''' <summary>
    ''' Builds a new goods-out bill with one line of the given item and count, then presses save.
    ''' The form is returned still open, so callers can read m_strBillNo and m_blnUpdateFlag or go
    ''' on to approve with Button7. The line's price is always 2, matching the price StockIn is
    ''' given in every test here.
    ''' </summary>
    Private Shared Function NewOutBill(ByVal strStock As String, ByVal strItemNo As String, ByVal fltCount As Double) As frmStockBillEditOut
        Dim frm As New frmStockBillEditOut
        ' These fields are set before Shown, so they are already in place when the form loads as a
        ' new, editable bill with no number yet.
        frm.m_blnNewFlag = True
        frm.m_strBillNo = ""
        frm.m_blnReadOnly = False
        ' Type 0 is the plain bill whose lines are added by hand. The consumables test uses 1
        ' together with m_lvListView and m_datRoomBarTime to have the lines carried in.
        frm.m_intNewBillType = 0
        Shown(frm)
        ' The combo boxes are filled only after Shown, once the form has loaded. The warehouse is
        ' the one StockIn made, the department is the one StockIn entered, and 张三 is the receiver
        ' that the bill-print test later finds as strReciveMan.
        frm.ComboBox2.Text = strStock
        frm.ComboBox1.Text = "客房部"
        frm.ComboBox3.Text = "张三"
        ' the line as frmStockItemSelList hands it back: code, name, unit, price, count, amount, type, spelling
        Dim itm As New ListViewItem(New String() {strItemNo, "矿泉水", "瓶", "2.00", fltCount.ToString, (2 * fltCount).ToString, "饮料", "KQS"})
        ' The tags on the price cell, the name cell and the item itself are set to the values the
        ' line carries when it comes back from the item picker. The save reads the line with these
        ' tags in place.
        itm.SubItems(3).Tag = "2"
        itm.SubItems(1).Tag = ""
        itm.Tag = "0"
        frm.ListView1.Items.Add(itm)
        ' Button5 saves the bill. The tests then expect m_blnUpdateFlag to be set and m_strBillNo
        ' to hold a number starting with "CK".
        frm.Button5.PerformClick()
        ProgramSession.Pump()
        Return frm
    End Function

    <Fact>
    Public Sub GoodsOutBillIsSavedAndApprovedFromTheStockBillList()
        ' Opens the stock bill list the way the menu does and only checks that it opened. The
        ' steps that follow work through NewOutBill and do not depend on the list.
        Dim frmList As Form = ProgramSession.OpenFromMenu(GetType(frmStockBill))
        Assert.NotNull(frmList)
        Dim strItem As String = NewNo("I")
        ' Ten units at 2 go in and four go out, so 6 should be left once the goods-out bill is
        ' approved.
        Dim strStock As String = StockIn(strItem, 10, 2)
        Dim frm As frmStockBillEditOut = NewOutBill(strStock, strItem, 4)
        ' The program's messages are joined into the failure text, so a refused save shows what
        ' the program said.
        Assert.True(frm.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        Assert.StartsWith("CK", frm.m_strBillNo)
        Assert.Equal(1L, CLng(Scalar("SELECT TradeType FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        Assert.Equal("客房部", CStr(Scalar("SELECT OutDepartName FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        Assert.Equal(4.0, CDbl(Scalar("SELECT Item_CountOut FROM TR_Stock_Bill_Item WHERE Bill_No='" & frm.m_strBillNo & "'")))
        ' Yes answers the program's confirmation before approving. Setting it back to OK
        ' afterwards keeps later tests from having their own questions answered Yes by accident.
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button7.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.Equal(1L, CLng(Scalar("SELECT CheckFlag FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        Dim fltLeft As Double
        ' GetItemAvgPrice hands the quantity left back through its third, ByRef argument. After
        ' approval that is 10 − 4 = 6. Its return value is the average price, which the transfer
        ' test checks.
        GetItemAvgPrice(True, strItem, strStock, fltLeft)
        Assert.Equal(6.0, fltLeft)
        frm.Close()
    End Sub

    <Fact>
    Public Sub GoodsOutBillBeyondTheStockIsNotApproved()
        Dim strItem As String = NewNo("I")
        ' Only 3 are in stock and the bill asks for 5. The save itself succeeds; the test expects
        ' the approval to be the step that refuses.
        Dim strStock As String = StockIn(strItem, 3, 2)
        Dim frm As frmStockBillEditOut = NewOutBill(strStock, strItem, 5)
        Assert.True(frm.m_blnUpdateFlag)
        ' The message list is cleared just before approving, so the 库存不足 check can only match a
        ' message raised by this approval.
        ProgramSession.Messages.Clear()
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button7.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("库存不足"))
        ' The refused approval must leave CheckFlag at 0, so the bill stays unapproved and can
        ' still be edited or deleted.
        Assert.Equal(0L, CLng(Scalar("SELECT CheckFlag FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub DeletedStockBillTakesItsLinesAndTheNextBillStartsWithOnlyItsOwn()
        Dim strItem As String = NewNo("I")
        Dim strStock As String = StockIn(strItem, 10, 2)
        Dim frm As frmStockBillEditOut = NewOutBill(strStock, strItem, 4)
        ' The number is kept before the form closes, because the list and the later checks look
        ' the bill up by it.
        Dim strBill As String = frm.m_strBillNo
        frm.Close()
        ' 库存单据管理: the bill, not yet approved, deleted from the list
        Dim frmList As frmStockBill = CType(ProgramSession.OpenFromMenu(GetType(frmStockBill)), frmStockBill)
        ' Button1 loads the list. Without it, First below would find no row for the bill.
        frmList.Button1.PerformClick()
        ' The list text is trimmed before comparing, because the cell may carry padding around the
        ' number. First throws if the bill is missing, which fails the test at this point.
        Dim itm As ListViewItem = frmList.ListView1.Items.Cast(Of ListViewItem).First(Function(x) x.Text.Trim() = strBill)
        ' Any earlier selection is cleared first, so Button8 can only delete this one bill.
        frmList.ListView1.SelectedItems.Clear()
        itm.Selected = True
        ProgramSession.MessageAnswer = DialogResult.Yes
        ' The Finally resets the answer to OK even if the delete throws, so a failure here cannot
        ' leave Yes answering later tests' questions.
        Try
            frmList.Button8.PerformClick()
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        frmList.Close()
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TR_Stock_Bill WHERE Bill_No='" & strBill & "'")))
        ' the next goods-out bill takes the number again, with its own line only
        Dim frm2 As frmStockBillEditOut = NewOutBill(strStock, strItem, 3)
        frm2.Close()
        ' The next goods-out bill gets the same number back. That reuse is why the line checks
        ' below matter: any line the delete left behind would now count under the new bill.
        Assert.Equal(strBill, frm2.m_strBillNo)
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Stock_Bill_Item WHERE Bill_No='" & strBill & "'")))
        ' A sum of 3 shows only the new bill's line is there. A leftover line from the deleted
        ' bill would have made it 4 + 3 = 7, and the row count 2.
        Assert.Equal(3.0, CDbl(Scalar("SELECT SUM(Item_CountOut) FROM TR_Stock_Bill_Item WHERE Bill_No='" & strBill & "'")))
    End Sub

    <Fact>
    Public Sub ConsumablesAreCarriedOverIntoAGoodsOutBill()
        ' shown on its own: as an MDI child of the hidden main window it is never loaded under Mono
        ProgramSession.Start()
        Dim frmCons As frmStockConsumable = Shown(New frmStockConsumable)
        Dim strItem As String = NewNo("I")
        Dim strStock As String = StockIn(strItem, 10, 2)
        ' A new order number keeps this consumption line the only one the later SBillNo check can
        ' find.
        Dim strOrder As String = NewNo("D")
        ' the form's cut-off is at most the server time ten minutes before it opened
        Dim strTime As String = Now.AddHours(-1).ToString("yyyy-MM-dd HH:mm:ss")
        ' Order_State 1 is the state every stay in this file is made with. NewLoan passes 2 for
        ' the checked-out case.
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,Chain_No,TempFlag) VALUES('" & strOrder & "',1,'" & Chain & "',0)", False))
        ' The line is price 5, count 2, value 10, with Stock_Flag 1. Its SBillNo is empty, meaning
        ' no goods-out bill has taken it yet; after the carry-over this is the field the test
        ' expects to be filled.
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Stock_Flag,SBillNo) VALUES('" &
            strOrder & "',1,'8101','" & strTime & "','admin','" & strItem & "','矿泉水','饮料','瓶',5,2,10,1,'')", False))
        ' The cut-off is set to now, so the line stamped an hour earlier falls inside it when
        ' Button1 loads ListView2.
        frmCons.DateTime1.Value = Now
        frmCons.Button1.PerformClick()
        ProgramSession.Pump()
        Dim frm As New frmStockBillEditOut
        frm.m_blnNewFlag = True
        frm.m_strBillNo = ""
        ' Type 1 makes the new bill take its lines from frmCons.ListView2, up to m_datRoomBarTime,
        ' instead of having them added by hand. Both fields are set before Shown so they are there
        ' when the form loads.
        frm.m_intNewBillType = 1
        frm.m_lvListView = frmCons.ListView2
        frm.m_datRoomBarTime = frmCons.DateTime1.Value
        Shown(frm)
        ' The item is found among the bill's lines without the test adding it, which shows the
        ' carry-over happened when the form opened.
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strItem)
        frm.ComboBox2.Text = strStock
        frm.ComboBox1.Text = "客房部"
        frm.Button5.PerformClick()
        ProgramSession.Pump()
        Assert.True(frm.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        ' The carried bill is saved with OutTypeID 1. A bill made by hand through NewOutBill
        ' leaves this field to the program.
        Assert.Equal(1L, CLng(Scalar("SELECT OutTypeID FROM TR_Stock_Bill WHERE Bill_No='" & frm.m_strBillNo & "'")))
        ' The consumption line now holds the new bill's number in SBillNo. The minibar test also
        ' checks that a line marked this way drops off its source list.
        Assert.Equal(frm.m_strBillNo, CStr(Scalar("SELECT SBillNo FROM TR_Consume_List WHERE Order_No='" & strOrder & "'")))
        frm.Close()
        frmCons.Close()
    End Sub

    Private Shared Function NewLoan(ByVal intOrderState As Integer, ByRef strOrder As String) As String
        ' The lending list is opened as the menu opens it before any rows are written.
        ProgramSession.OpenFromMenu(GetType(frmLendOutList))
        strOrder = NewNo("L")
        ' The item name is unique per call, because the return tests look the item up by name in
        ' TR_LendOut_Item.
        Dim strItem As String = NewNo("伞")
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,Chain_No,TempFlag) VALUES('" & strOrder & "'," & intOrderState & ",'" & Chain & "',0)", False))
        Assert.True(RunCommSql("INSERT INTO TR_LendOut_Item(Chain_No,ItemName,ItemCount,LendCount,ItemPrice,ItemValue,FreeFlag) VALUES('" & Chain & "','" & strItem & "',5,2,80,10,0)", False))
        Assert.True(RunCommSql("INSERT INTO TR_LendOut_List(Chain_No,Order_No,Room_No,Custom_Name,BListNo,LendOutTime,LendOutMan,LendOutCount,LendOutState,ItemName,ItemPrice,ItemValue,FreeFlag,CBListNo) VALUES('" &
            Chain & "','" & strOrder & "','8101','王五',7,GETDATE(),'admin',2,0,'" & strItem & "',80,10,0,0)", False))
        ' The order is new, so MAX picks the one loan just inserted.
        Return CStr(Scalar("SELECT MAX(ListNo) FROM TR_LendOut_List WHERE Order_No='" & strOrder & "'"))
    End Function

    <Fact>
    Public Sub PaidRentalReturnChargesTheRoomAndFreesTheStock()
        Dim strOrder As String = ""
        Dim strListNo As String = NewLoan(1, strOrder)
        Dim strItem As String = CStr(Scalar("SELECT ItemName FROM TR_LendOut_List WHERE ListNo=" & strListNo))
        Dim frm As New frmLendOutReturn
        frm.m_blnIsFreeFlag = False
        ' The fee is 10 for each of the 2 items. The form is expected to show their product, 20,
        ' in TextBox1 on load.
        frm.m_fltItemValue = 10
        frm.m_intItemCount = 2
        frm.m_strBListNo = "7"
        frm.m_strRoomNo = "8101"
        frm.m_strOrderNo = strOrder
        frm.m_strCustomName = "王五"
        frm.m_strItemName = strItem
        frm.m_strListNo = strListNo
        Shown(frm)
        ' 20 = m_fltItemValue 10 × m_intItemCount 2. The same 20 is what must reach the room bill
        ' below.
        Assert.Equal("20", frm.TextBox1.Text)
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.True(frm.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        Assert.Equal(1L, CLng(Scalar("SELECT LendOutState FROM TR_LendOut_List WHERE ListNo=" & strListNo)))
        Assert.Equal(20.0, CDbl(Scalar("SELECT SUM(Item_Value) FROM TR_Consume_List WHERE Order_No='" & strOrder & "' AND BListNo=7")))
        ' The loan's CBListNo must point at the consumption row that charged it, which links the
        ' return to the charge.
        Assert.Equal(CLng(Scalar("SELECT ListNo FROM TR_Consume_List WHERE Order_No='" & strOrder & "'")), CLng(Scalar("SELECT CBListNo FROM TR_LendOut_List WHERE ListNo=" & strListNo)))
        ' Returning the 2 items brings the item's lent count from 2 back to 0.
        Assert.Equal(0.0, CDbl(Scalar("SELECT LendCount FROM TR_LendOut_Item WHERE ItemName='" & strItem & "'")))
    End Sub

    <Fact>
    Public Sub DamageOnACheckedOutOrderIsNotCharged()
        Dim strOrder As String = ""
        ' Order state 2 is the checked-out case, so the test expects the damage charge to be
        ' refused.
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
        ' The damage figure is price 80 × count 2 = 160, shown on load before anything is pressed.
        Assert.Equal("160", frm.TextBox1.Text)
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        ' Even with the confirmation answered Yes, nothing is saved. The loan stays open
        ' (LendOutState 0) and Scalar returns Nothing because no consumption row exists for the
        ' order.
        Assert.False(frm.m_blnUpdateFlag)
        Assert.Equal(0L, CLng(Scalar("SELECT LendOutState FROM TR_LendOut_List WHERE ListNo=" & strListNo)))
        Assert.Null(Scalar("SELECT ListNo FROM TR_Consume_List WHERE Order_No='" & strOrder & "'"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub BreakfastVoucherIsUsedOnceAndOnlyOnItsDay()
        ProgramSession.OpenFromMenu(GetType(frmBreakFastList))
        ' Both dates come from the database server's clock rather than the test machine's. The
        ' voucher is judged against the server's day, so this keeps "today" and "tomorrow" in step
        ' with the program.
        Dim strToday As String = GetServerDate().ToString("yyyy-MM-dd")
        Dim strTomorrow As String = GetServerDate().AddDays(1).ToString("yyyy-MM-dd")
        ' Both vouchers use the placeholder order 'X' and BListNo 77. The trailing part of every
        ' code below is checked against that 77.
        Assert.True(RunCommSql("INSERT INTO TR_Room_BreakFast_List(Chain_No,Order_No,Room_No,RoomManName,Meal_Date,PrintTimes,UsedFlag,TradeTime,UserName,BListNo) VALUES('" & Chain & "','X','8101','赵六','" & strToday & "',1,0,GETDATE(),'admin',77)", False))
        ' MAX(ListNo), read straight after the insert, gives the row just written. This relies on
        ' nothing else inserting a voucher in between.
        Dim lngToday As Long = CLng(Scalar("SELECT MAX(ListNo) FROM TR_Room_BreakFast_List"))
        Assert.True(RunCommSql("INSERT INTO TR_Room_BreakFast_List(Chain_No,Order_No,Room_No,RoomManName,Meal_Date,PrintTimes,UsedFlag,TradeTime,UserName,BListNo) VALUES('" & Chain & "','X','8101','赵六','" & strTomorrow & "',1,0,GETDATE(),'admin',77)", False))
        Dim lngTomorrow As Long = CLng(Scalar("SELECT MAX(ListNo) FROM TR_Room_BreakFast_List"))
        Dim frm As frmBreakFastLock = Shown(New frmBreakFastLock)
        ' The code is "BRF:", then the ListNo padded to eight digits, two more digits, then the
        ' BListNo. For example, ListNo 1234 gives "BRF:000012344277".
        frm.TextBox1.Text = "BRF:" & lngToday.ToString("00000000") & "42" & "77"
        frm.Button1.PerformClick()
        Assert.Contains("成功", frm.LabelX2.Text)
        Assert.Equal(1L, CLng(Scalar("SELECT UsedFlag FROM TR_Room_BreakFast_List WHERE ListNo=" & lngToday)))
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = lngToday.ToString)
        ' The same voucher comes back as already used even though its two middle digits differ
        ' ("07" against "42"). So those digits do not decide which voucher is found.
        Assert.Contains("已使用", frm.UseBreakFastCode("BRF:" & lngToday.ToString("00000000") & "07" & "77"))
        Assert.Contains("不是今天", frm.UseBreakFastCode("BRF:" & lngTomorrow.ToString("00000000") & "07" & "77"))
        ' The right ListNo with BListNo 78 instead of 77 is not found, so the trailing number has
        ' to match the voucher's own BListNo.
        Assert.Contains("没有", frm.UseBreakFastCode("BRF:" & lngToday.ToString("00000000") & "07" & "78"))
        ' Tomorrow's voucher was refused, not consumed: its UsedFlag stays 0.
        Assert.Equal(0L, CLng(Scalar("SELECT UsedFlag FROM TR_Room_BreakFast_List WHERE ListNo=" & lngTomorrow)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub SupplierPickerFindsByNameAndClears()
        ProgramSession.OpenFromMenu(GetType(frmStockCompany))
        Dim strNo As String = NewNo("S")
        ' The supplier's name is unique per run, so the name filter below must return exactly one
        ' row.
        Assert.True(RunCommSql("INSERT INTO TR_Stock_Company(Chain_No,Comp_No,Comp_Name,Comp_Spell) VALUES('" & Chain & "','" & strNo & "','绿源" & strNo & "','LY')", False))
        ' With clearing not allowed, the picker is expected to disable Button3, which the assert
        ' two steps on checks.
        Dim frm As frmStockCompanySel = Shown(New frmStockCompanySel With {.m_blnCanSelClear = False})
        frm.TextBox1.Text = "绿源" & strNo
        ' Typing only sets the text; the pump lets the filter run before the row count is checked.
        ProgramSession.Pump()
        Assert.Equal(1, frm.ListView1.Items.Count)
        Assert.False(frm.Button3.Enabled)
        frm.Button1.PerformClick()
        Assert.True(frm.m_blnUpdateFlag)
        Assert.Equal(strNo, frm.m_strSelCompNo)
        ' With clearing allowed and a supplier already chosen, Button3 empties m_strSelCompNo and
        ' still reports an update. This is how a caller can remove the supplier it had.
        Dim frmClear As frmStockCompanySel = Shown(New frmStockCompanySel With {.m_blnCanSelClear = True, .m_strSelCompNo = strNo})
        frmClear.Button3.PerformClick()
        Assert.True(frmClear.m_blnUpdateFlag)
        Assert.Equal("", frmClear.m_strSelCompNo)
    End Sub

    <Fact>
    Public Sub SupplyRequestLineEditsWhatItsStateAllows()
        ProgramSession.Start()
        ' Type 1 with 5 asked and 0 sent. All fields are set before Shown, and the form is
        ' expected to open with TextBox2 locked.
        Dim frm As frmGMSBillItemEdit = Shown(New frmGMSBillItemEdit With {.m_strItemNo = "G1", .m_strItemName = "毛巾", .m_fltItemCount = 5, .m_fltItemSendCount = 0, .m_fltItemPrice = 3, .m_intDoType = 1})
        Assert.False(frm.TextBox2.Enabled)
        ' A count of 0 is refused: m_blnUpdateFlag stays False. The count of 8 that follows is
        ' accepted and handed back in m_fltItemCount.
        frm.TextBox1.Text = "0"
        frm.Button1.PerformClick()
        Assert.False(frm.m_blnUpdateFlag)
        frm.TextBox1.Text = "8"
        frm.Button1.PerformClick()
        Assert.True(frm.m_blnUpdateFlag)
        Assert.Equal(8.0, frm.m_fltItemCount)
        ' Type 3 opens the line for viewing only: Button1 is disabled, so nothing can be saved
        ' from it.
        Dim frmView As frmGMSBillItemEdit = Shown(New frmGMSBillItemEdit With {.m_intDoType = 3})
        Assert.False(frmView.Button1.Enabled)
        frmView.Close()
    End Sub

    ''' <summary>A stay of the chain: an order and its room line; returns the line's ListNo (BListNo).</summary>
    Private Shared Function NewStay(ByVal strRoomNo As String, ByVal strManName As String) As String
        ' The helper is Shared and can be the first call in a test, so it starts the session
        ' itself.
        ProgramSession.Start()
        Dim strOrder As String = NewNo("B")
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,Chain_No,TempFlag) VALUES('" & strOrder & "',1,'" & Chain & "',0)", False))
        ' The room line is what the breakfast, parking, rental and inspection dialogs are pointed
        ' at. Room_BillState 2 is the value every stay here is made with.
        Assert.True(RunCommSql("INSERT INTO TR_Order_Room_List(Order_No,Room_No,Man_Name,Room_Type,Room_BillState) VALUES('" & strOrder & "','" & strRoomNo & "','" & strManName & "','标准间',2)", False))
        ' The order is new, so MAX returns the single room line just inserted. That ListNo is the
        ' BListNo the dialogs take.
        Return CStr(Scalar("SELECT MAX(ListNo) FROM TR_Order_Room_List WHERE Order_No='" & strOrder & "'"))
    End Function

    ''' <summary>Acts on the first dialog of type T that the program opens (modal, so from a timer).</summary>
    Private Shared Sub OnDialog(Of T As Form)(ByVal objAct As Action(Of T))
        ' This is a Windows Forms timer, so its Tick runs on the UI thread. It therefore fires
        ' inside the message loop of a modal dialog opened by the click that follows, and can act
        ' on that dialog while ShowDialog is still waiting.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 ' The open forms are copied first, because the action can open or
                                 ' close forms and change Application.OpenForms while it is being
                                 ' walked.
                                 For Each frm As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                                     ' Only a visible form of type T counts, so a form of that
                                     ' type that is still hidden is not acted on early.
                                     If TypeOf frm Is T AndAlso frm.Visible Then
                                         ' The timer is stopped before the action runs. The action
                                         ' may open modal dialogs of its own, and those pump
                                         ' messages; a live timer would then call the action a
                                         ' second time.
                                         tmr.Stop()
                                         tmr.Dispose()
                                         objAct(DirectCast(frm, T))
                                         Exit For
                                     End If
                                 Next
                             End Sub
        ' The handler must be armed before the click that opens T, and that click must follow. If
        ' no T ever appears, the timer keeps looking and would act on the next T opened, even one
        ' from another step.
        tmr.Start()
    End Sub

    <Fact>
    Public Sub BreakfastVoucherIsIssuedForTomorrowToTheGuestOfTheRoom()
        Dim strBListNo As String = NewStay("8201", "钱七")
        ' m_strCListNo "0" opens the dialog with no voucher yet. Saving replaces it with the new
        ' voucher's ListNo, which the asserts use to read the row back.
        Dim frm As frmBreakFastEdit = Shown(New frmBreakFastEdit With {.m_blnNewFlag = True, .m_strBListNo = strBListNo, .m_strCListNo = "0"})
        Assert.True(frm.Button1.Enabled)
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.NotEqual("0", frm.m_strCListNo)
        Dim lds As DataSet = GetDateSet("SELECT Room_No,RoomManName,Meal_Date,UsedFlag,PrintTimes,BListNo FROM TR_Room_BreakFast_List WHERE ListNo=" & frm.m_strCListNo, False, False)
        Dim r As DataRow = lds.Tables(0).Rows(0)
        Assert.Equal("8201", CStr(r("Room_No")))
        Assert.Equal("钱七", CStr(r("RoomManName")))
        ' The voucher's meal date is the day after the local date, and it is issued unused.
        Assert.Equal(Now.Date.AddDays(1), CDate(r("Meal_Date")).Date)
        Assert.Equal(0L, CLng(r("UsedFlag")))
        Assert.Equal(1, frm.ListView1.Items.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub ParkingTicketIsIssuedWithItsPlateAndNotWithoutOne()
        Dim strBListNo As String = NewStay("8202", "孙八")
        ' The stay's room line is passed as m_strBListNo, so the ticket takes the room and the
        ' guest's name from it rather than from anything typed.
        Dim frm As frmParkingEdit = Shown(New frmParkingEdit With {.m_blnNewFlag = True, .m_strBListNo = strBListNo, .m_strCListNo = "0"})
        ' The short plate is refused: m_strCListNo stays "0" and no row is written. The full plate
        ' then saves, so the ticket count for the stay is exactly 1.
        frm.TextBoxX6.Text = "粤B1"
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.Equal("0", frm.m_strCListNo)
        frm.TextBoxX6.Text = "粤B12345"
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.NotEqual("0", frm.m_strCListNo)
        Assert.Equal("粤B12345", CStr(Scalar("SELECT CarNo FROM TR_Room_Parking_List WHERE ListNo=" & frm.m_strCListNo)))
        Assert.Equal("孙八", CStr(Scalar("SELECT RoomManName FROM TR_Room_Parking_List WHERE BListNo=" & strBListNo)))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Room_Parking_List WHERE BListNo=" & strBListNo)))
        Assert.Equal(1, frm.ListView1.Items.Count)
        frm.Close()
    End Sub

    <Fact>
    Public Sub GoodsInBillMakesItsGoodsOutBillOnce()
        Dim strItem As String = NewNo("I")
        ' Seven units at 3 make the goods-in bill whose whole count should move into the goods-out
        ' bill.
        Dim strStock As String = StockIn(strItem, 7, 3)
        Dim strRecv As String = NewNo("领")
        ' The receiver is unique, so the OutReciveMan check can only match the bill this test
        ' makes.
        Assert.True(RunCommSql("INSERT INTO TR_Basic_Item(Chain_No,Item_Type,Item_Name) VALUES('" & Chain & "','仓库领用人','" & strRecv & "')", False))
        ' The warehouse is new, so StockIn's bill is the only one stored under it.
        Dim strIn As String = CStr(Scalar("SELECT Bill_No FROM TR_Stock_Bill WHERE StockName='" & strStock & "'"))
        ' The goods-in bill is opened read-only, as an already approved bill, and Button13 must
        ' still be enabled for it.
        Dim frm As frmStockBillEditIn = Shown(New frmStockBillEditIn With {.m_blnNewFlag = False, .m_strBillNo = strIn, .m_blnReadOnly = True})
        Assert.True(frm.Button13.Enabled)
        ' Starting at −1 makes the line-count assert fail plainly if the goods-out form never
        ' opens.
        Dim intOutLines As Integer = -1
        ' Both handlers are armed before Button13. The warehouse dialog comes first; once it is
        ' confirmed, the goods-out form follows.
        OnDialog(Of frmStockSelStockName)(Sub(d)
                                               d.ComboBox1.Text = "客房部"
                                               d.ComboBox3.Text = strRecv
                                               d.Button1.PerformClick()
                                           End Sub)
        ' The goods-out form is closed without pressing save. Yet the asserts below find the bill
        ' in the database, so it is already written before this form shows.
        OnDialog(Of frmStockBillEditOut)(Sub(d)
                                              intOutLines = d.ListView1.Items.Count
                                              d.Close()
                                          End Sub)
        frm.Button13.PerformClick()
        ProgramSession.Pump()
        ' The goods-out bill is found through its OrderNo, which holds the goods-in bill's number.
        ' This link is how the second attempt knows one exists.
        Dim strOut As String = CStr(Scalar("SELECT Bill_No FROM TR_Stock_Bill WHERE OrderNo='" & strIn & "'"))
        Assert.StartsWith("CK", strOut)
        Assert.Equal(1, intOutLines)
        Assert.Equal(strStock, CStr(Scalar("SELECT StockName FROM TR_Stock_Bill WHERE Bill_No='" & strOut & "'")))
        Assert.Equal(strRecv, CStr(Scalar("SELECT OutReciveMan FROM TR_Stock_Bill WHERE Bill_No='" & strOut & "'")))
        ' The bill made this way is left unapproved (CheckFlag 0), so it does not move stock until
        ' someone approves it.
        Assert.Equal(0L, CLng(Scalar("SELECT CheckFlag FROM TR_Stock_Bill WHERE Bill_No='" & strOut & "'")))
        ' All 7 units of the goods-in line are carried over.
        Assert.Equal(7.0, CDbl(Scalar("SELECT Item_CountOut FROM TR_Stock_Bill_Item WHERE Bill_No='" & strOut & "' AND Item_No='" & strItem & "'")))
        frm.Close()
        ' opened again, the bill finds its goods-out bill made and makes none
        frm = Shown(New frmStockBillEditIn With {.m_blnNewFlag = False, .m_strBillNo = strIn, .m_blnReadOnly = True})
        ProgramSession.Messages.Clear()
        OnDialog(Of frmStockSelStockName)(Sub(d)
                                               d.ComboBox1.Text = "客房部"
                                               d.ComboBox3.Text = strRecv
                                               d.Button1.PerformClick()
                                           End Sub)
        frm.Button13.PerformClick()
        ProgramSession.Pump()
        ' The refusal names the existing goods-out bill, and there is still exactly one bill
        ' linked to the goods-in bill.
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains(strOut))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Stock_Bill WHERE OrderNo='" & strIn & "'")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub GoodsInBillLineJustSavedIsDeletedFromThatBill()
        ProgramSession.Start()
        Dim strStock As String = NewNo("仓")
        ' The warehouse and the buyer 张三 are entered through BasicItem, since this test does not
        ' go through StockIn.
        BasicItem("仓库名称", strStock)
        BasicItem("仓库采购员", "张三")
        Dim strComp As String = NewNo("S")
        Assert.True(RunCommSql("INSERT INTO TR_Stock_Company(Chain_No,Comp_No,Comp_Name) VALUES('" & Chain & "','" & strComp & "','" & strComp & "公司')", False))
        ' A second bill in the same warehouse with its own line. The last assert shows the delete
        ' does not reach lines of other bills.
        Dim strOther As String = InBill(strStock, NewNo("I"), 1, 2, 0, "", Now)
        Dim frm As frmStockBillEditIn = Shown(New frmStockBillEditIn With {.m_blnNewFlag = True, .m_strBillNo = ""})
        ' The supplier combo takes "number|name", the same shape the bill print later shows as
        ' strCompany.
        frm.ComboBox1.Text = strComp & "|" & strComp & "公司"
        frm.ComboBox2.Text = strStock
        frm.ComboBox3.Text = "张三"
        frm.TextBox2.Text = NewNo("Y")
        Dim itm As New ListViewItem(New String() {NewNo("I"), "毛巾", "条", "2.00", "3", "6", "布草", "MJ"})
        itm.SubItems(3).Tag = "2"
        itm.SubItems(1).Tag = ""
        itm.Tag = "0"
        frm.ListView1.Items.Add(itm)
        ' Button5 saves the bill and its line; m_strBillNo then holds the new number.
        frm.Button5.PerformClick()
        ProgramSession.Pump()
        Dim strBill As String = frm.m_strBillNo
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Stock_Bill_Item WHERE Bill_No='" & strBill & "'")))
        ' the saved line deleted at once, the bill not reloaded
        frm.ListView1.Items(0).Selected = True
        ProgramSession.MessageAnswer = DialogResult.Yes
        ' Button3 deletes the selected line, with the confirmation answered Yes. The answer goes
        ' back to OK after the pump.
        frm.Button3.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        frm.Close()
        ' The line is gone from the database although the form was never reloaded after the save.
        ' So the delete reaches the stored line even while the on-screen line is the one added by
        ' hand.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TR_Stock_Bill_Item WHERE Bill_No='" & strBill & "'")))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Stock_Bill_Item WHERE Bill_No='" & strOther & "'")))
    End Sub

    ''' <summary>
    ''' Writes a transfer bill that is not yet approved (Check_Flag 0), moving fltCount of the item
    ''' at price 2 from strFrom to strTo. InBill_No is left empty; approval is expected to fill it
    ''' with an "RK" number.
    ''' </summary>
    Private Shared Function NewTransfer(ByVal strFrom As String, ByVal strTo As String, ByVal strItem As String, ByVal fltCount As Double) As String
        ' The number comes from the same generator as the stock bills, with argument 5 for this
        ' kind of bill.
        Dim strBill As String = GetNewStockBillNo(5)
        Assert.True(RunCommSql("INSERT INTO TR_MoveTo_Bill(Bill_No,Chain_No,MadeTime,Trade_Date,Trade_Man,Check_Flag,Check_Man,Remarks,Item_Count,Item_Value,OutStock_Name,OutBill_No,OutDepart_Name,OutReci_Man,InStock_Name,InBill_No,InComp_No,InComp_Name) VALUES('" &
            strBill & "','" & Chain & "',GETDATE(),GETDATE(),'admin',0,'',''," & fltCount & "," & 2 * fltCount & ",'" & strFrom & "','','客房部','张三','" & strTo & "','','" & Chain & "','本店')", False))
        Assert.True(RunCommSql("INSERT INTO TR_MoveTo_Bill_Item(Bill_No,Item_No,Item_Name,Item_Unite,Item_Type,Item_Price,Item_Count,Item_Value) VALUES('" & strBill & "','" & strItem & "','矿泉水','瓶','饮料',2," & fltCount & "," & 2 * fltCount & ")", False))
        Return strBill
    End Function

    <Fact>
    Public Sub StockTransferMovesTheStockWhenApprovedAndBackWhenNot()
        ProgramSession.OpenFromMenu(GetType(frmStockMoveBill))
        Dim strItem As String = NewNo("I")
        Dim strFrom As String = StockIn(strItem, 10, 2)
        Dim strTo As String = NewNo("仓")
        Assert.True(RunCommSql("INSERT INTO TR_Basic_Item(Chain_No,Item_Type,Item_Name) VALUES('" & Chain & "','仓库名称','" & strTo & "')", False))
        Dim strBill As String = NewTransfer(strFrom, strTo, strItem, 4)
        ' The transfer is opened editable and not new, so Button7 approves the stored bill.
        Dim frm As frmStockMoveBillEdit = Shown(New frmStockMoveBillEdit With {.m_blnNewFlag = False, .m_strBillNo = strBill, .m_blnReadOnly = False})
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button7.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.True(frm.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        Dim fltLeft As Double
        ' After approval, the source warehouse holds 10 − 4 = 6.
        GetItemAvgPrice(True, strItem, strFrom, fltLeft)
        Assert.Equal(6.0, fltLeft)
        ' The target warehouse shows average price 2.0, the transfer's price, and 4 on hand.
        Assert.Equal(2.0, GetItemAvgPrice(True, strItem, strTo, fltLeft))
        Assert.Equal(4.0, fltLeft)
        Assert.StartsWith("RK", CStr(Scalar("SELECT InBill_No FROM TR_MoveTo_Bill WHERE Bill_No='" & strBill & "'")))
        frm.Close()
        Dim frmBack As frmStockMoveBillEdit = Shown(New frmStockMoveBillEdit With {.m_blnNewFlag = False, .m_strBillNo = strBill, .m_blnReadOnly = False})
        ' Once approved, Button8 must be enabled. It is the button that takes the approval back.
        Assert.True(frmBack.Button8.Enabled)
        ProgramSession.MessageAnswer = DialogResult.Yes
        frmBack.Button8.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        ' Taking the approval back returns the stock: 10 in the source warehouse, 0 in the target,
        ' and Check_Flag 0 again.
        GetItemAvgPrice(True, strItem, strFrom, fltLeft)
        Assert.Equal(10.0, fltLeft)
        GetItemAvgPrice(True, strItem, strTo, fltLeft)
        Assert.Equal(0.0, fltLeft)
        Assert.Equal(0L, CLng(Scalar("SELECT Check_Flag FROM TR_MoveTo_Bill WHERE Bill_No='" & strBill & "'")))
    End Sub

    <Fact>
    Public Sub StockTransferBeyondTheStockIsNotApproved()
        ProgramSession.Start()
        Dim strItem As String = NewNo("I")
        Dim strFrom As String = StockIn(strItem, 3, 2)
        ' The source holds 3 but the transfer asks for 5. The target is a name that is never
        ' entered as a warehouse.
        Dim strBill As String = NewTransfer(strFrom, NewNo("仓"), strItem, 5)
        Dim frm As frmStockMoveBillEdit = Shown(New frmStockMoveBillEdit With {.m_blnNewFlag = False, .m_strBillNo = strBill, .m_blnReadOnly = False})
        ProgramSession.Messages.Clear()
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button7.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("大于当前库存数"))
        Assert.Equal(0L, CLng(Scalar("SELECT Check_Flag FROM TR_MoveTo_Bill WHERE Bill_No='" & strBill & "'")))
        ' The refused approval leaves no stock bill linked to the transfer through OrderNo, so no
        ' partial goods-in or goods-out bill is left behind.
        Assert.Null(Scalar("SELECT Bill_No FROM TR_Stock_Bill WHERE OrderNo='" & strBill & "'"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub StockReportsShowTheInOutAndBalanceOfTheApprovedBills()
        Dim strItem As String = NewNo("I")
        Dim strStock As String = StockIn(strItem, 10, 2)
        Dim frmOut As frmStockBillEditOut = NewOutBill(strStock, strItem, 4)
        ProgramSession.MessageAnswer = DialogResult.Yes
        frmOut.Button7.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        frmOut.Close()
        ' The report is opened the way the menu opens it, so its date pickers start on the values
        ' the program sets.
        Dim frm As frmStockRepInOutTJ = DirectCast(ProgramSession.OpenFromMenu(GetType(frmStockRepInOutTJ)), frmStockRepInOutTJ)
        ' The report opens on the business day that starts today at the night-audit time; bills made before that
        ' time are on the day that started yesterday, which is asked for.
        If Now < frm.DateTime1.Value Then frm.DateTime1.Value = frm.DateTime1.Value.AddDays(-1) : frm.DateTime2.Value = frm.DateTime2.Value.AddDays(-1)
        ' Filtering on the item's unique number leaves only this test's row to read.
        frm.TextBox1.Text = strItem
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Dim itm As ListViewItem = frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strItem)
        ' opening count and value, in, out, closing
        Assert.Equal({"0.00", "0.00", "10.00", "20.00", "4.00", "8.00", "6.00", "12.00"}, Enumerable.Range(4, 8).Select(Function(k) itm.SubItems(k).Text).ToArray())
        ' The stock-on-hand report only has to list the item; its columns are checked in their own
        ' test.
        Dim frmSum As frmStockRepSumAll = DirectCast(ProgramSession.OpenFromMenu(GetType(frmStockRepSumAll)), frmStockRepSumAll)
        frmSum.TextBox1.Text = strItem
        frmSum.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.Contains(frmSum.ListView1.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strItem)
        frm.Close()
        frmSum.Close()
    End Sub

    <Fact>
    Public Sub MinibarSalesAreCarriedOverIntoAGoodsOutBill()
        Dim strItem As String = NewNo("I")
        Dim strStock As String = StockIn(strItem, 10, 2)
        Dim strOrder As String = NewNo("M")
        ' The sale is stamped an hour back, so it already counts when the check form loads its
        ' list.
        Dim strTime As String = Now.AddHours(-1).ToString("yyyy-MM-dd HH:mm:ss")
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,Chain_No,TempFlag) VALUES('" & strOrder & "',1,'" & Chain & "',0)", False))
        ' RoomBar 1 marks the line as a minibar sale (count 3, value 15). Its empty SBillNo means
        ' no goods-out bill has taken it yet.
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Stock_Flag,SBillNo,RoomBar) VALUES('" &
            strOrder & "',1,'8103','" & strTime & "','admin','" & strItem & "','矿泉水','饮料','瓶',5,3,15,1,'',1)", False))
        Dim frm As frmStockRoomBarCheck = DirectCast(ProgramSession.OpenFromMenu(GetType(frmStockRoomBarCheck)), frmStockRoomBarCheck)
        ' Button1 loads the unbilled sales into ListView2, where the item must appear.
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.Contains(frm.ListView2.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strItem)
        Dim strBill As String = ""
        ' The bill number is read inside the handler, after the save, because the form is closed
        ' straight away.
        OnDialog(Of frmStockBillEditOut)(Sub(d)
                                              d.ComboBox2.Text = strStock
                                              d.ComboBox1.Text = "客房部"
                                              d.Button5.PerformClick()
                                              strBill = d.m_strBillNo
                                              d.Close()
                                          End Sub)
        ' Button4 opens the goods-out bill from the listed sales.
        frm.Button4.PerformClick()
        ProgramSession.Pump()
        Assert.StartsWith("CK", strBill)
        Assert.Equal(strBill, CStr(Scalar("SELECT SBillNo FROM TR_Consume_List WHERE Order_No='" & strOrder & "'")))
        ' The bill takes the whole sold count, 3.
        Assert.Equal(3.0, CDbl(Scalar("SELECT Item_CountOut FROM TR_Stock_Bill_Item WHERE Bill_No='" & strBill & "' AND Item_No='" & strItem & "'")))
        ' Once carried, the sale no longer appears in ListView2, so it cannot be billed twice.
        Assert.DoesNotContain(frm.ListView2.Items.Cast(Of ListViewItem)(), Function(i) i.Text = strItem)
        frm.Close()
    End Sub

    <Fact>
    Public Sub MinibarReportListsTheRoomsSalesOfTheDay()
        ProgramSession.Start()
        ' A unique room keeps other tests' minibar sales out of the count and the totals.
        Dim strRoom As String = NewNo("R")
        Dim strOrder As String = NewNo("M")
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,Chain_No,TempFlag) VALUES('" & strOrder & "',1,'" & Chain & "',0)", False))
        ' Three sales of the same drink, with values 12, 8 and 0.
        For Each strValue As String In {"12", "8", "0"}
            Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Stock_Flag,RoomBar) VALUES('" &
                strOrder & "',1,'" & strRoom & "',GETDATE(),'admin','Q1','可乐','饮料','罐',4,1," & strValue & ",1,1)", False))
        Next
        Dim frm As frmReportRoomBar = DirectCast(ProgramSession.OpenFromMenu(GetType(frmReportRoomBar)), frmReportRoomBar)
        ' The window runs from an hour back to an hour ahead, so sales stamped now by the database
        ' fall inside it.
        frm.DateTime1.Value = Now.AddHours(-1)
        frm.DateTime2.Value = Now.AddHours(1)
        frm.TextBox1.Text = strRoom
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        ' the free line is left out unless asked for; the totals row ends the list
        Assert.Equal(2, frm.ListView1.Items.Cast(Of ListViewItem)().Count(Function(i) i.SubItems(3).Text = strRoom))
        Dim itmSum As ListViewItem = frm.ListView1.Items(frm.ListView1.Items.Count - 1)
        Assert.Equal("合计:", itmSum.Text)
        Assert.Equal("20", itmSum.SubItems(7).Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub LuggageIsStoredWithItsSlipAndCollected()
        Dim frm As Form = ProgramSession.OpenFromMenu(GetType(frmGoodCheckList))
        Dim frmList As frmGoodCheckList = DirectCast(frm, frmGoodCheckList)
        ' The window is set before the new entry is added, so it holds the new entry when the list
        ' refreshes after the dialog closes.
        frmList.DateTime1.Value = Now.AddHours(-1)
        frmList.DateTime2.Value = Now.AddHours(1)
        Dim strNo As String = NewNo("J")
        Dim blnSlip As Boolean = False
        OnDialog(Of frmGoodCheckEdit)(Sub(d)
                                           d.TextBox1.Text = strNo
                                           d.TextBox2.Text = "周九"
                                           d.TextBox3.Text = "8204"
                                           d.TextBox4.Text = "行李箱一只"
                                           ' The slip's handler is armed inside the edit dialog's
                                           ' handler, before that dialog's save. Saving prints the
                                           ' slip, and the test only notes that the slip window
                                           ' appeared and then closes it.
                                           OnDialog(Of frmRPTGoods)(Sub(p)
                                                                        blnSlip = True
                                                                        p.Close()
                                                                    End Sub)
                                           d.Button1.PerformClick()
                                       End Sub)
        frmList.ButtonX5.PerformClick()
        ProgramSession.Pump()
        ' A stored item starts with GetOutFlag 0.
        Assert.True(blnSlip)
        Assert.Equal(0L, CLng(Scalar("SELECT GetOutFlag FROM TR_Goods_Check WHERE GoodsNo='" & strNo & "'")))
        ' The row is found by its luggage number, which is the list's first column.
        Dim itm As ListViewItem = frmList.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strNo)
        itm.Selected = True
        ProgramSession.MessageAnswer = DialogResult.Yes
        ' Button3 of the edit dialog, with the confirmation answered Yes, marks the item
        ' collected.
        OnDialog(Of frmGoodCheckEdit)(Sub(d) d.Button3.PerformClick())
        frmList.ButtonX4.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        ' Collection sets GetOutFlag to 1 and records the logged-in user, admin, as GetOutMan.
        Assert.Equal(1L, CLng(Scalar("SELECT GetOutFlag FROM TR_Goods_Check WHERE GoodsNo='" & strNo & "'")))
        Assert.Equal("admin", CStr(Scalar("SELECT GetOutMan FROM TR_Goods_Check WHERE GoodsNo='" & strNo & "'")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub LostItemIsLoggedAndHandedBackOnlyWithANote()
        ' The window is set to an hour around now, so the new entry is listed after it is saved.
        Dim frmList As frmLostItemList = DirectCast(ProgramSession.OpenFromMenu(GetType(frmLostItemList)), frmLostItemList)
        frmList.DateTime1.Value = Now.AddHours(-1)
        frmList.DateTime2.Value = Now.AddHours(1)
        Dim strMan As String = NewNo("拾")
        OnDialog(Of frmLostItemEdit)(Sub(d)
                                          d.TextBox1.Text = "黑色钱包"
                                          d.TextBox2.Text = strMan
                                          d.TextBox3.Text = "大堂沙发"
                                          d.Button1.PerformClick()
                                      End Sub)
        frmList.ButtonX5.PerformClick()
        ProgramSession.Pump()
        ' The picker's name is unique, so this query finds the one entry made here.
        Dim strListNo As String = CStr(Scalar("SELECT ListNo FROM TR_Lost_List WHERE PickUpMan='" & strMan & "'"))
        Assert.Equal(0L, CLng(Scalar("SELECT LostState FROM TR_Lost_List WHERE ListNo=" & strListNo)))
        ' The row's Tag holds the entry's ListNo, and the row is matched on it.
        frmList.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) CStr(i.Tag) = strListNo).Selected = True
        ProgramSession.Messages.Clear()
        ' Button3 is pressed twice. The first press, with no note, is expected to raise 请输入领取说明
        ' and save nothing. The second press, with the note, hands the item back.
        OnDialog(Of frmLostItemEdit)(Sub(d)
                                          d.Button3.PerformClick()
                                          d.TextBox4.Text = "失主凭证件领回"
                                          d.Button3.PerformClick()
                                      End Sub)
        frmList.ButtonX4.PerformClick()
        ProgramSession.Pump()
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("请输入领取说明"))
        ' After the hand-back, LostState is 1 and the note is stored in GetComm.
        Assert.Equal(1L, CLng(Scalar("SELECT LostState FROM TR_Lost_List WHERE ListNo=" & strListNo)))
        Assert.Equal("失主凭证件领回", CStr(Scalar("SELECT GetComm FROM TR_Lost_List WHERE ListNo=" & strListNo)))
        frmList.Close()
    End Sub

    <Fact>
    Public Sub CheckoutInspectionIsConfirmedOnceFromItsList()
        Dim strBListNo As String = NewStay("8205", "吴十")
        ' the inspection as the housekeeping end reports it
        Assert.True(RunCommSql("INSERT INTO TR_RoomCancelOkList(Chain_No,BListNo,RoomNo,TradeTime,SendTime,SendUser,SendCount,ViewFlag,ViewUser) VALUES('" & Chain & "'," & strBListNo & ",'8205',GETDATE(),GETDATE(),'hk',1,0,'')", False))
        Dim strListNo As String = CStr(Scalar("SELECT MAX(ListNo) FROM TR_RoomCancelOkList WHERE BListNo=" & strBListNo))
        Dim frmList As frmCancelRoomCheckOkList = DirectCast(ProgramSession.OpenFromMenu(GetType(frmCancelRoomCheckOkList)), frmCancelRoomCheckOkList)
        ' The window covers GETDATE, so the new row appears when Button1 loads the list.
        frmList.DateTime1.Value = Now.AddHours(-1)
        frmList.DateTime2.Value = Now.AddHours(1)
        frmList.Button1.PerformClick()
        ProgramSession.Pump()
        ' The row's Tag holds the inspection's ListNo, and the row is matched on it.
        frmList.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) CStr(i.Tag) = strListNo).Selected = True
        Dim blnOpen As Boolean = False
        ' The dialog's handler records whether Button2 was enabled before pressing it, because the
        ' same flag is read back after the second opening.
        OnDialog(Of frmCancelRoomCheckOkEdit)(Sub(d)
                                                   blnOpen = d.Button2.Enabled
                                                   d.Button2.PerformClick()
                                               End Sub)
        frmList.Button4.PerformClick()
        ProgramSession.Pump()
        Assert.True(blnOpen)
        ' Confirming sets ViewFlag 1 and ViewUser to the logged-in user.
        Assert.Equal(1L, CLng(Scalar("SELECT ViewFlag FROM TR_RoomCancelOkList WHERE ListNo=" & strListNo)))
        Assert.Equal("admin", CStr(Scalar("SELECT ViewUser FROM TR_RoomCancelOkList WHERE ListNo=" & strListNo)))
        ' opened again, it is seen as confirmed
        OnDialog(Of frmCancelRoomCheckOkEdit)(Sub(d)
                                                   blnOpen = d.Button2.Enabled
                                                   d.Close()
                                               End Sub)
        ' The row is selected again before Button4, so the second opening shows the same
        ' inspection.
        frmList.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) CStr(i.Tag) = strListNo).Selected = True
        frmList.Button4.PerformClick()
        ProgramSession.Pump()
        ' Opened a second time, Button2 is disabled, so the inspection cannot be confirmed twice.
        Assert.False(blnOpen)
        frmList.Close()
    End Sub
End Class

' ---- maintenance, stock reports, supply and rentals
' Back office: maintenance jobs, room repairs and the room-state change log, the car-park fee
' waiver and the parking-ticket list, the in and out stock reports, the supplier ledger, the bill
' prints, central supply, rental items and the breakfast report.
Partial Public Class BackOfficeTests

    ''' <summary>
    ''' Set once the G7 rooms exist, so later calls in the same process skip the setup forms.
    ''' </summary>
    Private Shared m_blnRepairRooms As Boolean

    ''' <summary>Room G710k of a room type and building entered through SetupTests' setup forms (made once).</summary>
    Private Shared Function RepairRoom(ByVal k As Integer) As String
        ' The setup runs only on the first call. It uses the setup forms through SetupTests rather
        ' than SQL.
        If Not m_blnRepairRooms Then
            ProgramSession.Start()
            SetupTests.AddRoomType("G7标准间", 200)
            SetupTests.AddBuilding("G7楼")
            SetupTests.AddRooms("G7楼", "G7标准间", "G7", 1, 1, 4)
            m_blnRepairRooms = True
        End If
        ' For example, k = 1 gives "G7101". The repair tests use k = 1, 2 and 3, so none of them
        ' starts from a room another test has changed.
        Return "G710" & k
    End Function

    ''' <summary>A code of the chain's basic list, as the back office keeps them (no setup form enters these kinds).</summary>
    Private Shared Sub BasicItem(ByVal strType As String, ByVal strName As String)
        ' The helper is Shared and may be a test's first call, so it starts the session itself
        ' before reading Chain.
        ProgramSession.Start()
        Assert.True(RunCommSql("INSERT INTO TR_Basic_Item(Chain_No,Item_Type,Item_Name) VALUES('" & Chain & "','" & strType & "','" & strName & "')", False))
    End Sub

    Private Shared Function Items(ByVal lvw As ListView) As IEnumerable(Of ListViewItem)
        ' Gives the rows as a typed sequence for the LINQ Single, First and Where calls the tests
        ' use.
        Return lvw.Items.Cast(Of ListViewItem)()
    End Function

    <Fact>
    Public Sub MaintenanceJobIsLoggedAndEditedFromItsList()
        ' The maintenance type must be in the basic list before the dialog's combo can take it.
        BasicItem("工程维护类型", "空调")
        Dim frm As frmMaintainList = DirectCast(ProgramSession.OpenFromMenu(GetType(frmMaintainList)), frmMaintainList)
        Dim strRoom As String = NewNo("W")
        OnDialog(Of frmMaintainEdit)(Sub(d)
                                          d.TextBox1.Text = strRoom
                                          d.ComboBox1.Text = "空调"
                                          d.TextBox2.Text = "空调不制冷"
                                          d.Button1.PerformClick()
                                      End Sub)
        ' Button4 opens a new job dialog. The handler armed just above fills it in and saves.
        frm.Button4.PerformClick()
        ProgramSession.Pump()
        frm.TextBox2.Text = strRoom
        ' The list is filtered on the unique room number, so Single finds only this job.
        frm.Button1.PerformClick()
        Dim itm As ListViewItem = Items(frm.ListView1).Single()
        ' Columns 1, 2, 5 and 6 hold the user, the room, the type and the note.
        Assert.Equal({"admin", strRoom, "空调", "空调不制冷"}, {itm.SubItems(1).Text, itm.SubItems(2).Text, itm.SubItems(5).Text, itm.SubItems(6).Text})
        ' edited: without a note it is not saved, with one it is
        itm.Selected = True
        ' The note is saved empty first, which is expected not to save. The second press, with
        ' text, saves.
        OnDialog(Of frmMaintainEdit)(Sub(d)
                                          d.TextBox2.Text = ""
                                          d.Button1.PerformClick()
                                          d.TextBox2.Text = "已换压缩机"
                                          d.Button1.PerformClick()
                                      End Sub)
        frm.Button5.PerformClick()
        ProgramSession.Pump()
        Assert.Equal("已换压缩机", Items(frm.ListView1).Single().SubItems(6).Text)
        ' The edit changed the job in place: there is still one row for the room.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Maintain_List WHERE RoomNo='" & strRoom & "'")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub RoomRepairPutsTheRoomUnderRepairUntilItIsDone()
        Dim strRoom As String = RepairRoom(1)
        ' as the room-status board's menu opens it: a room and no record
        Dim frmNew As frmRoomFaultEdit = Shown(New frmRoomFaultEdit With {.m_strRoomNo = strRoom, .m_strListNo = ""})
        frmNew.TextBox2.Text = "卫生间漏水"
        frmNew.Button2.PerformClick()
        ProgramSession.Pump()
        Assert.True(frmNew.m_blnUpdateFlag)
        ' Once the repair is saved, the test expects the room's state to be 6, with the fault
        ' record open (BillState 0) and carrying the room's type.
        Assert.Equal(6L, CLng(Scalar("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='" & strRoom & "'")))
        Assert.Equal("G7标准间", CStr(Scalar("SELECT Room_Type FROM TR_Room_Fault_List WHERE Room_No='" & strRoom & "' AND BillState=0")))
        Dim frm As frmRoomFaultList = DirectCast(ProgramSession.OpenFromMenu(GetType(frmRoomFaultList)), frmRoomFaultList)
        ' With the filter on 待处理 and the room number typed, the list shows only this room's open
        ' repair.
        frm.ComboBoxX1.Text = "待处理"
        frm.TextBoxX1.Text = strRoom
        frm.ButtonX1.PerformClick()
        Dim itm As ListViewItem = Items(frm.ListView1).Single()
        ' The row shows the room, the status 待处理, the room's current condition 空房 and the note
        ' typed in.
        Assert.Equal({strRoom, "待处理", "空房", "卫生间漏水"}, {itm.Text, itm.SubItems(3).Text, itm.SubItems(6).Text, itm.SubItems(7).Text})
        itm.Selected = True
        ProgramSession.MessageAnswer = DialogResult.Yes
        ' Button3 of the edit dialog, with the question answered Yes, marks the repair done.
        OnDialog(Of frmRoomFaultEdit)(Sub(d) d.Button3.PerformClick())
        frm.ButtonX4.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        ' The list is still filtered on 待处理, so once the repair is done it is empty.
        Assert.Empty(frm.ListView1.Items)
        Assert.Equal(1L, CLng(Scalar("SELECT BillState FROM TR_Room_Fault_List WHERE Room_No='" & strRoom & "'")))
        ' repaired, the room waits to be cleaned
        Assert.Equal(5L, CLng(Scalar("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='" & strRoom & "'")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub RoomStateLogShowsTheChangesAndReassignsACleaning()
        Dim strRoom As String = RepairRoom(2)
        Dim frmFault As frmRoomFaultEdit = Shown(New frmRoomFaultEdit With {.m_strRoomNo = strRoom, .m_strListNo = ""})
        ' A repair with no note is saved. The second dialog below is also opened with no ListNo,
        ' yet it is the one that finishes this repair.
        frmFault.Button2.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.Yes
        Dim frmDone As frmRoomFaultEdit = Shown(New frmRoomFaultEdit With {.m_strRoomNo = strRoom, .m_strListNo = ""})
        frmDone.Button3.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        ' cleaned as the room-status board's menu does it
        Dim frmOk As frmRoomSetOk = Shown(New frmRoomSetOk With {.m_strRoomNo = strRoom})
        ' The cleaning is put down to admin, which is the user the 所有清扫 view shows before the
        ' cleaning is reassigned.
        frmOk.ComboBox1.Text = "admin"
        frmOk.Button1.PerformClick()
        ProgramSession.Pump()
        Dim frm As frmReportRoomStateList = DirectCast(ProgramSession.OpenFromMenu(GetType(frmReportRoomStateList)), frmReportRoomStateList)
        frm.TextBoxX1.Text = strRoom
        ' <所有> shows every kind of change. The three rows for the room are read in list order,
        ' each through its Tag, which holds the log ListNo.
        frm.ComboBoxX1.Text = "<所有>"
        frm.ButtonX1.PerformClick()
        ' The log's Remarks must come in this order: set under repair, repair done, room cleaned.
        Assert.Equal({"设置维修房", "维修完成", "清扫房间"}, Items(frm.ListView1).Where(Function(i) i.SubItems(3).Text = strRoom).Select(Function(i) CStr(Scalar("SELECT Remarks FROM TR_Room_State_List WHERE ListNo=" & CStr(i.Tag)))).ToArray())
        frm.ComboBoxX1.Text = "所有清扫"
        frm.ButtonX1.PerformClick()
        ' Only the cleaning row is left for the room under 所有清扫.
        Dim itm As ListViewItem = Items(frm.ListView1).Single(Function(i) i.SubItems(3).Text = strRoom)
        Assert.Equal("admin", itm.SubItems(7).Text)
        itm.Selected = True
        Dim strCleaner As String = NewNo("保洁")
        ' The new cleaner must be in the basic list before the edit dialog's combo can take them.
        BasicItem("清扫人员", strCleaner)
        ' The handler picks the new cleaner and ticks CheckBoxB2 before saving. The test then
        ' expects the log row to carry the cleaner's name and DoType 3.
        OnDialog(Of frmReportRoomStateEdit)(Sub(d)
                                                 d.ComboBox2.Text = strCleaner
                                                 d.CheckBoxB2.Checked = True
                                                 d.Button1.PerformClick()
                                             End Sub)
        frm.ButtonX4.PerformClick()
        ProgramSession.Pump()
        Dim r As DataRow = GetDateSet("SELECT User_Name,DoType FROM TR_Room_State_List WHERE ListNo=" & CStr(itm.Tag), False, False).Tables(0).Rows(0)
        Assert.Equal(strCleaner, CStr(r("User_Name")))
        Assert.Equal(3L, CLng(r("DoType")))
        frm.Close()
    End Sub
    <Fact>
    Public Sub ParkingTicketListShowsTheTicketsOfTheDayAndOpensThem()
        Dim strRoom As String = NewNo("P")
        ' NewStay is called inline, so the ticket is tied to a new stay of a unique room with the
        ' guest 郑一.
        Dim frmNew As frmParkingEdit = Shown(New frmParkingEdit With {.m_blnNewFlag = True, .m_strBListNo = NewStay(strRoom, "郑一"), .m_strCListNo = "0"})
        frmNew.TextBoxX6.Text = "粤B54321"
        frmNew.Button1.PerformClick()
        ProgramSession.Pump()
        frmNew.Close()
        Dim frm As frmParkingList = DirectCast(ProgramSession.OpenFromMenu(GetType(frmParkingList)), frmParkingList)
        frm.TextBox1.Text = strRoom
        ' The list is filtered on the room, so it holds this ticket and the totals row.
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        ' the ticket and the totals row
        Assert.Equal(2, frm.ListView1.Items.Count)
        Dim itm As ListViewItem = frm.ListView1.Items(0)
        ' The ticket's cells are read by index: room in column 2, plate in 6, user in 7 and guest
        ' in 12.
        Assert.Equal({strRoom, "粤B54321", "admin", "郑一"}, {itm.SubItems(2).Text, itm.SubItems(6).Text, itm.SubItems(7).Text, itm.SubItems(12).Text})
        Assert.Equal("合计:  1 条", frm.ListView1.Items(1).Text)
        itm.Selected = True
        Dim intLines As Integer = -1
        ' Opening the selected ticket must show the stay's one ticket line.
        OnDialog(Of frmParkingEdit)(Sub(d)
                                         intLines = d.ListView1.Items.Count
                                         d.Close()
                                     End Sub)
        frm.ButtonX4.PerformClick()
        ProgramSession.Pump()
        Assert.Equal(1, intLines)
        frm.Close()
    End Sub

    ''' <summary>Reads the parking card as frmParkReadCard takes a typed card number (Enter).</summary>
    Private Shared Sub ReadParkCard(ByVal strCard As String)
        ' The handler types the card number and calls the private KeyDown handler with Enter,
        ' found by reflection, because a key press cannot be triggered like a button click. If the
        ' method is renamed, GetMethod returns Nothing and the Invoke fails the test.
        OnDialog(Of frmParkReadCard)(Sub(d)
                                          d.TextBox0.Text = strCard
                                          GetType(frmParkReadCard).GetMethod("TextBox0_KeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(d, {d.TextBox0, New KeyEventArgs(Keys.Enter)})
                                      End Sub)
    End Sub

    <Fact>
    Public Sub CarParkFeeIsWaivedForAGuestOfARoomAndThenByHand()
        Dim strRoom As String = NewNo("C")
        Dim strBListNo As String = NewStay(strRoom, "冯二")
        Dim strCard As String = NewNo("K")
        ' The card must exist in the card list, and its open parking bill (BillState 0, no waiver
        ' yet) starts three hours back, so there are hours to waive.
        Assert.True(RunCommSql("INSERT INTO TR_Car_Card_List(Chain_No,CardNo) VALUES('" & Chain & "','" & strCard & "')", False))
        Assert.True(RunCommSql("INSERT INTO TR_Car_Order_List(Chain_No,CardNo,CardType,CarNo,StartTime,BillState,BillValue,Sub_Hours) VALUES('" & Chain & "','" & strCard & "','2','粤B77777','" & Now.AddHours(-3).ToString("yyyy-MM-dd HH:mm:ss") & "',0,0,0)", False))
        Dim strListNo As String = CStr(Scalar("SELECT ListNo FROM TR_Car_Order_List WHERE CardNo='" & strCard & "'"))
        ' Everything the scenario sees is stored in these locals and asserted only after the modal
        ' form returns. That way failures come from the test method, not from inside a timer tick.
        Dim strCarNo As String = "", strMsgs As String = "", blnBackOpen As Boolean = False, blnHandOpen As Boolean = False
        Dim strByRoom As String = "", strAgain As String = ""
        ' The whole run happens inside the modal waiver form. The handler is armed here, and the
        ' form is then opened as a dialog by the OpenFromMenu call further down.
        OnDialog(Of frmParkSubHour)(Sub(frm)
                                         ' ReadParkCard arms its handler for the read window
                                         ' before ButtonX2 opens it, so the card is read and the
                                         ' plate appears in LabelT3.
                                         ReadParkCard(strCard)
                                         frm.ButtonX2.PerformClick()
                                         strCarNo = frm.LabelT3.Text
                                         ' CheckB2 chooses the waiver for a guest's room. The room
                                         ' picker's handler is armed before ButtonX4 opens it.
                                         frm.CheckB2.Checked = True
                                         OnDialog(Of frmParkRoomSelList)(Sub(d)
                                                                              d.TextBox1.Text = strRoom
                                                                              d.Button3.PerformClick()
                                                                              d.ListView1.Items(0).Selected = True
                                                                              d.Button2.PerformClick()
                                                                          End Sub)
                                         frm.ButtonX4.PerformClick()
                                         ProgramSession.MessageAnswer = DialogResult.Yes
                                         ' ButtonX3 saves, with the confirmation answered Yes. The
                                         ' row is then read back as hours, bill line, room and
                                         ' guest.
                                         frm.ButtonX3.PerformClick()
                                         strByRoom = String.Join("|", GetDateSet("SELECT Sub_Hours,Sub_BListNo,Sub_RoomNo,Sub_Man FROM TR_Car_Order_List WHERE ListNo=" & strListNo, False, False).Tables(0).Rows(0).ItemArray)
                                         ' pressed again, card not read anew: nothing is selected, the waiver stands
                                         frm.CheckB4.Checked = True
                                         OnDialog(Of frmParkRoomSelList)(Sub(d)
                                                                              d.TextBox1.Text = strRoom
                                                                              d.Button3.PerformClick()
                                                                              d.ListView1.Items(0).Selected = True
                                                                              d.Button2.PerformClick()
                                                                          End Sub)
                                         frm.ButtonX4.PerformClick()
                                         frm.ButtonX3.PerformClick()
                                         strAgain = CStr(Scalar("SELECT Sub_Hours FROM TR_Car_Order_List WHERE ListNo=" & strListNo))
                                         ' read again: it is waived already; a full waiver by hand needs its reason
                                         ProgramSession.Messages.Clear()
                                         ReadParkCard(strCard)
                                         frm.ButtonX2.PerformClick()
                                         frm.CheckB9.Checked = True
                                         ' ButtonX2 is pressed once with no reason, and the hand
                                         ' dialog must still be open after it. Only the second
                                         ' press, with the reason, goes through.
                                         OnDialog(Of frmParkSubByHand)(Sub(d)
                                                                            d.ButtonX2.PerformClick()
                                                                            blnHandOpen = d.Visible
                                                                            d.TextBoxX1.Text = "经理签免"
                                                                            d.ButtonX2.PerformClick()
                                                                        End Sub)
                                         frm.ButtonX5.PerformClick()
                                         strMsgs = String.Join(" | ", ProgramSession.Messages)
                                         ' no card reader here: the exit cannot be undone unread
                                         OnDialog(Of frmParkOutReBack)(Sub(d)
                                                                            d.ButtonX2.PerformClick()
                                                                            blnBackOpen = d.Visible
                                                                            d.Close()
                                                                        End Sub)
                                         frm.ButtonX6.PerformClick()
                                         ' The answer goes back to OK before the waiver form
                                         ' closes and the test goes on.
                                         ProgramSession.MessageAnswer = DialogResult.OK
                                         frm.Close()
                                     End Sub)
        ' The second argument opens the form modally, so the handler armed above runs while this
        ' call waits. The asserts come after it returns.
        ProgramSession.OpenFromMenu(GetType(frmParkSubHour), True)
        Assert.Equal("粤B77777", strCarNo)
        ' The room waiver gave 2 hours and stored the stay's bill line, its room and its guest.
        Assert.Equal("2|" & strBListNo & "|" & strRoom & "|冯二", strByRoom)
        Assert.Equal("2", strAgain)
        Assert.Contains("已经减免 2 小时", strMsgs)
        Assert.True(blnHandOpen)
        Assert.True(blnBackOpen)
        Dim r As DataRow = GetDateSet("SELECT Sub_Hours,Sub_BListNo,Sub_RoomNo,Sub_Man,Sub_User,Remarks,BillState FROM TR_Car_Order_List WHERE ListNo=" & strListNo, False, False).Tables(0).Rows(0)
        ' the hand waiver replaces the room's: full, no room
        Assert.Equal({"999", "0", "临时", "", "admin", "经理签免", "0"}, r.ItemArray.Select(Function(o) o.ToString()).ToArray())
    End Sub

    <Fact>
    Public Sub CarParkCardOnTheLockReaderFindsItsOpenBill()
        ProgramSession.Start()
        Dim strCard As String = NewNo("K")
        Assert.True(RunCommSql("INSERT INTO TR_Car_Card_List(Chain_No,CardNo) VALUES('" & Chain & "','" & strCard & "')", False))
        Assert.True(RunCommSql("INSERT INTO TR_Car_Order_List(Chain_No,CardNo,CardType,CarNo,StartTime,BillState,BillValue,Sub_Hours) VALUES('" & Chain & "','" & strCard & "','2','粤B66666','" & Now.AddHours(-1).ToString("yyyy-MM-dd HH:mm:ss") & "',0,0,0)", False))
        ' the card on the door-lock reader (VipCardLib's stand-in reads VipCard.txt in the program's folder); card type 门锁卡
        Dim strFile As String = IO.Path.Combine(main_ParamList.m_strAppPath, "VipCard.txt")
        IO.File.WriteAllText(strFile, strCard, Text.Encoding.UTF8)
        ' The card type is changed for this test only. The old value and the file are both put
        ' back in the Finally, even if the test fails.
        Dim intOld As Integer = main_ParamList.m_intVIPCardType
        main_ParamList.m_intVIPCardType = 4
        Dim strCarNo As String = ""
        Try
            OnDialog(Of frmParkSubHour)(Sub(frm)
                                             ' a card the reader never finds leaves the read window polling: closed after a while
                                             Dim tmr As New Timer With {.Interval = 5000}
                                             AddHandler tmr.Tick, Sub()
                                                                      tmr.Stop()
                                                                      For Each d As frmParkReadCard In Application.OpenForms.OfType(Of frmParkReadCard)().ToArray()
                                                                          d.Close()
                                                                      Next
                                                                  End Sub
                                             tmr.Start()
                                             ' ButtonX2 returns only when the read window has
                                             ' closed, so LabelT3 holds the result by the time it
                                             ' is read.
                                             frm.ButtonX2.PerformClick()
                                             tmr.Dispose()
                                             strCarNo = frm.LabelT3.Text
                                             frm.Close()
                                         End Sub)
            ProgramSession.OpenFromMenu(GetType(frmParkSubHour), True)
        Finally
            main_ParamList.m_intVIPCardType = intOld
            IO.File.Delete(strFile)
        End Try
        Assert.Equal("粤B66666", strCarNo)
    End Sub

    ''' <summary>A goods-in bill of one line (approved or not), from a supplier, at a given time.</summary>
    Private Shared Function InBill(ByVal strStock As String, ByVal strItem As String, ByVal fltCount As Double, ByVal fltPrice As Double, ByVal intCheck As Integer, ByVal strComp As String, ByVal datTime As Date) As String
        ' Goods-in numbers come from the same generator StockIn uses, so these bills line up with
        ' the program's own.
        Dim strBill As String = GetNewStockBillNo(0)
        Dim strTime As String = datTime.ToString("yyyy-MM-dd HH:mm:ss")
        ' Count and value are stored on both the bill and its line. For example, 10 at 2 gives
        ' ItemCount 10 and ItemValue 20. intCheck decides whether the bill counts as approved. An
        ' empty supplier still stores the name "公司".
        Assert.True(RunCommSql("INSERT INTO TR_Stock_Bill(Bill_No,Chain_No,TradeType,CheckFlag,TradeTime,BillDate,StockName,InCompNo,InCompName,ItemCount,ItemValue) VALUES('" & strBill & "','" & Chain & "',0," & intCheck & ",'" & strTime & "','" & strTime & "','" & strStock & "','" & strComp & "','" & strComp & "公司'," & fltCount & "," & fltCount * fltPrice & ")", False))
        Assert.True(RunCommSql("INSERT INTO TR_Stock_Bill_Item(Bill_No,Item_No,Item_Name,Item_Type,Item_Unite,Item_Price,Item_CountIn,Item_ValueIn,Item_CountOut,Item_ValueOut) VALUES('" & strBill & "','" & strItem & "','毛巾','布草','条'," & fltPrice & "," & fltCount & "," & fltCount * fltPrice & ",0,0)", False))
        Return strBill
    End Function

    ''' <summary>The totals row of a report tab: refreshed by the query button with the tab selected; two figures from column k.</summary>
    Private Shared Function TabTotals(ByVal tab As DevComponents.DotNetBar.SuperTabControl, ByVal btn As Button, ByVal lvw As ListView, ByVal intTab As Integer, ByVal k As Integer) As String
        ' The tab is selected before the query button, because the button refreshes the list of
        ' the tab that is selected.
        tab.SelectedTabIndex = intTab
        btn.PerformClick()
        ProgramSession.Pump()
        ' The last row must be the totals row. Column k and the column after it are returned as
        ' "k/k+1", for example "10.00/20.00".
        Dim itm As ListViewItem = lvw.Items(lvw.Items.Count - 1)
        Assert.Equal("合计:", itm.Text)
        Return itm.SubItems(k).Text & "/" & itm.SubItems(k + 1).Text
    End Function

    <Fact>
    Public Sub GoodsInReportTotalsTheBillsByItemAndSupplier()
        ProgramSession.Start()
        Dim strStock As String = NewNo("仓")
        BasicItem("仓库名称", strStock)
        Dim strItem As String = NewNo("I"), strComp As String = NewNo("S")
        ' One approved bill of 10 at 2 (value 20) and one unapproved bill of 5 at 3 (value 15),
        ' from the same supplier and warehouse.
        InBill(strStock, strItem, 10, 2, 1, strComp, Now)
        InBill(strStock, strItem, 5, 3, 0, strComp, Now)
        Dim frm As frmStockRepInTJ = DirectCast(ProgramSession.OpenFromMenu(GetType(frmStockRepInTJ)), frmStockRepInTJ)
        frm.DateTime1.Value = Now.Date
        ' Adding 23.99 hours gives about 23:59:24, which covers every bill stamped today.
        frm.DateTime2.Value = Now.Date.AddHours(23.99)
        frm.ComboBox1.Text = strStock
        ' the bills, approved or not; the items and the suppliers: approved only
        Assert.Equal("15.00/35.00", TabTotals(frm.TabControl1, frm.Button1, frm.ListView1, 0, 8))
        Assert.Equal("10.00/20.00", TabTotals(frm.TabControl1, frm.Button1, frm.ListView3, 2, 5))
        Assert.Equal("10.00/20.00", TabTotals(frm.TabControl1, frm.Button1, frm.ListView4, 3, 3))
        ' The supplier tab lists the supplier by its number.
        Assert.Equal(strComp, frm.ListView4.Items(0).Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub GoodsOutReportTotalsTheBillsByItemAndDepartment()
        Dim strItem As String = NewNo("I")
        Dim strStock As String = StockIn(strItem, 10, 2)
        Dim frmOut As frmStockBillEditOut = NewOutBill(strStock, strItem, 4)
        ProgramSession.MessageAnswer = DialogResult.Yes
        frmOut.Button7.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        frmOut.Close()
        Dim frm As frmStockRepOutTJ = DirectCast(ProgramSession.OpenFromMenu(GetType(frmStockRepOutTJ)), frmStockRepOutTJ)
        frm.DateTime1.Value = Now.Date
        frm.DateTime2.Value = Now.Date.AddHours(23.99)
        frm.ComboBox1.Text = strStock
        ' The approved goods-out bill of 4 at 2 gives 4/8 on the bill, item and department tabs,
        ' and the department tab lists 客房部.
        Assert.Equal("4.00/8.00", TabTotals(frm.TabControl1, frm.Button1, frm.ListView1, 0, 8))
        Assert.Equal("4.00/8.00", TabTotals(frm.TabControl1, frm.Button1, frm.ListView3, 2, 5))
        Assert.Equal("4.00/8.00", TabTotals(frm.TabControl1, frm.Button1, frm.ListView4, 3, 2))
        Assert.Equal("客房部", frm.ListView4.Items(0).Text)
        frm.Close()
    End Sub

    <Fact>
    Public Sub StockOnHandSplitsOpeningAndPeriodAtTheDayBoundaryAndOpensTheItemLedger()
        ' the period's dates are written with two spaces before the time: a bill late on the last day still counts
        ProgramSession.Start()
        Dim strStock As String = NewNo("仓")
        BasicItem("仓库名称", strStock)
        Dim strItem As String = NewNo("I")
        ' One bill is stamped a minute before today's midnight, so it counts as opening stock. The
        ' other is stamped 23:30 today, so it falls inside the period.
        InBill(strStock, strItem, 3, 2, 1, "", Now.Date.AddMinutes(-1))
        InBill(strStock, strItem, 10, 2, 1, "", Now.Date.AddHours(23.5))
        Dim frm As frmStockRepSumAll = DirectCast(ProgramSession.OpenFromMenu(GetType(frmStockRepSumAll)), frmStockRepSumAll)
        frm.DateTime1.Value = Now.Date
        ' The report's end date is set to the last moment of today.
        frm.DateTime2.Value = Now.Date.AddHours(23.9999)
        frm.TextBox1.Text = strItem
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Dim itm As ListViewItem = Items(frm.ListView1).Single(Function(i) i.Text = strItem)
        ' opening, in, out
        Assert.Equal({"3", "6", "10", "20", "0", "0"}, Enumerable.Range(5, 6).Select(Function(k) itm.SubItems(k).Text).ToArray())
        itm.Selected = True
        ' Button4 opens the item ledger as a modeless window, so it is looked up in
        ' Application.OpenForms rather than through OnDialog.
        frm.Button4.PerformClick()
        ProgramSession.Pump()
        Dim frmLedger As frmStockRepItemDubt = Application.OpenForms.OfType(Of frmStockRepItemDubt)().Single()
        ' The ledger runs from yesterday through today, so both bills fall inside it.
        frmLedger.DateTime1.Value = Now.Date.AddDays(-1)
        frmLedger.DateTime2.Value = Now.Date
        frmLedger.Button1.PerformClick()
        ProgramSession.Pump()
        Dim itmSum As ListViewItem = frmLedger.ListView1.Items(frmLedger.ListView1.Items.Count - 1)
        ' The ledger's totals row takes in both bills: 3 + 10 = 13 units and 6 + 20 = 26 in value,
        ' with nothing out.
        Assert.Equal({"13.00", "26.00", "0.00", "0.00"}, Enumerable.Range(7, 4).Select(Function(k) itmSum.SubItems(k).Text).ToArray())
        frmLedger.Close()
        frm.Close()
    End Sub

    <Fact>
    Public Sub SupplierIsAddedOnceAndItsLedgerShowsItsApprovedBills()
        Dim frm As frmStockCompany = DirectCast(ProgramSession.OpenFromMenu(GetType(frmStockCompany)), frmStockCompany)
        Dim strComp As String = NewNo("S")
        For Each strName As String In {"华南布草", "另一家"}
            ' The loop value is copied, so the handler made in each pass uses that pass's name.
            Dim strN As String = strName
            OnDialog(Of frmStockCompanyEdit)(Sub(d)
                                                  d.TextBox1.Text = strComp
                                                  d.TextBox2.Text = strN
                                                  d.TextBox4.Text = "陈经理"
                                                  d.Button1.PerformClick()
                                                  ' If the save is refused, the dialog stays open.
                                                  ' Closing it lets Button1 return so the loop can go
                                                  ' on.
                                                  If d.Visible Then d.Close()
                                              End Sub)
            ProgramSession.Messages.Clear()
            ' Messages are cleared before each add, so after the loop they hold only the second
            ' attempt's messages.
            frm.Button1.PerformClick()
            ProgramSession.Pump()
        Next
        ' a second supplier of the same number is refused
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("已经存在公司编号 " & strComp))
        ' The first name is kept and there is only one supplier with the number, so the second add
        ' changed nothing.
        Assert.Equal("华南布草", CStr(Scalar("SELECT Comp_Name FROM TR_Stock_Company WHERE Comp_No='" & strComp & "'")))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Stock_Company WHERE Comp_No='" & strComp & "'")))
        Dim strStock As String = NewNo("仓")
        BasicItem("仓库名称", strStock)
        Dim strItem As String = NewNo("I")
        ' Two approved bills at 5 (6 and 4 units) and one unapproved bill of 9.
        InBill(strStock, strItem, 6, 5, 1, strComp, Now)
        InBill(strStock, strItem, 4, 5, 1, strComp, Now)
        InBill(strStock, strItem, 9, 5, 0, strComp, Now)
        frm.TextBox1.Text = strComp
        ' Button6 looks the supplier up by number, so the list holds the one row selected next.
        frm.Button6.PerformClick()
        ProgramSession.Pump()
        Items(frm.ListView1).Single(Function(i) i.Text = strComp).Selected = True
        ' Button7 opens the supplier's ledger as a modeless window.
        frm.Button7.PerformClick()
        ProgramSession.Pump()
        Dim frmLedger As frmStockCompanyDubt = Application.OpenForms.OfType(Of frmStockCompanyDubt)().Single()
        frmLedger.DateTime1.Value = Now.Date
        frmLedger.DateTime2.Value = Now.Date.AddHours(23.99)
        ' The totals row shows "2 条" in column 1 and nothing in column 2: only the two approved
        ' bills are counted.
        Assert.Equal("2 条/ ", TabTotals(frmLedger.TabControl1, frmLedger.Button1, frmLedger.ListView1, 0, 1))
        ' 6 + 4 = 10 units and 10 × 5 = 50 in value, on both the bill and the item tabs. The
        ' unapproved 9 is left out.
        Assert.Equal("10.00/50.00", TabTotals(frmLedger.TabControl1, frmLedger.Button1, frmLedger.ListView1, 0, 8))
        Assert.Equal("10.00/50.00", TabTotals(frmLedger.TabControl1, frmLedger.Button1, frmLedger.ListView3, 2, 1))
        frmLedger.Close()
        frm.Close()
    End Sub

    ''' <summary>What the print window's report stand-in shows: its parameters (name=value) and its rows' column k.</summary>
    Private Shared Function ReportShown(ByVal viewer As Control, ByVal strColumn As String) As String
        Dim grids As List(Of DataGridView) = viewer.Controls.OfType(Of DataGridView)().ToList()
        ' The parameters are joined as "name=value" with commas, then ";" follows, then the chosen
        ' column of each data row. First throws if either grid is missing.
        Dim strParams As String = String.Join(",", grids.First(Function(g) Not g.ColumnHeadersVisible).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(0).Value) & "=" & CStr(r.Cells(1).Value)))
        Return strParams & ";" & String.Join(",", grids.First(Function(g) g.ColumnHeadersVisible).Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(strColumn).Value)))
    End Function

    <Fact>
    Public Sub BillPrintsShowTheBillsHeaderLinesAndTotals()
        ProgramSession.Start()
        Dim strStock As String = NewNo("仓")
        BasicItem("仓库名称", strStock)
        ' NewOutBill picks this department, and StockIn, which usually enters it, is not called in
        ' this test.
        BasicItem("仓库领用部门", "客房部")
        Dim strItem As String = NewNo("I"), strComp As String = NewNo("S")
        ' An approved goods-in bill of 10 at 2 from a unique supplier, which becomes the printed
        ' goods-in bill.
        Dim strIn As String = InBill(strStock, strItem, 10, 2, 1, strComp, Now)
        Dim frmNew As frmStockBillEditOut = NewOutBill(strStock, strItem, 4)
        Dim strOut As String = frmNew.m_strBillNo
        ProgramSession.MessageAnswer = DialogResult.Yes
        frmNew.Button7.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        frmNew.Close()
        Dim strInShown As String = "", strOutShown As String = ""
        ' The print window opens modally from Button4, so the handler is armed first and reads
        ' what the viewer shows before closing it.
        OnDialog(Of frmStockOrderInPrint)(Sub(d)
                                               strInShown = ReportShown(d.CrystalReportViewer1, "Item_CountIn")
                                               d.Close()
                                           End Sub)
        Dim frmIn As frmStockBillEditIn = Shown(New frmStockBillEditIn With {.m_blnNewFlag = False, .m_strBillNo = strIn, .m_blnReadOnly = True})
        frmIn.Button4.PerformClick()
        ProgramSession.Pump()
        frmIn.Close()
        OnDialog(Of frmStockOrderOutPrint)(Sub(d)
                                                strOutShown = ReportShown(d.CrystalReportViewer1, "Item_CountOut")
                                                d.Close()
                                            End Sub)
        Dim frmOut As frmStockBillEditOut = Shown(New frmStockBillEditOut With {.m_blnNewFlag = False, .m_strBillNo = strOut, .m_blnReadOnly = True})
        frmOut.Button4.PerformClick()
        ProgramSession.Pump()
        frmOut.Close()
        ' Each expected parameter is checked with a comma after it, so a longer value such as
        ' fltSumCount=100 cannot pass for 10. It also means each of these has to be followed by
        ' another parameter.
        For Each s As String In {"strBillNo=" & strIn, "strStockName=" & strStock, "strCompany=" & strComp & "|" & strComp & "公司", "fltSumCount=10", "fltSumValue=20"}
            Assert.Contains(s & ",", strInShown)
        Next
        ' The data grid holds one row, with the line's count of 10.
        Assert.EndsWith(";10", strInShown)
        For Each s As String In {"strBillNo=" & strOut, "strStockName=" & strStock, "strDepartName=客房部", "strReciveMan=张三", "fltSumCount=4", "fltSumValue=8"}
            ' The goods-out print carries the department and the receiver chosen in NewOutBill,
            ' and its single row has the count 4.
            Assert.True(strOutShown.Contains(s & ","), strOutShown)
        Next
        Assert.EndsWith(";4", strOutShown)
    End Sub

    ''' <summary>A central-supply item of a new type of its own, entered through frmCGSItemList's type and item dialogs.</summary>
    Private Shared Function AddSupplyItem(ByVal strNo As String, ByVal strName As String, ByVal fltPrice As Double) As frmCGSItemList
        Dim frm As frmCGSItemList = DirectCast(ProgramSession.OpenFromMenu(GetType(frmCGSItemList)), frmCGSItemList)
        ' The type dialog's handler is armed before ButtonX1. The type number is made from the
        ' item number plus 类, so each item gets a type of its own.
        OnDialog(Of frmCGSItemType)(Sub(d)
                                         d.TextBox1.Text = strNo & "类"
                                         d.TextBox2.Text = "客房用品"
                                         d.Button1.PerformClick()
                                         If d.Visible Then d.Close()
                                     End Sub)
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        ' Selecting the new type and pumping lets ListView1 follow that type before the item is
        ' added under it.
        Items(frm.ListView2).Single(Function(i) i.Text = strNo & "类").Selected = True
        ProgramSession.Pump()
        OnDialog(Of frmCGSItemEdit)(Sub(d)
                                         d.CheckBox4.Checked = False
                                         d.TextBoxX1.Text = strNo
                                         d.TextBoxX2.Text = strName
                                         d.ComboBoxEx2.Text = "条"
                                         ' The price is typed as text. The list later shows 12.5
                                         ' exactly as it was entered.
                                         d.TextBoxX6.Text = fltPrice.ToString
                                         d.Button1.PerformClick()
                                         If d.Visible Then d.Close()
                                     End Sub)
        ' ButtonT1 opens the item dialog. The list form is returned open, with the new type still
        ' selected.
        frm.ButtonT1.PerformClick()
        ProgramSession.Pump()
        Return frm
    End Function

    <Fact>
    Public Sub SupplyItemIsAddedUnderItsTypeAndNotTwice()
        Dim strNo As String = NewNo("G")
        Dim frm As frmCGSItemList = AddSupplyItem(strNo, "浴巾" & strNo, 12.5)
        ' The type is new, so its list holds only this item and Single succeeds.
        Dim itm As ListViewItem = Items(frm.ListView1).Single()
        ' The first four cells are the number, the name, the unit and the price, as entered.
        Assert.Equal({strNo, "浴巾" & strNo, "条", "12.5"}, Enumerable.Range(0, 4).Select(Function(k) itm.SubItems(k).Text).ToArray())
        ProgramSession.Messages.Clear()
        OnDialog(Of frmCGSItemEdit)(Sub(d)
                                         d.CheckBox4.Checked = False
                                         d.TextBoxX1.Text = strNo
                                         d.TextBoxX2.Text = "另一种"
                                         d.Button1.PerformClick()
                                         If d.Visible Then d.Close()
                                     End Sub)
        frm.ButtonT1.PerformClick()
        ProgramSession.Pump()
        ' Adding the same number again under another name is refused with a message naming the
        ' number, and the table still holds one row.
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("已经存在项目编号为:" & strNo))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM CGS_Item_List WHERE ItemNo='" & strNo & "'")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub SupplyRequestIsFilledEditedSubmittedAndReported()
        Dim strNo As String = NewNo("G")
        ' The supply item is made through the item forms, and its list form is closed at once.
        AddSupplyItem(strNo, "枕套" & strNo, 3).Close()
        Dim strRuns As String = NewNo("班")
        ' The shift must be in the basic list for the request dialog's combo box.
        BasicItem("配送营业班次", strRuns)
        Dim frmList As frmGMSOrderInform = DirectCast(ProgramSession.OpenFromMenu(GetType(frmGMSOrderInform)), frmGMSOrderInform)
        Dim intLines As Integer = -1
        Dim strBill As String = ""
        OnDialog(Of frmGMSOrderEdit)(Sub(d)
                                          d.ComboBox2.Text = strRuns
                                          d.TextBox7.Text = "周末补货"
                                          ' MButton1 saves the request's header and gives it a
                                          ' number. The number is read straight away, because the
                                          ' item lines and the asserts depend on it.
                                          d.MButton1.PerformClick()
                                          strBill = d.m_strBillNo
                                          ' In the picker, the item filter is typed and pumped,
                                          ' then the first row is ticked with a count of 6, and
                                          ' Button3 adds it to the request.
                                          OnDialog(Of frmGMSItemSelList)(Sub(s)
                                                                              s.TextBox1.Text = strNo
                                                                              ProgramSession.Pump()
                                                                              s.ListView3.Items(0).Checked = True
                                                                              s.TextBox2.Text = "6"
                                                                              s.Button3.PerformClick()
                                                                              If s.Visible Then s.Close()
                                                                          End Sub)
                                          d.Button4.PerformClick()
                                          ' The item must appear exactly once among the request's
                                          ' lines.
                                          intLines = d.ListView1.Items.Cast(Of ListViewItem)().Count(Function(i) i.SubItems(1).Text = strNo)
                                          d.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = strNo).Selected = True
                                          ' The line's count is changed from 6 to 8 through
                                          ' Button5's line dialog before the request is submitted.
                                          OnDialog(Of frmGMSBillItemEdit)(Sub(e)
                                                                               e.TextBox1.Text = "8"
                                                                               e.Button1.PerformClick()
                                                                               If e.Visible Then e.Close()
                                                                           End Sub)
                                          d.Button5.PerformClick()
                                          ProgramSession.MessageAnswer = DialogResult.Yes
                                          ' Button1 submits the request, with the confirmation
                                          ' answered Yes.
                                          d.Button1.PerformClick()
                                          ProgramSession.MessageAnswer = DialogResult.OK
                                          If d.Visible Then d.Close()
                                      End Sub)
        frmList.Button4.PerformClick()
        ProgramSession.Pump()
        Assert.Equal(1, intLines)
        Assert.Equal(1L, CLng(Scalar("SELECT BillState FROM CGS_Bill_Inform WHERE Bill_No='" & strBill & "'")))
        ' submitted: what is sent is what was asked for
        Assert.Equal("8|8|3", String.Join("|", GetDateSet("SELECT CGS_Count,Send_Count,Item_Price FROM CGS_Bill_Item WHERE Bill_No='" & strBill & "'", False, False).Tables(0).Rows(0).ItemArray))
        Dim frm As frmGMSReport = DirectCast(ProgramSession.OpenFromMenu(GetType(frmGMSReport)), frmGMSReport)
        frm.TextBox1.Text = strNo
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Dim itm As ListViewItem = Items(frm.ListView1).First(Function(i) i.SubItems(1).Text = strBill)
        ' The report row for the bill shows the item, 8 asked, 8 sent, the price 3 and 8 × 3 = 24.
        Assert.Equal({strNo, "8", "8", "3", "24"}, {itm.SubItems(2).Text, itm.SubItems(6).Text, itm.SubItems(7).Text, itm.SubItems(8).Text, itm.SubItems(9).Text})
        frm.Close()
        frmList.Close()
    End Sub

    <Fact>
    Public Sub SupplyRequestListShowsANewRequestWithTheSearchBoxEmpty()
        Dim strRuns As String = NewNo("班")
        BasicItem("配送营业班次", strRuns)
        Dim frmList As frmGMSOrderInform = DirectCast(ProgramSession.OpenFromMenu(GetType(frmGMSOrderInform)), frmGMSOrderInform)
        Dim strBill As String = ""
        OnDialog(Of frmGMSOrderEdit)(Sub(d)
                                          d.ComboBox2.Text = strRuns
                                          d.MButton1.PerformClick()
                                          strBill = d.m_strBillNo
                                          d.Close()
                                      End Sub)
        frmList.Button4.PerformClick()
        ProgramSession.Pump()
        Assert.NotEqual("", strBill)
        ' After the new request is saved, the search box must still be empty, and the list must
        ' show the request with its shift in column 5.
        Assert.Equal("", frmList.TextBox1.Text)
        Dim itm As ListViewItem = Items(frmList.ListView1).Single(Function(i) i.Text = strBill)
        Assert.Equal(strRuns, itm.SubItems(5).Text)
        frmList.Close()
    End Sub

    ''' <summary>A new loan from frmLendOutList: the room picker opens by itself, then the item and the count.</summary>
    Private Shared Sub Lend(ByVal frmList As frmLendOutList, ByVal strRoom As String, ByVal strItem As String, ByVal intCount As Integer)
        ' Pressing ButtonX5 opens the room picker without anything else being clicked. Its handler
        ' picks the room, then arms the edit dialog's handler before Button2 leads on to it.
        OnDialog(Of frmOrderRoomSelList)(Sub(r)
                                              r.TextBox1.Text = strRoom
                                              r.Button3.PerformClick()
                                              r.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = strRoom).Selected = True
                                              r.Button2.PerformClick()
                                              OnDialog(Of frmLendOutEdit)(Sub(d)
                                                                               ' Inside the edit dialog, the item picker's handler
                                                                               ' is armed before ButtonX1 opens it. The count is
                                                                               ' typed only once the item has been picked.
                                                                               OnDialog(Of frmLendOutItemSel)(Sub(s)
                                                                                                                   s.ListView1.Items.Cast(Of ListViewItem)().First(Function(i) i.Text = strItem).Selected = True
                                                                                                                   s.Button1.PerformClick()
                                                                                                               End Sub)
                                                                               d.ButtonX1.PerformClick()
                                                                               d.TextBox4.Text = intCount.ToString
                                                                               d.Button1.PerformClick()
                                                                               ' A refused loan leaves the dialog open. Closing it
                                                                               ' lets the list's ButtonX5 return.
                                                                               If d.Visible Then d.Close()
                                                                           End Sub)
                                          End Sub)
        frmList.ButtonX5.PerformClick()
        ProgramSession.Pump()
    End Sub

    <Fact>
    Public Sub RentalItemIsLentToAGuestWithinItsStockAtItsPrices()
        Dim frmItems As frmLendOutItem = DirectCast(ProgramSession.OpenFromMenu(GetType(frmLendOutItem)), frmLendOutItem)
        Dim strItem As String = NewNo("熨斗")
        OnDialog(Of frmLendOutItemEdit)(Sub(d)
                                             ' The boxes are read back through the loan row:
                                             ' TextBoxX2 holds the damage price 80.5, TextBoxX6
                                             ' the fee 12.5, and TextBoxX3 the 2 items in stock.
                                             d.TextBoxX1.Text = strItem
                                             d.TextBoxX2.Text = "80.5"
                                             d.TextBoxX3.Text = "2"
                                             d.TextBoxX6.Text = "12.5"
                                             d.Button1.PerformClick()
                                             If d.Visible Then d.Close()
                                         End Sub)
        frmItems.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Assert.Contains(Items(frmItems.ListView1), Function(i) i.Text = strItem)
        frmItems.Close()
        Dim strRoom As String = NewNo("L")
        Dim strBListNo As String = NewStay(strRoom, "褚三")
        Dim frm As frmLendOutList = DirectCast(ProgramSession.OpenFromMenu(GetType(frmLendOutList)), frmLendOutList)
        ' Two items are lent, which is all of the stock.
        Lend(frm, strRoom, strItem, 2)
        ' the loan keeps the item's damage price and fee as entered, cents and all
        Assert.Equal("2|12.5|80.5|褚三|" & strBListNo & "|0", String.Join("|", GetDateSet("SELECT LendOutCount,ItemValue,ItemPrice,Custom_Name,BListNo,LendOutState FROM TR_LendOut_List WHERE Room_No='" & strRoom & "'", False, False).Tables(0).Rows(0).ItemArray))
        Assert.Equal(2L, CLng(Scalar("SELECT LendCount FROM TR_LendOut_Item WHERE ItemName='" & strItem & "'")))
        ' all lent out: the next one is refused
        ProgramSession.Messages.Clear()
        ' A third item is asked for while both are out. The loan is refused and there is still one
        ' loan for the room.
        Lend(frm, strRoom, strItem, 1)
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("库存数不足"))
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_LendOut_List WHERE Room_No='" & strRoom & "'")))
        ' a negative count is refused too: no loan, and the item's lent count stays
        Lend(frm, strRoom, strItem, -1)
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_LendOut_List WHERE Room_No='" & strRoom & "'")))
        Assert.Equal(2L, CLng(Scalar("SELECT LendCount FROM TR_LendOut_Item WHERE ItemName='" & strItem & "'")))
        frm.DateTime1.Value = Now.Date
        frm.DateTime2.Value = Now.Date.AddHours(23.99)
        ' The list is filtered on the room, so Single finds the one loan.
        frm.TextBoxX1.Text = strRoom
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Dim itm As ListViewItem = Items(frm.ListView1).Single()
        Assert.Equal({strRoom, "褚三", strItem, "2"}, {itm.SubItems(3).Text, itm.SubItems(4).Text, itm.SubItems(5).Text, itm.SubItems(6).Text})
        itm.Selected = True
        Dim strState As String = ""
        OnDialog(Of frmLendOutEdit)(Sub(d)
                                         ' The loan's state text is read before the dialog is
                                         ' closed; an open loan shows 未归还.
                                         strState = d.LabelT6.Text
                                         d.Close()
                                     End Sub)
        frm.ButtonX4.PerformClick()
        ProgramSession.Pump()
        Assert.Equal("未归还", strState)
        frm.Close()
    End Sub

    <Fact>
    Public Sub RentalRoomPickerListsTheInHouseRoomsBeforeAnythingIsTyped()
        Dim strRoom As String = NewNo("L")
        Dim strBListNo As String = NewStay(strRoom, "韩五")
        Dim frm As frmLendOutList = DirectCast(ProgramSession.OpenFromMenu(GetType(frmLendOutList)), frmLendOutList)
        Dim strPicked As String = ""
        OnDialog(Of frmOrderRoomSelList)(Sub(r)
                                              ' No filter is typed. If the room is not listed, the
                                              ' picker is closed and strPicked stays empty, which
                                              ' the final assert then reports.
                                              Dim itm As ListViewItem = r.ListView1.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(i) i.SubItems(1).Text = strRoom)
                                              If itm Is Nothing Then
                                                  r.Close()
                                              Else
                                                  itm.Selected = True
                                                  r.Button2.PerformClick()
                                              End If
                                              OnDialog(Of frmLendOutEdit)(Sub(d)
                                                                               ' LabelT1 shows the picked room and carries the
                                                                               ' stay's bill line in its Tag.
                                                                               strPicked = d.LabelT1.Text & "|" & CStr(d.LabelT1.Tag)
                                                                               d.Close()
                                                                           End Sub)
                                          End Sub)
        frm.ButtonX5.PerformClick()
        ProgramSession.Pump()
        frm.Close()
        Assert.Equal(strRoom & "|" & strBListNo, strPicked)
    End Sub

    <Fact>
    Public Sub BreakfastReportCountsTheIncludedAndTheServedBreakfastsOfTheStays()
        ProgramSession.Start()
        Dim strRoom As String = NewNo("F")
        Dim strOrder As String = NewNo("B")
        Dim strFmt As String = "yyyy-MM-dd HH:mm:ss"
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,Chain_No,TempFlag,Custom_Type) VALUES('" & strOrder & "',1,'" & Chain & "',0,'散客')", False))
        ' The room line has Breakfast 2 and Man_Count 2. It starts a day back and runs three days
        ' ahead, so the stay covers today.
        Assert.True(RunCommSql("INSERT INTO TR_Order_Room_List(Order_No,Room_No,Man_Name,Room_Type,Room_BillState,Breakfast,Man_Count,Sited_TimeFlag,Sited_FreeFlag,Sited_LongFlag,SelectRoomTime,Cancel_Date) VALUES('" &
            strOrder & "','" & strRoom & "','卫四','标准间',2,2,2,0,0,0,'" & Now.AddDays(-1).ToString(strFmt) & "','" & Now.AddDays(3).ToString(strFmt) & "')", False))
        Dim strBListNo As String = CStr(Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strOrder & "'"))
        ' two vouchers for today; one is used at the restaurant
        For k As Integer = 1 To 2
            Assert.True(RunCommSql("INSERT INTO TR_Room_BreakFast_List(Chain_No,Order_No,Room_No,RoomManName,Meal_Date,PrintTimes,UsedFlag,TradeTime,UserName,BListNo) VALUES('" & Chain & "','" & strOrder & "','" & strRoom & "','卫四','" & Now.ToString("yyyy-MM-dd") & "',1,0,GETDATE(),'admin'," & strBListNo & ")", False))
        Next
        ' MAX picks the second of the two vouchers, and that is the one used.
        Dim lngVoucher As Long = CLng(Scalar("SELECT MAX(ListNo) FROM TR_Room_BreakFast_List WHERE Order_No='" & strOrder & "'"))
        Dim frmUse As frmBreakFastLock = Shown(New frmBreakFastLock)
        ' The voucher code ends with the stay's bill line, as it must for a voucher tied to that
        ' stay.
        Assert.Contains("成功", frmUse.UseBreakFastCode("BRF:" & lngVoucher.ToString("00000000") & "42" & strBListNo))
        frmUse.Close()
        Dim frm As frmBreakFastTJ = DirectCast(ProgramSession.OpenFromMenu(GetType(frmBreakFastTJ)), frmBreakFastTJ)
        frm.DateTime1.Value = Now.AddHours(-1)
        frm.TextBox1.Text = strRoom
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        ' the stay and the totals row: breakfasts included, guests, breakfasts served
        Assert.Equal(2, frm.ListView1.Items.Count)
        Assert.Equal({strOrder, strRoom, "卫四"}, {frm.ListView1.Items(0).Text, frm.ListView1.Items(0).SubItems(1).Text, frm.ListView1.Items(0).SubItems(9).Text})
        Dim itmSum As ListViewItem = frm.ListView1.Items(1)
        Assert.Equal({"合计:", "2", "2", "1"}, {itmSum.Text, itmSum.SubItems(11).Text, itmSum.SubItems(12).Text, itmSum.SubItems(13).Text})
        frm.Close()
    End Sub

    <Fact>
    Public Sub CancelledRepairGivesTheRoomBackItsStateBefore()
        Dim strRoom As String = RepairRoom(3)
        ' the room was locked when it was put under repair
        Assert.True(RunCommSql("EXECUTE TR_SetRoomState '" & strRoom & "',7,2,'admin','','" & Chain & "','锁房',0,0", False))
        Dim frmNew As frmRoomFaultEdit = Shown(New frmRoomFaultEdit With {.m_strRoomNo = strRoom, .m_strListNo = ""})
        frmNew.Button2.PerformClick()
        ProgramSession.Pump()
        ' The room goes to 6 while under repair, the same as in the repair test.
        Assert.Equal(6L, CLng(Scalar("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='" & strRoom & "'")))
        ProgramSession.MessageAnswer = DialogResult.Yes
        Dim frm As frmRoomFaultEdit = Shown(New frmRoomFaultEdit With {.m_strRoomNo = strRoom, .m_strListNo = ""})
        ' Button4 cancels the open repair, with the question answered Yes.
        frm.Button4.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        ' A cancelled repair ends with BillState 2, unlike 1 for a repair that was finished. The
        ' room returns to 7, the state it had before, rather than to 5, the state a finished
        ' repair leaves.
        Assert.Equal(2L, CLng(Scalar("SELECT BillState FROM TR_Room_Fault_List WHERE Room_No='" & strRoom & "'")))
        Assert.Equal(7L, CLng(Scalar("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='" & strRoom & "'")))
    End Sub
End Class
