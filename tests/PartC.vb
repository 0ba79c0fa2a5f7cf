' Part C: management reports. The outlets' bill tables are written here with SQL, as the outlets'
' own systems write them; the reports are opened from frmMain's menu.
Public Class PartCTests

    Private Shared Function Sql(ByVal p_strSql As String) As DataTable
        Dim ds As DataSet = GetDateSet(p_strSql, False, False)
        Assert.NotNull(ds)
        Return ds.Tables(0)
    End Function

    Private Shared Function Cells(ByVal p_lv As ListView, ByVal p_strFirst As String) As String()
        For Each lvi As ListViewItem In p_lv.Items
            If lvi.Text = p_strFirst Then
                Return lvi.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>Calls a member of the program's form that its Designer or the framework joins to an event.</summary>
    Private Shared Function CallMember(ByVal p_obj As Object, ByVal p_name As String, ByVal ParamArray p_args() As Object) As Object
        Return p_obj.GetType().GetMethod(p_name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).Invoke(p_obj, p_args)
    End Function

    ''' <summary>
    ''' Opens a report window from frmMain's menu. frmMain's own window is not created in the tests (its
    ''' Load is the licence check), so Windows Forms never creates its MDI children and never raises
    ''' their Load: it is raised here as the window's first showing raises it.
    ''' </summary>
    Private Shared Function OpenReport(Of T As Form)() As T
        Dim frm As T = CType(ProgramSession.OpenFromMenu(GetType(T)), T)
        Assert.True(frm IsNot Nothing, String.Join(" | ", ProgramSession.Messages))
        If Not frm.IsHandleCreated Then CallMember(frm, "OnLoad", EventArgs.Empty)
        ProgramSession.Pump()
        Return frm
    End Function

    Private Shared Function Headers(ByVal p_lv As ListView) As String()
        Return p_lv.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text).ToArray()
    End Function

    ' Two restaurant bills of yesterday (server date), one paid in two ways, in two departments.
    Private Shared Sub WriteMealBills(ByVal p_strPrefix As String)
        Dim strDay As String = GetServerDate().Date.AddDays(-1).ToString("yyyy-MM-dd") & " 12:30:00"
        Dim strChain As String = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        Assert.True(RunCommSql("INSERT INTO GXIFM_Meal_Bill (Bill_No,Reckoning_Date,AllBillRate,Consum_Server,Meal_Type,Consum_Fact,Custom_Count,Depart_Name,Chain_No,Table_No,Consum_Sum) VALUES ('" &
            p_strPrefix & "1','" & strDay & "',0,0,'午餐',120,4,'中餐厅','" & strChain & "','A01',120)", False))
        Assert.True(RunCommSql("INSERT INTO GXIFM_Meal_Bill (Bill_No,Reckoning_Date,AllBillRate,Consum_Server,Meal_Type,Consum_Fact,Custom_Count,Depart_Name,Chain_No,Table_No,Consum_Sum) VALUES ('" &
            p_strPrefix & "2','" & strDay & "',5,0,'晚餐',50,2,'西餐厅','" & strChain & "','B02',55)", False))
        Assert.True(RunCommSql("INSERT INTO GXIFM_Reckon_List (PayForType,PayForVal,Bill_No) VALUES ('现金',100,'" & p_strPrefix & "1')", False))
        Assert.True(RunCommSql("INSERT INTO GXIFM_Reckon_List (PayForType,PayForVal,Bill_No) VALUES ('挂账',20,'" & p_strPrefix & "1')", False))
        Assert.True(RunCommSql("INSERT INTO GXIFM_Reckon_List (PayForType,PayForVal,Bill_No) VALUES ('现金',50,'" & p_strPrefix & "2')", False))
    End Sub

    <Fact>
    Public Sub MealReport_ShowsBillsByPayTypeFromMenu()
        ProgramSession.Start()
        Assert.True(RunCommSql("DELETE FROM GXIFM_Reckon_List", False)) : Assert.True(RunCommSql("DELETE FROM GXIFM_Meal_Bill", False))
        WriteMealBills("M")
        Dim frm As frmGPMealReport = OpenReport(Of frmGPMealReport)()
        Try
            ' The window opens on yesterday's takings by bill and pay type.
            Assert.Equal(New String() {"单号", "挂账", "现金", "合计"}, Headers(frm.ListView1))
            Assert.Equal(New String() {"M1", "20", "100", "120"}, Cells(frm.ListView1, "M1"))
            Assert.Equal(New String() {"M2", "", "50", "50"}, Cells(frm.ListView1, "M2"))
            Assert.Equal(New String() {"合计", "20", "150", "170"}, Cells(frm.ListView1, "合计"))
            ' The pay-type page sums each way of payment.
            frm.SuperTabControl1.SelectedTabIndex = 2
            ProgramSession.Pump()
            Assert.Equal("150", Cells(frm.ListView3, "现金")(1))
            ' The bill list shows each bill with its payments.
            frm.SuperTabControl1.SelectedTabIndex = 1
            ProgramSession.Pump()
            Dim row As String() = Cells(frm.ListView2, "M1")
            Assert.Equal("A01", row(1))
            Assert.Equal("挂账:20,现金:100", row(14))
            Assert.Equal("中餐厅", row(15))
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub MealReport_DepartmentAndDatesFilterTheBills()
        ProgramSession.Start()
        Assert.True(RunCommSql("DELETE FROM GXIFM_Reckon_List", False)) : Assert.True(RunCommSql("DELETE FROM GXIFM_Meal_Bill", False))
        WriteMealBills("D")
        Dim frm As frmGPMealReport = OpenReport(Of frmGPMealReport)()
        Try
            ' The departments come from the bills.
            Assert.Contains("西餐厅", frm.ComboBoxD1.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            frm.ComboBoxD1.Text = "西餐厅"
            CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
            ProgramSession.Pump()
            Assert.Null(Cells(frm.ListView1, "D1"))
            Assert.Equal(New String() {"单号", "现金", "合计"}, Headers(frm.ListView1))
            Assert.Equal(New String() {"合计", "50", "50"}, Cells(frm.ListView1, "合计"))
            ' A range that ends before the bills' day shows none of them.
            frm.ComboBoxD1.Text = "<所有>"
            frm.DateTime2.Value = frm.DateTime1.Value.AddDays(-1)
            CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
            ProgramSession.Pump()
            Assert.Equal(1, frm.ListView1.Items.Count)
            Assert.Equal(New String() {"合计", "0"}, Cells(frm.ListView1, "合计"))
        Finally
            frm.Close()
        End Try
    End Sub

    ' The plan rows for a month and for January of its year (what the plan list creates for a chain).
    Private Shared Sub WritePlanRows(ByVal p_strItem As String)
        Dim strChain As String = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        Assert.True(RunCommSql("DELETE FROM TR_RepHotelPlan", False))
        Assert.True(RunCommSql("INSERT INTO TR_RepHotelPlan (ItemName,MonthVal,YearVal,Chain_No,HotelMonth,OrderID) VALUES ('" & p_strItem & "',1000,0,'" & strChain & "','2024-06-01',1)", False))
        Assert.True(RunCommSql("INSERT INTO TR_RepHotelPlan (ItemName,MonthVal,YearVal,Chain_No,HotelMonth,OrderID) VALUES ('" & p_strItem & "',900,12000,'" & strChain & "','2024-01-01',1)", False))
    End Sub

    Private Shared Function OpenPlanEdit(ByVal p_strItem As String) As frmReportPlanSetEdit
        ' As frmReportPlanSet opens it for a selected row of June 2024.
        Dim frm As New frmReportPlanSetEdit
        frm.m_strMontyDay = "2024-06"
        frm.m_strItemName = p_strItem
        frm.m_fltMonthVal = 1000
        frm.m_fltYearVal = 12000
        frm.Show()
        ProgramSession.Pump()
        Return frm
    End Function

    <Fact>
    Public Sub PlanSetEdit_SavesMonthAndYearPlan()
        ProgramSession.Start()
        WritePlanRows("客房收入")
        Dim frm As frmReportPlanSetEdit = OpenPlanEdit("客房收入")
        Assert.Equal("1000", frm.TextBoxX1.Text)
        Assert.Equal("12000", frm.TextBoxX2.Text)
        frm.TextBoxX1.Text = "5000.5"
        frm.TextBoxX2.Text = "60000"
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Assert.True(frm.m_blnUpdateFlag)
        Dim t As DataTable = Sql("SELECT HotelMonth,MonthVal,YearVal FROM TR_RepHotelPlan ORDER BY HotelMonth")
        Assert.Equal(900.0, CDbl(t.Rows(0)("MonthVal")))
        Assert.Equal(60000.0, CDbl(t.Rows(0)("YearVal")))
        Assert.Equal(5000.5, CDbl(t.Rows(1)("MonthVal")))
        Assert.Equal(0.0, CDbl(t.Rows(1)("YearVal")))
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub PlanSetEdit_RefusesAValueThatIsNoNumber()
        ProgramSession.Start()
        WritePlanRows("餐饮收入")
        Dim frm As frmReportPlanSetEdit = OpenPlanEdit("餐饮收入")
        ProgramSession.Messages.Clear()
        frm.TextBoxX1.Text = "5千"
        frm.ButtonX1.PerformClick()
        ProgramSession.Pump()
        Assert.False(frm.m_blnUpdateFlag)
        Assert.True(frm.Visible)
        Assert.Contains(ProgramSession.Messages, Function(m) m.Contains("数字"))
        Assert.Equal(1000.0, CDbl(Sql("SELECT MonthVal FROM TR_RepHotelPlan WHERE HotelMonth='2024-06-01'").Rows(0)(0)))
        frm.Close()
        frm.Dispose()
    End Sub
    <Fact>
    Public Sub BillItemReport_ListsTheOrdersChargesOfTheDay()
        ProgramSession.Start()
        Dim frm As frmReportBillItemTJ = OpenReport(Of frmReportBillItemTJ)()
        Try
            ' An in-house order with a room charge inside the report's day, as check-in and the night audit leave them.
            Dim strNo As String = "C" & Now.ToString("HHmmssfff")
            Dim strTime As String = frm.DateTime1.Value.AddMinutes(5).ToString("yyyy-MM-dd HH:mm:ss")
            Dim strChain As String = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
            Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,SelRoomState,Chain_No,Custom_Name,MadeTime,CheckInTime,TempFlag) VALUES('" &
                strNo & "',1,1,'" & strChain & "','客人" & strNo & "','" & strTime & "','" & strTime & "',0)", False))
            Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Price,Item_Count,Item_Value,PayFor_Type,PayFor_Value," &
                "Credit_Flag,CheckOk,PayOtherListNo,PayUpListNo) VALUES('" & strNo & "',1,1,'8101','" & strTime & "','admin','FF','房费','房费',268,1,268,'',0,0,0,0,0)", False))
            frm.TextBox1.Text = strNo
            ' A room charge is no stock item: with "stock items only" checked the report leaves it out.
            frm.CheckBox1.Checked = True
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            Assert.Null(Cells(frm.ListView1, strTime))
            frm.CheckBox1.Checked = False
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            Dim row As String() = Cells(frm.ListView1, strTime)
            Assert.NotNull(row)
            Assert.Equal(New String() {"admin", strNo, "8101", "房费", "268", "1", "268"}, row.Skip(1).Take(7).ToArray())
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub HotelDayReport_ShowsTheDaysRowsSavedByTheNightAudit()
        ProgramSession.Start()
        ' A charge on the hotel day before the current one, as the front desk leaves it.
        Dim datDay As Date = GetHotelSystemDate().Date.AddDays(-1)
        Dim strNo As String = "R" & Now.ToString("HHmmssfff")
        Dim strItem As String = "日报" & strNo
        Dim strTime As String = datDay.ToString("yyyy-MM-dd") & " 12:00:00"
        Dim strChain As String = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,SelRoomState,Chain_No,Custom_Name,MadeTime,CheckInTime,TempFlag) VALUES('" &
            strNo & "',1,1,'" & strChain & "','客人" & strNo & "','" & strTime & "','" & strTime & "',0)", False))
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Price,Item_Count,Item_Value,PayFor_Type,PayFor_Value," &
            "Credit_Flag,CheckOk,PayOtherListNo,PayUpListNo) VALUES('" & strNo & "',1,1,'8101','" & strTime & "','admin','ZZ','" & strItem & "','杂项',75.5,1,75.5,'',0,0,0,0,0)", False))
        ' The night audit's "make the reports again" dialog saves the day's report rows.
        Dim dlg As New frmNightCheckReReport
        dlg.m_datHotelDate = GetHotelSystemDate()
        dlg.Show()
        ProgramSession.Pump()
        Try
            Assert.Equal(datDay, dlg.DateTimeA1.Value.Date)
            CallMember(dlg, "ButtonA1_Click", dlg.ButtonA1, EventArgs.Empty)
            ProgramSession.Pump()
            Assert.Contains("营业日报OK", dlg.ListView1.Items(0).Text)
        Finally
            dlg.Close()
            dlg.Dispose()
        End Try
        Dim frm As frmReportHotelDayReport = OpenReport(Of frmReportHotelDayReport)()
        Try
            Assert.Equal(datDay, frm.DateTime1.Value.Date)
            frm.CheckBoxX9.Checked = True
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            ' The item's line under "takings by item" shows the day's value.
            Dim row As String() = Cells(frm.ListView1, "  " & strItem)
            Assert.NotNull(row)
            Assert.Equal("75.5", row(1))
            ' Leaving the takings-by-item section out drops the line.
            frm.CheckBoxX9.Checked = False
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            Assert.Null(Cells(frm.ListView1, "  " & strItem))
            Assert.True(frm.ListView1.Items.Count > 0)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RoomStateTJ_CountsTheRoomsOfABuildingByState()
        ProgramSession.Start()
        ' A building of three rooms entered through the setup forms; one is put under repair.
        Dim strTag As String = Now.ToString("mmssf")
        Dim strType As String = "统" & strTag
        Dim strBuild As String = "楼" & strTag
        Dim strPrefix As String = "C" & Now.ToString("ssf")
        PartFTests.AddRoomType(strType, 200)
        PartFTests.AddBuilding(strBuild)
        PartFTests.AddRooms(strBuild, strType, strPrefix, 1, 1, 3)
        Assert.True(RunCommSql("UPDATE TR_Room_Inform SET Room_State=6 WHERE Room_No='" & strPrefix & "102'", False))
        Dim frm As frmReportRoomStateTJ = OpenReport(Of frmReportRoomStateTJ)()
        Try
            Assert.Contains(strBuild, frm.ComboBox1.Items.Cast(Of Object).Select(Function(o) o.ToString()))
            frm.ComboBox1.Text = strBuild
            CallMember(frm, "RefreshItemTJ")
            Dim lines As String() = frm.ListView2.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.Trim()).ToArray()
            Assert.Equal(New String() {"空房:<2间>", strPrefix & "101, " & strPrefix & "103", "维修房:<1间>", strPrefix & "102"}, lines.Take(4).ToArray())
        Finally
            frm.Close()
        End Try
    End Sub

    ''' <summary>Checks guest p_strName into room p_strRoom through frmCheckInEdit, as the front desk's walk-in does.</summary>
    Private Shared Function WalkIn(ByVal p_strRoom As String, ByVal p_strName As String) As Boolean
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                For Each f As Form In Application.OpenForms
                    If TypeOf f Is frmCheckInEdit AndAlso f.Visible Then
                        tmr.Stop()
                        tmr.Dispose()
                        Dim dlg As frmCheckInEdit = CType(f, frmCheckInEdit)
                        ProgramSession.Pump(Function() dlg.LabelR1.Text.Contains(p_strRoom), 5000)
                        dlg.TextBoxM1.Text = p_strName
                        dlg.TextBoxM4.Text = "13800000000"
                        dlg.TextBox1.Text = "1"
                        CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                        ProgramSession.Pump()
                        dlg.Close()
                        Exit For
                    End If
                Next
            End Sub
        tmr.Start()
        Return ShowCheckInEdit("", "", p_strRoom, True, "", False)
    End Function

    <Fact>
    Public Sub DayComeIn_ListsTheDaysArrival()
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssf")
        Dim strType As String = "到" & strTag
        Dim strBuild As String = "到楼" & strTag
        Dim strPrefix As String = "D" & Now.ToString("ssf")
        PartFTests.AddRoomType(strType, 180)
        PartFTests.AddBuilding(strBuild)
        PartFTests.AddRooms(strBuild, strType, strPrefix, 1, 1, 2)
        Dim strGuest As String = "到客" & strTag
        Assert.True(WalkIn(strPrefix & "101", strGuest), String.Join(" | ", ProgramSession.Messages))
        Dim frm As frmReportDayComeIn = OpenReport(Of frmReportDayComeIn)()
        Try
            ' The report day runs from the night-audit time to the same time next day.
            Dim datNow As Date = GetServerDate()
            Dim datDay As Date = datNow.Date
            If datNow.TimeOfDay < frm.DateTime2.Value.TimeOfDay Then datDay = datDay.AddDays(-1)
            frm.DateTime1.Value = datDay
            frm.TextBox1.Text = strGuest
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            Dim row As ListViewItem = frm.ListView1.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems.Count > 1 AndAlso i.SubItems(1).Text = strPrefix & "101")
            Assert.NotNull(row)
            Assert.Equal("入住", row.SubItems(2).Text)
            ' The day before holds no such arrival.
            frm.DateTime1.Value = datDay.AddDays(-1)
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            Assert.DoesNotContain(frm.ListView1.Items.Cast(Of ListViewItem), Function(i) i.SubItems.Count > 1 AndAlso i.SubItems(1).Text = strPrefix & "101")
        Finally
            frm.Close()
        End Try
    End Sub

    ' ---- g5
    ' One walk-in with a deposit, entered through the front desk's check-in and deposit dialogs, shared by the report tests below.
    Private Shared m_strG5Room As String, m_strG5OutRoom As String, m_strG5FreeRoom As String, m_strG5Guest As String, m_strG5Item As String, m_strG5Order As String

    Private Shared Sub G5Stay()
        ProgramSession.Start()
        If m_strG5Order IsNot Nothing Then Exit Sub
        Dim strTag As String = Now.ToString("mmssf")
        Dim strType As String = "报" & strTag
        Dim strBuild As String = "报楼" & strTag
        Dim strPrefix As String = "G" & Now.ToString("ssf")
        PartFTests.AddRoomType(strType, 233)
        PartFTests.AddBuilding(strBuild)
        PartFTests.AddRooms(strBuild, strType, strPrefix, 1, 1, 3)
        m_strG5Room = strPrefix & "101"
        m_strG5Guest = "报客" & strTag
        m_strG5Item = "报水" & strTag
        Assert.True(WalkIn(m_strG5Room, m_strG5Guest), String.Join(" | ", ProgramSession.Messages))
        Dim row As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & m_strG5Room & "'").Rows(0)
        Dim dlg As New frmConsumeEditB With {.m_strOrderNo = row("Order_No").ToString, .m_strRoomNo = m_strG5Room, .m_strBListNo = row("ListNo").ToString,
            .m_strListNo = "0", .m_strListNo2 = "0", .m_strItemName = "预付款"}
        dlg.Show()
        ProgramSession.Pump()
        dlg.TextBox1.Text = "150"
        dlg.ComboBox1.Text = "现金"
        dlg.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(dlg.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        ' A charge on the stay.
        G5Charge(row("Order_No").ToString, m_strG5Room, row("ListNo").ToString, m_strG5Item, 20)
        m_strG5Order = row("Order_No").ToString
        ' A third guest, in room 103 for two hours with no charge, checked out and settled: a stay "settled with no charge".
        m_strG5FreeRoom = strPrefix & "103"
        Assert.True(WalkIn(m_strG5FreeRoom, m_strG5Guest & "零"), String.Join(" | ", ProgramSession.Messages))
        Dim rowF As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & m_strG5FreeRoom & "'").Rows(0)
        Assert.True(RunCommSql("UPDATE TR_Order_Room_List SET SelectRoomTime='" & GetServerDate().AddHours(-2).ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE ListNo=" & rowF("ListNo").ToString, False))
        Assert.True(RunCommSql("EXECUTE TR_CancelOrderRoom '" & rowF("Order_No").ToString & "'," & rowF("ListNo").ToString & ",'admin','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'", True, False, False))
        Dim dlgR As New frmOrderReckon With {.m_strOrderNo = rowF("Order_No").ToString, .m_strRoomNo = m_strG5FreeRoom, .m_strBListNo = rowF("ListNo").ToString, .m_strDefCustomNo = "", .m_strDefVipSubNo = ""}
        dlgR.Show()
        ProgramSession.Pump()
        dlgR.ComboBox1.Text = "现金"
        dlgR.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(dlgR.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        ' A second guest of the same search name, checked out of room 102 at once (the procedure the guest account's room checkout runs).
        m_strG5OutRoom = strPrefix & "102"
        Assert.True(WalkIn(m_strG5OutRoom, m_strG5Guest & "退"), String.Join(" | ", ProgramSession.Messages))
        Dim rowO As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & m_strG5OutRoom & "'").Rows(0)
        Assert.True(RunCommSql("EXECUTE TR_CancelOrderRoom '" & rowO("Order_No").ToString & "'," & rowO("ListNo").ToString & ",'admin','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'", True, False, False))
    End Sub


    ''' <summary>Posts a charge of an item (4 at a quarter of p_dblValue) as the guest account's "post a charge" opens the charge dialog;
    ''' an empty room and line post it on the order's own account.</summary>
    Private Shared Sub G5Charge(ByVal p_strOrder As String, ByVal p_strRoom As String, ByVal p_strLine As String, ByVal p_strItem As String, ByVal p_dblValue As Double)
        Dim dlgC As New frmConsumeEdit With {.m_blnIsNewFlag = True, .m_blnShowPayFor = False, .m_blnShowSocre = True, .m_strOrderNo = p_strOrder,
            .m_strRoomNo = p_strRoom, .m_strBListNo = p_strLine, .m_strListNo = "", .m_strItemName = ""}
        ' the item picker opens with it; the item is typed in instead, so the picker is closed
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is frmConsumeList AndAlso f.Visible Then tmr.Stop() : f.Close() : Exit For
                                 Next
                             End Sub
        tmr.Start()
        dlgC.Show()
        ProgramSession.Pump(Function() Not tmr.Enabled, 5000)
        tmr.Dispose()
        dlgC.TextBox1.Text = "SP01" : dlgC.TextBox2.Text = p_strItem : dlgC.TextBox3.Text = "商品" : dlgC.TextBox4.Text = "份"
        dlgC.TextBox5.Text = (p_dblValue / 4).ToString : dlgC.TextBox6.Text = "4" : dlgC.TextBox7.Text = p_dblValue.ToString
        ' the slip is not printed after the save (a setting of the program; its print window would wait for a person)
        Dim blnPrint As Boolean = main_ParamList.m_blnScoreAutoShowPrintFlag
        main_ParamList.m_blnScoreAutoShowPrintFlag = False
        Try
            dlgC.Button1.PerformClick()
            ProgramSession.Pump()
        Finally
            main_ParamList.m_blnScoreAutoShowPrintFlag = blnPrint
        End Try
        Assert.True(dlgC.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
    End Sub

    Private Shared Function Has(ByVal p_type As Type, ByVal p_strControl As String) As Boolean
        Return p_type.GetProperty(p_strControl, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public) IsNot Nothing
    End Function

    ' The reports of the day's stays, deposits and charges: each lists the row of the stay (0 the guest in house, 1 the one
    ' checked out, 2 the one settled with no charge), of the guest (3) or of the charged item (4) with its figure, and keeps it on a column click.
    <Theory>
    <InlineData(GetType(frmReportCheckInList), "Button1_Click", 0, "233")>
    <InlineData(GetType(frmReportCheckInPrice), "Button1_Click", 0, "233")>
    <InlineData(GetType(frmReportDispotList), "ButtonX1_Click", 0, "150")>
    <InlineData(GetType(frmReportBillValue), "Button1_Click", 0, "150")>
    <InlineData(GetType(frmReportDayCheckOut), "Button1_Click", 1, "233")>
    <InlineData(GetType(frmReportDayComeInOut), "Button1_Click", 1, "233")>
    <InlineData(GetType(frmReportAbnormalList), "Button1_Click", 2, "233")>
    <InlineData(GetType(frmReportGuestSitedPHB), "ButtonX1_Click", 3, "20")>
    <InlineData(GetType(frmReportHotelPHB), "Button1_Click", 4, "20")>
    <InlineData(GetType(frmReportHotelPHBMonth), "Button1_Click", 4, "20")>
    Public Sub ListReports_ShowTheStayWithItsFigure(ByVal p_type As Type, ByVal p_strRefresh As String, ByVal p_intRow As Integer, ByVal p_strFigure As String)
        G5Stay()
        Dim frm As Form = ProgramSession.OpenFromMenu(p_type)
        Assert.True(frm IsNot Nothing, String.Join(" | ", ProgramSession.Messages))
        Try
            If Not frm.IsHandleCreated Then CallMember(frm, "OnLoad", EventArgs.Empty)
            ProgramSession.Messages.Clear()
            ' today from midnight (the reports with a night-audit time take the time of day of the second picker)
            Dim strFrom As String = If(Has(p_type, "DateTime0"), "DateTime0", "DateTime1")
            If Has(p_type, "DateTime2") OrElse strFrom = "DateTime0" Then
                CType(CallMember(frm, "get_" & strFrom), DateTimePicker).Value = Now.Date
                CType(CallMember(frm, If(strFrom = "DateTime0", "get_DateTime1", "get_DateTime2")), DateTimePicker).Value = Now.Date.AddDays(1)
            End If
            If Has(p_type, "TextBox1") Then CType(CallMember(frm, "get_TextBox1"), TextBox).Text = m_strG5Guest
            CallMember(frm, p_strRefresh, Nothing, EventArgs.Empty)
            Dim lv As ListView = CType(CallMember(frm, "get_ListView1"), ListView)
            Dim strKey As String = {m_strG5Room, m_strG5OutRoom, m_strG5FreeRoom, m_strG5Guest, m_strG5Item}(p_intRow)
            Dim row As String() = G5RowOf(lv, strKey)
            Assert.True(row IsNot Nothing, G5Dump(lv))
            Assert.True(row.Contains(p_strFigure), String.Join(",", row))
            CallMember(frm, "ListView1_ColumnClick", lv, New ColumnClickEventArgs(1))
            Assert.NotNull(G5RowOf(lv, strKey))
            Assert.Empty(ProgramSession.Messages)
        Finally
            frm.Close()
        End Try
    End Sub

    Private Shared Function G5Dump(ByVal p_lv As ListView) As String
        Return String.Join(" | ", p_lv.Items.Cast(Of ListViewItem).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text.Trim()))))
    End Function

    ' A guest who came in on the day before the hotel date; the night audit's "make the reports again" saves that day;
    ' the daily report drills down to the day's stays, and the source report counts the room type's room let.
    <Fact>
    Public Sub DayReport_DrillsDownToTheDaysStays_AndSourceReportCountsTheRoomLet()
        ProgramSession.Start()
        Dim datDay As Date = GetHotelSystemDate().Date.AddDays(-1)
        Dim strTag As String = Now.ToString("mmssf")
        Dim strType As String = "源" & strTag
        Dim strBuild As String = "源楼" & strTag
        Dim strRoom As String = "S" & Now.ToString("ssf") & "101"
        PartFTests.AddRoomType(strType, 244)
        PartFTests.AddBuilding(strBuild)
        PartFTests.AddRooms(strBuild, strType, strRoom.Substring(0, strRoom.Length - 3), 1, 1, 1)
        Assert.True(WalkIn(strRoom, "源客" & strTag), String.Join(" | ", ProgramSession.Messages))
        Assert.True(RunCommSql("UPDATE TR_Order_Room_List SET SelectRoomTime='" & datDay.ToString("yyyy-MM-dd") & " 14:00:00' WHERE Room_No='" & strRoom & "'", False))
        ' and a charge on the order's own account, made on that day too
        Dim strOrder As String = Sql("SELECT Order_No FROM TR_Order_Room_List WHERE Room_No='" & strRoom & "'").Rows(0)(0).ToString
        Dim strItem As String = "主账" & strTag
        G5Charge(strOrder, "", "", strItem, 36)
        Assert.True(RunCommSql("UPDATE TR_Consume_List SET TradeTime='" & datDay.ToString("yyyy-MM-dd") & " 15:00:00' WHERE Order_No='" & strOrder & "' AND Item_Name='" & strItem & "'", False))
        Dim dlg As New frmNightCheckReReport With {.m_datHotelDate = GetHotelSystemDate()}
        dlg.Show()
        ProgramSession.Pump()
        CallMember(dlg, "ButtonA1_Click", dlg.ButtonA1, EventArgs.Empty)
        ProgramSession.Pump()
        Assert.Contains("住房统计OK", dlg.ListView1.Items(0).Text)
        dlg.Close()
        dlg.Dispose()
        Dim frmDay As frmReportHotelDayReport = OpenReport(Of frmReportHotelDayReport)()
        Dim frmList As frmReportHotelSitedList = Nothing
        Try
            ProgramSession.Messages.Clear()
            CallMember(frmDay, "Button4_Click", frmDay.Button4, EventArgs.Empty)
            frmList = Application.OpenForms.OfType(Of frmReportHotelSitedList).Concat(HotelRoomT6.My.MyProject.Forms.frmMain.MdiChildren.OfType(Of frmReportHotelSitedList)).FirstOrDefault()
            Assert.True(frmList IsNot Nothing, "no stay list")
            If Not frmList.IsHandleCreated Then CallMember(frmList, "OnLoad", EventArgs.Empty)
            ProgramSession.Pump(Function() G5RowOf(frmList.ListView1, strRoom) IsNot Nothing, 5000)
            Assert.Equal(datDay, frmList.DateTime1.Value.Date)
            Dim row As String() = G5RowOf(frmList.ListView1, strRoom)
            Assert.True(row IsNot Nothing, "stays: " & G5Dump(frmList.ListView1))
            Assert.True(row.Contains("244"), String.Join(",", row))
            CallMember(frmList, "ListView1_ColumnClick", frmList.ListView1, New ColumnClickEventArgs(2))
            Assert.NotNull(G5RowOf(frmList.ListView1, strRoom))
            ' The order-account line opens the day's order-account charges.
            Dim itmTemp As ListViewItem = frmList.ListView1.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems.Count > 1 AndAlso i.SubItems(1).Text = "临时帐")
            Assert.True(itmTemp IsNot Nothing, "stays: " & G5Dump(frmList.ListView1))
            itmTemp.Selected = True
            Dim rowBill As String() = Nothing
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     Dim f As frmReportBillItemList = Application.OpenForms.OfType(Of frmReportBillItemList).FirstOrDefault(Function(x) x.Visible)
                                     If f Is Nothing Then Exit Sub
                                     tmr.Stop()
                                     rowBill = G5RowOf(f.ListViewT1, strItem)
                                     If rowBill Is Nothing Then rowBill = {G5Dump(f.ListViewT1)}
                                     f.Close()
                                 End Sub
            tmr.Start()
            CallMember(frmList, "Button4_Click", frmList.Button4, EventArgs.Empty)
            tmr.Dispose()
            Assert.True(rowBill IsNot Nothing AndAlso rowBill.Contains("36"), If(rowBill Is Nothing, "no bill list", String.Join(",", rowBill)))
        Finally
            If frmList IsNot Nothing Then frmList.Close()
            frmDay.Close()
        End Try
        Dim frmSrc As frmReportHotelSource = OpenReport(Of frmReportHotelSource)()
        Try
            Assert.Equal(datDay, frmSrc.DateTime1.Value.Date)
            Dim row As String() = G5RowOf(frmSrc.ListView1, strType)
            Assert.True(row IsNot Nothing, "source: " & G5Dump(frmSrc.ListView1))
            ' the type's one room, let on the day at 244
            Assert.True(row.Skip(2).Take(3).SequenceEqual({"244", "1", "1"}), String.Join(",", row))
            Assert.Empty(ProgramSession.Messages)
        Finally
            frmSrc.Close()
        End Try
    End Sub

    Private Shared Function G5RowOf(ByVal p_lv As ListView, ByVal p_strCell As String) As String()
        For Each lvi As ListViewItem In p_lv.Items
            Dim s As String() = lvi.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(x) x.Text.Trim()).ToArray()
            If s.Contains(p_strCell) Then Return s
        Next
        Return Nothing
    End Function

    <Fact(Skip:="frmReportHotelMonthReport and frmReportHotelGroupTJ cannot open under Mono: their InitializeComponent calls Chart.BeginInit, which throws NotImplementedException (README, Known limits)")>
    Public Sub MonthAndGroupReports_OpenWithTheirCharts()
        ProgramSession.Start()
        For Each t As Type In {GetType(frmReportHotelMonthReport), GetType(frmReportHotelGroupTJ)}
            Assert.True(ProgramSession.OpenFromMenu(t) IsNot Nothing, t.Name & ": " & String.Join(" | ", ProgramSession.Messages))
        Next
    End Sub
End Class
