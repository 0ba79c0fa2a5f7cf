' Management reports. The outlets' bill tables are written here with SQL, as the outlets'
' own systems write them; the reports are opened from frmMain's menu.
Public Class ReportTests

    ''' <summary>Each test begins behind the program's start and login, whichever test ran first.</summary>
    Public Sub New()
        ProgramSession.Start()
    End Sub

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
            ' Bills with a blank and with no meal type are counted together under "其他" on the business page.
            Dim strDay As String = GetServerDate().Date.AddDays(-1).ToString("yyyy-MM-dd") & " 13:00:00"
            For Each strType As String In {"''", "NULL"}
                Dim strBill As String = If(strType = "NULL", "M4", "M3")
                Assert.True(RunCommSql("INSERT INTO GXIFM_Meal_Bill (Bill_No,Reckoning_Date,AllBillRate,Consum_Server,Meal_Type,Consum_Fact,Custom_Count,Depart_Name,Chain_No,Table_No,Consum_Sum) VALUES ('" &
                    strBill & "','" & strDay & "',0,0," & strType & ",30,2,'中餐厅','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','C03',30)", False))
                Assert.True(RunCommSql("INSERT INTO GXIFM_Reckon_List (PayForType,PayForVal,Bill_No) VALUES ('现金',30,'" & strBill & "')", False))
            Next
            CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
            frm.SuperTabControl1.SelectedTabIndex = 3
            ProgramSession.Pump()
            Dim intCol As Integer = Array.IndexOf(Headers(frm.ListView4), "其他")
            Assert.Equal(intCol, Array.LastIndexOf(Headers(frm.ListView4), "其他"))
            Assert.Equal("2", Cells(frm.ListView4, "单据数量")(intCol))
            Assert.Equal("60.0", Cells(frm.ListView4, "∑收款合计:")(intCol))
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
    Public Sub HotelDayReport_OnANewSetupEachFigureStandsUnderItsHeading()
        ProgramSession.Start()
        ' The night audit's "make the reports again" saves the rows of the day before the hotel date.
        Dim dlg As New frmNightCheckReReport With {.m_datHotelDate = GetHotelSystemDate()}
        dlg.Show()
        ProgramSession.Pump()
        CallMember(dlg, "ButtonA1_Click", dlg.ButtonA1, EventArgs.Empty)
        ProgramSession.Pump()
        dlg.Close()
        dlg.Dispose()
        ' A new setup: no choice of sections saved yet.
        Dim strKeep As String = main_ParamList.m_strHotelDayReportItem
        main_ParamList.m_strHotelDayReportItem = ""
        Dim frm As frmReportHotelDayReport = OpenReport(Of frmReportHotelDayReport)()
        Try
            ProgramSession.Pump(Function() frm.ListView1.Items.Count > 0, 10000)
            Assert.True(frm.ListView1.Items.Count > 0)
            ' The plan columns are on as designed: their headings stand over the rows' plan cells.
            Assert.True(frm.CheckBoxX25.Checked)
            Assert.Equal("本月计划", Headers(frm.ListView1)(3))
            Assert.All(frm.ListView1.Items.Cast(Of ListViewItem), Sub(i) Assert.Equal(frm.ListView1.Columns.Count, i.SubItems.Count))
        Finally
            frm.Close()
            main_ParamList.m_strHotelDayReportItem = strKeep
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
        SetupTests.AddRoomType(strType, 200)
        SetupTests.AddBuilding(strBuild)
        SetupTests.AddRooms(strBuild, strType, strPrefix, 1, 1, 3)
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
        SetupTests.AddRoomType(strType, 180)
        SetupTests.AddBuilding(strBuild)
        SetupTests.AddRooms(strBuild, strType, strPrefix, 1, 1, 2)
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
    ' ---- a stay moved to the next room and audited
    ' One stay of these tests' own, as the front desk leaves it: a room type, building and rooms entered
    ' through the setup forms, a walk-in through frmCheckInEdit (which logs its price), a move to the
    ' next room through frmRoomChange, and the night rows of the day before the hotel date saved by
    ' frmNightCheckReReport for a guest who came in on that day. {type, first room, room now, guest, order, day}
    Private Shared m_strMovedStay As String()

    Private Shared Function MovedStay() As String()
        If m_strMovedStay IsNot Nothing Then Return m_strMovedStay
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssf")
        Dim strType As String = "六" & strTag
        Dim strPrefix As String = "G" & Now.ToString("ssf")
        SetupTests.AddRoomType(strType, 188)
        SetupTests.AddBuilding("六楼" & strTag)
        SetupTests.AddRooms("六楼" & strTag, strType, strPrefix, 1, 1, 2)
        Dim strGuest As String = "六客" & strTag
        Assert.True(WalkIn(strPrefix & "101", strGuest), String.Join(" | ", ProgramSession.Messages))
        Dim t As DataTable = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & strPrefix & "101' AND Room_BillState=2")
        Dim strLine As String = CStr(t.Rows(0)("ListNo"))
        Dim dlg As New frmRoomChange
        dlg.m_strOrderNo = CStr(t.Rows(0)("Order_No"))
        dlg.m_strBListNo = strLine
        dlg.Show()
        ProgramSession.Pump()
        dlg.TextBox1.Text = strPrefix & "102"
        CallMember(dlg, "TextBox1_KeyDown", dlg.TextBox1, New KeyEventArgs(Keys.Enter))
        CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
        ProgramSession.Pump()
        dlg.Close()
        dlg.Dispose()
        Assert.Equal(strPrefix & "102", CStr(Sql("SELECT Room_No FROM TR_Order_Room_List WHERE ListNo=" & strLine).Rows(0)(0)))
        ' The guest came in yesterday, and the night audit closes that day (as SetupTests' audit test has it).
        Dim datDay As Date = Now.Date.AddDays(-1)
        Assert.True(RunCommSql("UPDATE TR_Order_Room_List SET SelectRoomTime='" & datDay.ToString("yyyy-MM-dd") & " 14:00:00' WHERE ListNo=" & strLine, False))
        Assert.True(RunCommSql("EXECUTE TR_ReSetHotelDate '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & datDay.ToString("yyyy-MM-dd") & "'", True, False, False))
        ProgramSession.MessageAnswer = DialogResult.Yes
        Dim audit As Form = ProgramSession.OpenFromMenu(GetType(frmNightCheck))
        Try
            CallMember(audit, "ButtonA1_Click", Nothing, EventArgs.Empty)
            ProgramSession.Pump()
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
            audit.Close()
        End Try
        m_strMovedStay = {strType, strPrefix & "101", strPrefix & "102", strGuest, CStr(t.Rows(0)("Order_No")), datDay.ToString("yyyy-MM-dd")}
        Return m_strMovedStay
    End Function

    ''' <summary>The cells of the first row that has a cell p_strCell.</summary>

    ' ---- stays shared by the report tests
    ' One walk-in with a deposit, entered through the front desk's check-in and deposit dialogs, shared by the report tests below.
    Private Shared m_strReportRoom As String, m_strReportOutRoom As String, m_strReportFreeRoom As String, m_strReportGuest As String, m_strReportItem As String, m_strReportOrder As String

    Private Shared Sub EnsureReportStays()
        ProgramSession.Start()
        If m_strReportOrder IsNot Nothing Then Exit Sub
        Dim strTag As String = Now.ToString("mmssf")
        Dim strType As String = "报" & strTag
        Dim strBuild As String = "报楼" & strTag
        Dim strPrefix As String = "G" & Now.ToString("ssf")
        SetupTests.AddRoomType(strType, 233)
        SetupTests.AddBuilding(strBuild)
        SetupTests.AddRooms(strBuild, strType, strPrefix, 1, 1, 3)
        m_strReportRoom = strPrefix & "101"
        m_strReportGuest = "报客" & strTag
        m_strReportItem = "报水" & strTag
        Assert.True(WalkIn(m_strReportRoom, m_strReportGuest), String.Join(" | ", ProgramSession.Messages))
        Dim row As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & m_strReportRoom & "'").Rows(0)
        PostDeposit(row("Order_No").ToString, m_strReportRoom, row("ListNo").ToString, 150)
        ' A charge on the stay.
        PostCharge(row("Order_No").ToString, m_strReportRoom, row("ListNo").ToString, m_strReportItem, 20)
        m_strReportOrder = row("Order_No").ToString
        ' A third guest, in room 103 for two hours with no charge, checked out and settled: a stay "settled with no charge".
        m_strReportFreeRoom = strPrefix & "103"
        Assert.True(WalkIn(m_strReportFreeRoom, m_strReportGuest & "零"), String.Join(" | ", ProgramSession.Messages))
        Dim rowF As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & m_strReportFreeRoom & "'").Rows(0)
        Assert.True(RunCommSql("UPDATE TR_Order_Room_List SET SelectRoomTime='" & GetServerDate().AddHours(-2).ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE ListNo=" & rowF("ListNo").ToString, False))
        Assert.True(RunCommSql("EXECUTE TR_CancelOrderRoom '" & rowF("Order_No").ToString & "'," & rowF("ListNo").ToString & ",'admin','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'", True, False, False))
        Dim dlgR As New frmOrderReckon With {.m_strOrderNo = rowF("Order_No").ToString, .m_strRoomNo = m_strReportFreeRoom, .m_strBListNo = rowF("ListNo").ToString, .m_strDefCustomNo = "", .m_strDefVipSubNo = ""}
        dlgR.Show()
        ProgramSession.Pump()
        dlgR.ComboBox1.Text = "现金"
        dlgR.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(dlgR.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
        ' A second guest of the same search name, checked out of room 102 at once (the procedure the guest account's room checkout runs).
        m_strReportOutRoom = strPrefix & "102"
        Assert.True(WalkIn(m_strReportOutRoom, m_strReportGuest & "退"), String.Join(" | ", ProgramSession.Messages))
        Dim rowO As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & m_strReportOutRoom & "'").Rows(0)
        Assert.True(RunCommSql("EXECUTE TR_CancelOrderRoom '" & rowO("Order_No").ToString & "'," & rowO("ListNo").ToString & ",'admin','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'", True, False, False))
    End Sub


    ''' <summary>Takes a cash deposit on a room's account as the guest account's deposit dialog takes it.</summary>
    Private Shared Sub PostDeposit(ByVal p_strOrder As String, ByVal p_strRoom As String, ByVal p_strLine As String, ByVal p_dblValue As Double)
        Dim dlg As New frmConsumeEditB With {.m_strOrderNo = p_strOrder, .m_strRoomNo = p_strRoom, .m_strBListNo = p_strLine,
            .m_strListNo = "0", .m_strListNo2 = "0", .m_strItemName = "预付款"}
        dlg.Show()
        ProgramSession.Pump()
        dlg.TextBox1.Text = p_dblValue.ToString
        dlg.ComboBox1.Text = "现金"
        dlg.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(dlg.m_blnUpdateFlag, String.Join(" | ", ProgramSession.Messages))
    End Sub

    ''' <summary>Posts a charge of an item (4 at a quarter of p_dblValue) as the guest account's "post a charge" opens the charge dialog;
    ''' an empty room and line post it on the order's own account.</summary>
    Private Shared Sub PostCharge(ByVal p_strOrder As String, ByVal p_strRoom As String, ByVal p_strLine As String, ByVal p_strItem As String, ByVal p_dblValue As Double)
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
        EnsureReportStays()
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
            If Has(p_type, "TextBox1") Then CType(CallMember(frm, "get_TextBox1"), TextBox).Text = m_strReportGuest
            CallMember(frm, p_strRefresh, Nothing, EventArgs.Empty)
            Dim lv As ListView = CType(CallMember(frm, "get_ListView1"), ListView)
            Dim strKey As String = {m_strReportRoom, m_strReportOutRoom, m_strReportFreeRoom, m_strReportGuest, m_strReportItem}(p_intRow)
            Dim row As String() = RowWith(lv, strKey)
            Assert.True(row IsNot Nothing, ListText(lv))
            Assert.True(row.Contains(p_strFigure), String.Join(",", row))
            CallMember(frm, "ListView1_ColumnClick", lv, New ColumnClickEventArgs(1))
            Assert.NotNull(RowWith(lv, strKey))
            Assert.Empty(ProgramSession.Messages)
        Finally
            frm.Close()
        End Try
    End Sub

    ' 酒店平衡表(月) by calendar day opens on the whole of yesterday: a charge made in its last second is in it.
    <Fact>
    Public Sub HotelPHBMonth_CalendarDayTakesItsLastSecond()
        ' a stay of its own: the shared walk-in's figures stay as the other reports expect them
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssf")
        Dim strRoom As String = "K" & Now.ToString("ssf") & "101"
        SetupTests.AddRoomType("末" & strTag, 100)
        SetupTests.AddBuilding("末楼" & strTag)
        SetupTests.AddRooms("末楼" & strTag, "末" & strTag, strRoom.Substring(0, strRoom.Length - 3), 1, 1, 1)
        Assert.True(WalkIn(strRoom, "末客" & strTag), String.Join(" | ", ProgramSession.Messages))
        Dim strItem As String = "末秒" & strTag
        PostCharge(CStr(Sql("SELECT Order_No FROM TR_Order_Room_List WHERE Room_No='" & strRoom & "'").Rows(0)(0)), "", "", strItem, 17)
        Assert.True(RunCommSql("UPDATE TR_Consume_List SET TradeTime='" & GetServerDate().Date.AddDays(-1).ToString("yyyy-MM-dd") & " 23:59:59' WHERE Item_Name='" & strItem & "'", False))
        Dim intKeep As Integer = main_ParamList.m_intReportOrderByID(7)
        main_ParamList.m_intReportOrderByID(7) = 0
        Dim frm As frmReportHotelPHBMonth = OpenReport(Of frmReportHotelPHBMonth)()
        Try
            Dim row As String() = RowWith(frm.ListView1, strItem)
            Assert.True(row IsNot Nothing, ListText(frm.ListView1))
            Assert.Contains("17", row)
        Finally
            frm.Close()
            main_ParamList.m_intReportOrderByID(7) = intKeep
        End Try
    End Sub

    Private Shared Function ListText(ByVal p_lv As ListView) As String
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
        SetupTests.AddRoomType(strType, 244)
        SetupTests.AddBuilding(strBuild)
        SetupTests.AddRooms(strBuild, strType, strRoom.Substring(0, strRoom.Length - 3), 1, 1, 1)
        Assert.True(WalkIn(strRoom, "源客" & strTag), String.Join(" | ", ProgramSession.Messages))
        Assert.True(RunCommSql("UPDATE TR_Order_Room_List SET SelectRoomTime='" & datDay.ToString("yyyy-MM-dd") & " 14:00:00' WHERE Room_No='" & strRoom & "'", False))
        ' and a charge on the order's own account, made on that day too
        Dim strOrder As String = Sql("SELECT Order_No FROM TR_Order_Room_List WHERE Room_No='" & strRoom & "'").Rows(0)(0).ToString
        Dim strItem As String = "主账" & strTag
        PostCharge(strOrder, "", "", strItem, 36)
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
            ProgramSession.Pump(Function() RowWith(frmList.ListView1, strRoom) IsNot Nothing, 5000)
            Assert.Equal(datDay, frmList.DateTime1.Value.Date)
            Dim row As String() = RowWith(frmList.ListView1, strRoom)
            Assert.True(row IsNot Nothing, "stays: " & ListText(frmList.ListView1))
            Assert.True(row.Contains("244"), String.Join(",", row))
            CallMember(frmList, "ListView1_ColumnClick", frmList.ListView1, New ColumnClickEventArgs(2))
            Assert.NotNull(RowWith(frmList.ListView1, strRoom))
            ' The order-account line opens the day's order-account charges.
            Dim itmTemp As ListViewItem = frmList.ListView1.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.SubItems.Count > 1 AndAlso i.SubItems(1).Text = "临时帐")
            Assert.True(itmTemp IsNot Nothing, "stays: " & ListText(frmList.ListView1))
            itmTemp.Selected = True
            Dim rowBill As String() = Nothing
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     Dim f As frmReportBillItemList = Application.OpenForms.OfType(Of frmReportBillItemList).FirstOrDefault(Function(x) x.Visible)
                                     If f Is Nothing Then Exit Sub
                                     tmr.Stop()
                                     rowBill = RowWith(f.ListViewT1, strItem)
                                     If rowBill Is Nothing Then rowBill = {ListText(f.ListViewT1)}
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
            Dim row As String() = RowWith(frmSrc.ListView1, strType)
            Assert.True(row IsNot Nothing, "source: " & ListText(frmSrc.ListView1))
            ' the type's one room, let on the day at 244
            Assert.True(row.Skip(2).Take(3).SequenceEqual({"244", "1", "1"}), String.Join(",", row))
            Assert.Empty(ProgramSession.Messages)
        Finally
            frmSrc.Close()
        End Try
    End Sub


    Private Shared Function RowWith(ByVal p_lv As ListView, ByVal p_strCell As String) As String()
        For Each lvi As ListViewItem In p_lv.Items
            Dim cells As String() = lvi.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text.Trim()).ToArray()
            If cells.Contains(p_strCell) Then Return cells
        Next
        Return Nothing
    End Function

    ''' <summary>A control of the form (the Designer declares them Friend).</summary>
    Private Shared Function Ctl(ByVal p_frm As Object, ByVal p_name As String) As Object
        Return p_frm.GetType().GetProperty(p_name, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public).GetValue(p_frm)
    End Function

    Private Shared Function Dump(ByVal p_lv As ListView) As String
        Return String.Join(" / ", p_lv.Items.Cast(Of ListViewItem).Take(6).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text)))) & " | " & String.Join(" | ", ProgramSession.Messages)
    End Function

    ' The stay reports: each opened from the menu over the days of the stay; the row of the stay
    ' (its first room, its room now, or its room type) shows the figure in the column named.
    <Theory>
    <InlineData("frmReportRoomNowSitedList", 2, "房价", "188")>
    <InlineData("frmReportRoomSitedList", 2, "消费金额", "188")>
    <InlineData("frmReportNightSitedList", 2, "累计消费", "188")>
    <InlineData("frmReportRoomChangeList", 1, "新房价", "188")>
    <InlineData("frmReportRoomPriceList", 1, "新房价", "188")>
    <InlineData("frmReportSiteRoomList", 2, "房费收入", "188")>
    <InlineData("frmReportSiteRoomListB", 2, "收入合计", "188")>
    <InlineData("frmReportSiteRoomTJ", 2, "房费收入", "188")>
    <InlineData("frmReportSiteRoomSum", 0, "散客次数", "1")>
    Public Sub StayReports_ShowTheStayWithItsFigure(ByVal p_strForm As String, ByVal p_intKey As Integer, ByVal p_strColumn As String, ByVal p_strFigure As String)
        Dim stay As String() = MovedStay()
        ProgramSession.Messages.Clear()
        Dim frm As Object = ProgramSession.OpenFromMenu(GetType(frmMain).Assembly.GetType("HotelRoomT6." & p_strForm))
        Assert.True(frm IsNot Nothing, String.Join(" | ", ProgramSession.Messages))
        Try
            If Not frm.IsHandleCreated Then CallMember(frm, "OnLoad", EventArgs.Empty)
            ProgramSession.Pump()
            If CType(frm, Form).Controls.Find("DateTime2", True).Length > 0 Then
                Ctl(frm, "DateTime1").Value = CDate(stay(5))
                If p_strForm <> "frmReportNightSitedList" Then Ctl(frm, "DateTime2").Value = Now.Date.AddDays(1)
            End If
            ' The walk-in's price is logged unchanged: the price report's "changed only" box is cleared.
            If p_strForm = "frmReportRoomPriceList" Then Ctl(frm, "CheckBox1").Checked = False
            CallMember(frm, "Button1_Click", Nothing, EventArgs.Empty)
            ProgramSession.Pump()
            Dim strKey As String = stay(p_intKey)
            Dim lv As ListView = Ctl(frm, "ListView1")
            Dim row As String() = RowWith(lv, strKey)
            Assert.True(row IsNot Nothing, p_strForm & ": no row " & strKey & ": " & Dump(lv))
            Assert.Equal(p_strFigure, row(Array.IndexOf(Headers(lv), p_strColumn)))
            Assert.Empty(ProgramSession.Messages)
            ' The stay is a day stay: where the window filters by kind of stay, hourly stays leave it out
            ' (the room list keeps each room, without its figures).
            If CType(frm, Form).Controls.Find("ComboBox2", True).Length > 0 AndAlso p_strForm <> "frmReportRoomPriceList" Then
                Ctl(frm, "ComboBox2").Text = "钟点房"
                CallMember(frm, "Button1_Click", Nothing, EventArgs.Empty)
                row = RowWith(lv, strKey)
                Assert.True(row Is Nothing OrElse row(Array.IndexOf(Headers(lv), p_strColumn)) = "", p_strForm & ": " & Dump(lv))
            End If
        Finally
            frm.Close()
        End Try
    End Sub

    ' The stay report (住房明细查询表) shows a stay's charges with their cents, as posted.
    <Fact>
    Public Sub StayReport_ShowsAChargeWithItsCents()
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssf")
        Dim strRoom As String = "J" & Now.ToString("ssf") & "101"
        SetupTests.AddRoomType("角" & strTag, 100)
        SetupTests.AddBuilding("角楼" & strTag)
        SetupTests.AddRooms("角楼" & strTag, "角" & strTag, strRoom.Substring(0, strRoom.Length - 3), 1, 1, 1)
        Assert.True(WalkIn(strRoom, "角客" & strTag), String.Join(" | ", ProgramSession.Messages))
        Dim row As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & strRoom & "'").Rows(0)
        Dim dblBefore As Double = CDbl(Sql("SELECT ifnull(SUM(Item_Value),0) FROM TR_Consume_List WHERE BListNo=" & row("ListNo").ToString).Rows(0)(0))
        PostCharge(row("Order_No").ToString, strRoom, row("ListNo").ToString, "角水" & strTag, 12.5)
        Dim frm As Object = ProgramSession.OpenFromMenu(GetType(frmReportRoomSitedList))
        Try
            Ctl(frm, "DateTime1").Value = Now.Date
            Ctl(frm, "DateTime2").Value = Now.Date.AddDays(1)
            CallMember(frm, "Button1_Click", Nothing, EventArgs.Empty)
            ProgramSession.Pump()
            Dim lv As ListView = Ctl(frm, "ListView1")
            Dim cells As String() = RowWith(lv, strRoom)
            Assert.True(cells IsNot Nothing, Dump(lv))
            Assert.Equal((dblBefore + 12.5).ToString, cells(Array.IndexOf(Headers(lv), "消费金额")))
        Finally
            frm.Close()
        End Try
    End Sub

    ' An outlet's bill of yesterday, as the outlet's own system writes it: p_intPersons guests, p_dblValue paid in cash.
    Private Shared Sub WriteOutletBill(ByVal p_strOutlet As String, ByVal p_strBill As String, ByVal p_strRuns As String, ByVal p_intPersons As Integer, ByVal p_dblValue As Double)
        Dim strDay As String = GetServerDate().Date.AddDays(-1).ToString("yyyy-MM-dd") & " 12:30:00"
        Dim strChain As String = Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        Dim strCols As String = If(p_strOutlet = "Sn", "Consum_Sum", "Consum_ZKQ,Consum_Ser")
        Dim strVals As String = If(p_strOutlet = "Sn", p_dblValue.ToString(), p_dblValue.ToString() & ",0")
        Assert.True(RunCommSql("INSERT INTO GXIFM_" & p_strOutlet & "_Bill (Bill_No,ReckonTime,Chain_No,Table_No,ReckonMan,Runs_Name,Man_Count," & strCols & ",AllBillRate,PayFor_Sum) VALUES ('" &
            p_strBill & "','" & strDay & "','" & strChain & "','T1','admin','" & p_strRuns & "'," & p_intPersons & "," & strVals & ",0," & p_dblValue & ")", False))
        Assert.True(RunCommSql("INSERT INTO GXIFM_" & p_strOutlet & "_Reckon (PayForType,PayForVal,Bill_No) VALUES ('现金'," & p_dblValue & ",'" & p_strBill & "')", False))
    End Sub

    ' The POS and sauna reports: the takings page lists the bill with what was paid; the business
    ' page counts the bill, its guests and takings under its kind of business.
    <Theory>
    <InlineData("frmGPCommPosReport", "CommPos")>
    <InlineData("frmGPSnReport", "Sn")>
    Public Sub OutletReports_ShowTheOutletsBills(ByVal p_strForm As String, ByVal p_strOutlet As String)
        ProgramSession.Start()
        Dim strTag As String = p_strOutlet & Now.ToString("HHmmssfff")
        WriteOutletBill(p_strOutlet, strTag, "类" & strTag, 3, 86.5)
        ProgramSession.Messages.Clear()
        Dim frm As Form = ProgramSession.OpenFromMenu(GetType(frmMain).Assembly.GetType("HotelRoomT6." & p_strForm))
        Assert.True(frm IsNot Nothing, String.Join(" | ", ProgramSession.Messages))
        Try
            If Not frm.IsHandleCreated Then CallMember(frm, "OnLoad", EventArgs.Empty)
            ProgramSession.Pump()
            Dim lv1 As ListView = Ctl(frm, "ListView1")
            Dim row As String() = Cells(lv1, strTag)
            Assert.True(row IsNot Nothing, Dump(lv1))
            Assert.Equal("86.5", row(Array.IndexOf(Headers(lv1), "现金")))
            Ctl(frm, "SuperTabControl1").SelectedTabIndex = 3
            ProgramSession.Pump()
            Dim lv4 As ListView = Ctl(frm, "ListView4")
            Dim intCol As Integer = Array.IndexOf(Headers(lv4), "类" & strTag)
            Assert.True(intCol > 0, String.Join("#", Headers(lv4)))
            Assert.Equal("1", Cells(lv4, "单据数量")(intCol))
            Assert.Equal("3", Cells(lv4, "总 人 数")(intCol))
            Assert.Empty(ProgramSession.Messages)
            ' Bills with a blank and with no kind of business are counted together under "其他".
            Assert.True(RunCommSql("DELETE FROM GXIFM_" & p_strOutlet & "_Bill WHERE Runs_Name IS NULL OR Runs_Name=''", False))
            WriteOutletBill(p_strOutlet, strTag & "a", "", 2, 10)
            WriteOutletBill(p_strOutlet, strTag & "b", "", 2, 10)
            Assert.True(RunCommSql("UPDATE GXIFM_" & p_strOutlet & "_Bill SET Runs_Name=NULL WHERE Bill_No='" & strTag & "b'", False))
            CallMember(frm, "ButtonX1_Click", Nothing, EventArgs.Empty)
            ProgramSession.Pump()
            intCol = Array.IndexOf(Headers(lv4), "其他")
            Assert.Equal(intCol, Array.LastIndexOf(Headers(lv4), "其他"))
            Assert.Equal("2", Cells(lv4, "单据数量")(intCol))
            Assert.Equal("4", Cells(lv4, "总 人 数")(intCol))
            Assert.Equal("20.0", Cells(lv4, "∑收款合计:")(intCol))
            Assert.Empty(ProgramSession.Messages)
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub DepartReport_ShowsTheCashiersTakingsByPayType()
        ProgramSession.Start()
        ' A settled bill of a department's till, as that till writes it, taken yesterday by a cashier of its own.
        Dim strBill As String = "P" & Now.ToString("HHmmssfff")
        Dim strMan As String = "收" & strBill
        Dim strDay As String = GetServerDate().Date.AddDays(-1).ToString("yyyy-MM-dd") & " 12:30:00"
        Dim strChain As String = Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''")
        Assert.True(RunCommSql("INSERT INTO TCP_Bill_Inform (Bill_No,BillState,ReckonTime,TradeTime,ReckonMan,Chain_No,DListNo,ItemValue,ShouldValue,FactValue,AllBillRate) VALUES ('" &
            strBill & "',2,'" & strDay & "','" & strDay & "','" & strMan & "','" & strChain & "',0,70,70,70,0)", False))
        Assert.True(RunCommSql("INSERT INTO TCP_Bill_PayFor (PayForType,PayForVal,Bill_No) VALUES ('现金',50,'" & strBill & "')", False))
        Assert.True(RunCommSql("INSERT INTO TCP_Bill_PayFor (PayForType,PayForVal,Bill_No) VALUES ('挂账',20,'" & strBill & "')", False))
        ProgramSession.Messages.Clear()
        Dim frm As frmGPDepartReport = OpenReport(Of frmGPDepartReport)()
        Try
            frm.ComboBox1.Text = strMan
            CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
            ProgramSession.Pump()
            Dim lines As String() = frm.ListView1.Items.Cast(Of ListViewItem).Take(4).Select(Function(i) String.Join(",", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text.Trim()))).ToArray()
            Assert.True(lines.Length = 4, Dump(frm.ListView1))
            Assert.Equal({strMan & ",挂账,20", ",现金,50", "小计:,,70"}, lines.Take(3).ToArray())
            Assert.Empty(ProgramSession.Messages)
        Finally
            frm.Close()
        End Try
    End Sub

    ' 商品销售明细 (tab 5) of a till's bill of three lines at 3.33: each line's takings and the totals row keep the cents.
    <Fact>
    Public Sub DepartReport_ItemLinesTotalToTheCent()
        ProgramSession.Start()
        Dim strBill As String = "Q" & Now.ToString("HHmmssfff")
        Dim strDay As String = GetServerDate().Date.AddDays(-1).ToString("yyyy-MM-dd") & " 12:30:00"
        Dim strChain As String = Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''")
        Assert.True(RunCommSql("INSERT INTO TCP_Depart_Inform (DepartName,Chain_No) VALUES ('部" & strBill & "','" & strChain & "')", False))
        Dim strDept As String = Sql("SELECT ListNo FROM TCP_Depart_Inform WHERE DepartName='部" & strBill & "'").Rows(0)(0).ToString
        Assert.True(RunCommSql("INSERT INTO TCP_Bill_Inform (Bill_No,BillState,ReckonTime,TradeTime,ReckonMan,Chain_No,DListNo,ItemValue,ShouldValue,FactValue,AllBillRate) VALUES ('" &
            strBill & "',2,'" & strDay & "','" & strDay & "','收" & strBill & "','" & strChain & "'," & strDept & ",9.99,9.99,9.99,0)", False))
        For i As Integer = 1 To 3
            Assert.True(RunCommSql("INSERT INTO TCP_Bill_Item (TradeTime,Bill_No,TradeMan,ItemName,ItemCount,ItemPrice,ItemValue,ItemNo,ItemType,FreePrice,ItemUnite) VALUES ('" &
                strDay & "','" & strBill & "','收" & strBill & "','茶" & i & "',1,3.33,0,'T" & i & "','饮品',0,'杯')", False))
        Next
        Dim frm As frmGPDepartReport = OpenReport(Of frmGPDepartReport)()
        Try
            frm.ComboBox1.Text = "收" & strBill
            frm.SuperTabControl1.SelectedTabIndex = 5
            CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
            ProgramSession.Pump()
            Assert.Equal({"T1", "茶1", "饮品", "杯", "3.33", "1", "3.33", "3.33", "0"}, RowWith(frm.ListView6, "T1").Take(9).ToArray())
            Assert.Equal({"合计:", "3 条", "", "", "", "3", "9.99", "9.99", "0"}, RowWith(frm.ListView6, "合计:").Take(9).ToArray())
            ' the sales ranking totals its lines to the cent too
            frm.SuperTabControl1.SelectedTabIndex = 6
            CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
            ProgramSession.Pump()
            Assert.Equal({"合计:", "3 条", "", "", "", "3", "9.99", "9.99", "0"}, RowWith(frm.ListView7, "合计:").Take(9).ToArray())
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StayReport_SortsOnAColumnClick()
        Dim stay As String() = MovedStay()
        Dim frm As frmReportSiteRoomTJ = OpenReport(Of frmReportSiteRoomTJ)()
        Try
            frm.DateTime1.Value = CDate(stay(5))
            frm.DateTime2.Value = Now.Date.AddDays(1)
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            Dim rooms As Func(Of String()) = Function() frm.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(1).Text).ToArray()
            Assert.True(Array.IndexOf(rooms(), stay(2)) < Array.IndexOf(rooms(), stay(1)), "the room used comes first")
            ' A click on the room number column sorts by it, from the highest; a second click turns the order round.
            CallMember(frm, "ListView1_ColumnClick", frm.ListView1, New ColumnClickEventArgs(1))
            Assert.Equal(rooms().OrderByDescending(Function(s) s, StringComparer.CurrentCulture).ToArray(), rooms())
            CallMember(frm, "ListView1_ColumnClick", frm.ListView1, New ColumnClickEventArgs(1))
            Assert.Equal(rooms().OrderBy(Function(s) s, StringComparer.CurrentCulture).ToArray(), rooms())
        Finally
            frm.Close()
        End Try
    End Sub

    <Fact>
    Public Sub StayReport_PrintsItsListThroughThePrintSetup()
        Dim stay As String() = MovedStay()
        Dim frm As frmReportRoomChangeList = OpenReport(Of frmReportRoomChangeList)()
        Try
            frm.TextBox1.Text = stay(4)
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            Assert.Equal(1, frm.ListView1.Items.Count)
            ProgramSession.Messages.Clear()
            Dim dlg As frmListViewPrintSet = Nothing
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     dlg = Application.OpenForms.OfType(Of frmListViewPrintSet)().FirstOrDefault()
                                     If dlg Is Nothing OrElse Not dlg.Visible Then Exit Sub
                                     tmr.Stop()
                                     Assert.Same(frm.ListView1, dlg.m_objListView)
                                     dlg.ButtonX1.PerformClick()
                                 End Sub
            tmr.Start()
            CallMember(frm, "Button2_Click", frm.Button2, EventArgs.Empty)
            tmr.Dispose()
            ' The print setup had the window's list with its title and query; it printed and closed.
            Assert.NotNull(dlg)
            Assert.Equal(frm.Text, dlg.m_strReportTitle)
            Assert.Contains("查找:" & stay(4), dlg.m_strReportSubTitle)
            Assert.True(dlg.IsDisposed)
            Assert.Empty(ProgramSession.Messages)
        Finally
            frm.Close()
        End Try
    End Sub

    ' Drilling down from the row of the stay opens the stay (frmCheckInEdit) or its account
    ' (frmOrderConsume) on the stay's order and room line.
    <Theory>
    <InlineData("frmReportRoomNowSitedList", "ListView1_DoubleClick", 2, "frmCheckInEdit")>
    <InlineData("frmReportRoomSitedList", "ListView1_DoubleClick", 2, "frmCheckInEdit")>
    <InlineData("frmReportNightSitedList", "ListView1_DoubleClick", 2, "frmOrderConsume")>
    <InlineData("frmReportRoomChangeList", "Button4_Click", 1, "frmOrderConsume")>
    Public Sub StayReports_DrillDownToTheStay(ByVal p_strForm As String, ByVal p_strHandler As String, ByVal p_intKey As Integer, ByVal p_strDialog As String)
        Dim stay As String() = MovedStay()
        Dim strLine As String = CStr(Sql("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & stay(4) & "'").Rows(0)(0))
        Dim frm As Form = ProgramSession.OpenFromMenu(GetType(frmMain).Assembly.GetType("HotelRoomT6." & p_strForm))
        Try
            If Not frm.IsHandleCreated Then CallMember(frm, "OnLoad", EventArgs.Empty)
            ProgramSession.Pump()
            If frm.Controls.Find("DateTime2", True).Length > 0 Then
                Ctl(frm, "DateTime1").Value = CDate(stay(5))
                If p_strForm <> "frmReportNightSitedList" Then Ctl(frm, "DateTime2").Value = Now.Date.AddDays(1)
            End If
            CallMember(frm, "Button1_Click", Nothing, EventArgs.Empty)
            Dim lv As ListView = Ctl(frm, "ListView1")
            Dim itm As ListViewItem = lv.Items.Cast(Of ListViewItem).First(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text.Trim() = stay(p_intKey)))
            lv.SelectedItems.Clear()
            itm.Selected = True
            Dim strShown As String = Nothing
            Dim tmr As New Timer With {.Interval = 50}
            AddHandler tmr.Tick, Sub()
                                     Dim dlg As Object = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(f) f.GetType().Name = p_strDialog AndAlso f.Visible)
                                     If dlg Is Nothing Then Exit Sub
                                     tmr.Stop()
                                     strShown = dlg.m_strOrderNo & "/" & dlg.m_strBListNo
                                     dlg.Close()
                                 End Sub
            tmr.Start()
            CallMember(frm, p_strHandler, lv, EventArgs.Empty)
            tmr.Dispose()
            Assert.Equal(stay(4) & "/" & strLine, strShown)
        Finally
            frm.Close()
        End Try
    End Sub

    ' ---- stays in new rooms and the night audit's reports
    ' Rooms of a new type (p_intRooms of them) entered through the setup forms, each with a walk-in guest who came in on
    ' p_datDay at 14:00; the rooms are returned.
    Private Shared Function StaysInNewRooms(ByVal p_strType As String, ByVal p_intRooms As Integer, ByVal p_dblPrice As Double, ByVal p_datDay As Date) As String()
        ProgramSession.Start()
        Dim strPrefix As String = "W" & Now.ToString("ssf")
        SetupTests.AddRoomType(p_strType, p_dblPrice)
        SetupTests.AddBuilding(p_strType & "楼")
        SetupTests.AddRooms(p_strType & "楼", p_strType, strPrefix, 1, 1, p_intRooms)
        Dim strRooms As String() = Enumerable.Range(1, p_intRooms).Select(Function(i) strPrefix & (100 + i).ToString).ToArray()
        For Each strRoom As String In strRooms
            Assert.True(WalkIn(strRoom, p_strType & "客"), String.Join(" | ", ProgramSession.Messages))
            Assert.True(RunCommSql("UPDATE TR_Order_Room_List SET SelectRoomTime='" & p_datDay.ToString("yyyy-MM-dd HH:mm:ss") & "' WHERE Room_No='" & strRoom & "' AND Room_BillState=2", False))
        Next
        Return strRooms
    End Function

    ' The night audit's "make the reports again" saves the day before the hotel date.
    Private Shared Sub ReReportDayBefore()
        Dim dlg As New frmNightCheckReReport With {.m_datHotelDate = GetHotelSystemDate()}
        dlg.Show()
        ProgramSession.Pump()
        Try
            dlg.ButtonA1.PerformClick()
            ProgramSession.Pump()
            Assert.Contains("住房统计OK", dlg.ListView1.Items(0).Text)
        Finally
            dlg.Close()
            dlg.Dispose()
        End Try
    End Sub

    ' The monthly report lists the day the night audit saved, with its rooms let by the day.
    <Fact>
    Public Sub MonthReport_ShowsTheDaySavedByTheNightAudit()
        ProgramSession.Start()
        Dim datDay As Date = GetHotelSystemDate().Date.AddDays(-1)
        StaysInNewRooms("月" & Now.ToString("mmssf"), 1, 166, datDay.AddHours(14))
        ReReportDayBefore()
        Dim strDay As String = datDay.ToString("yyyy-MM-dd")
        Dim intLet As Integer = Sql("SELECT COUNT(ListNo) AS n FROM TR_RepHotelDayList WHERE HotelDate='" & strDay & "' AND Sited_TimeFlag=0 AND Sited_FreeFlag=0 AND BListNo>0").Rows(0)(0)
        Dim frm As frmReportHotelMonthReport = OpenReport(Of frmReportHotelMonthReport)()
        Try
            frm.DateTime1.Value = datDay
            frm.DateTime2.Value = datDay.AddHours(23.9999)
            CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
            Dim row As String() = Cells(frm.ListView1, strDay)
            Assert.True(row IsNot Nothing, Dump(frm.ListView1))
            Assert.Equal(intLet.ToString, row(1))
        Finally
            frm.Close()
        End Try
    End Sub

    ' 房型出租统计表 over one audited day: the fixed rooms are the hotel's rooms for one day, and a type whose two
    ' rooms were both let that day shows a rate of 100.
    <Fact>
    Public Sub RoomTypeTJ_CountsOneDayForADaysAudit()
        ProgramSession.Start()
        Dim datDay As Date = GetHotelSystemDate().Date.AddDays(-1)
        Dim strType As String = "型" & Now.ToString("mmssf")
        StaysInNewRooms(strType, 2, 150, datDay.AddHours(14))
        ReReportDayBefore()
        Dim intRooms As Integer = Sql("SELECT COUNT(a.ListNo) AS n FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'").Rows(0)(0)
        Dim frm As frmReportRoomTypeTJ = OpenReport(Of frmReportRoomTypeTJ)()
        Try
            frm.DateTime1.Value = datDay
            frm.DateTime2.Value = datDay.AddHours(23.9999)
            CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
            Assert.Equal("固定房间数 = 房间数 X 营业天数 = " & intRooms, frm.Label6.Text)
            Dim row As String() = Cells(frm.ListView1, strType)
            Assert.True(row IsNot Nothing, Dump(frm.ListView1))
            ' two nights let of the type's two rooms on one day, at 150
            Assert.Equal({"2", "300", "100"}, {row(1), row(2), row(4)})
        Finally
            frm.Close()
        End Try
    End Sub

    ' A room price changed two hours after check-in, in the stay's own window, is listed under 入住30分钟后更改房价
    ' with the minutes between.
    <Fact>
    Public Sub AbnormalList_ListsAPriceChangedLongAfterCheckIn()
        ProgramSession.Start()
        Dim strRoom As String = StaysInNewRooms("价" & Now.ToString("mmssf"), 1, 190, GetServerDate().AddHours(-2))(0)
        Dim r As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & strRoom & "' AND Room_BillState=2").Rows(0)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                Dim dlg As frmCheckInEdit = Application.OpenForms.OfType(Of frmCheckInEdit).FirstOrDefault(Function(f) f.Visible)
                If dlg Is Nothing Then Exit Sub
                tmr.Stop()
                ProgramSession.Pump(Function() dlg.TextBox2.Text = "190", 5000)
                dlg.TextBox2.Text = "170"
                CallMember(dlg, "Button1_Click", dlg.Button1, EventArgs.Empty)
                ProgramSession.Pump()
                dlg.Close()
            End Sub
        tmr.Start()
        ShowCheckInEdit(r("Order_No").ToString, r("ListNo").ToString, strRoom, False, "", False)
        tmr.Dispose()
        Dim frm As frmReportAbnormalList = OpenReport(Of frmReportAbnormalList)()
        Try
            frm.TabControl1.SelectedTabIndex = 2
            ProgramSession.Pump()
            Dim row As String() = RowWith(frm.ListView3, strRoom)
            Assert.True(row IsNot Nothing, Dump(frm.ListView3))
            Assert.Equal({"190", "170"}, {row(9), row(10)})
            Assert.InRange(CInt(row(11)), 120, 122)
        Finally
            frm.Close()
        End Try
    End Sub

    ' The windows with a chart open from the menu and run their query (their Chart is the stand-in in stubs/DataVisualization).
    <Theory>
    <InlineData(GetType(frmReportHotelYearReport), "ButtonX1_Click")>
    <InlineData(GetType(frmReportHotelMonthReport), "ButtonX1_Click")>
    <InlineData(GetType(frmReportHotelGroupTJ), "ButtonX1_Click")>
    <InlineData(GetType(frmReportSalerJobTJ), "Button1_Click")>
    <InlineData(GetType(frmReportCustomTypeTJ), "ButtonX1_Click")>
    <InlineData(GetType(frmReportRoomTypeTJ), "ButtonX1_Click")>
    <InlineData(GetType(frmReportUserJobTJ), "Button1_Click")>
    Public Sub ChartReports_OpenFromTheMenuAndRunTheirQuery(ByVal p_type As Type, ByVal p_strQuery As String)
        ProgramSession.Start()
        ProgramSession.Messages.Clear()
        Dim frm As Form = ProgramSession.OpenFromMenu(p_type)
        Assert.True(frm IsNot Nothing, String.Join(" | ", ProgramSession.Messages))
        CallMember(frm, p_strQuery, frm, EventArgs.Empty)
        ProgramSession.Pump()
        frm.Close()
        Assert.DoesNotContain(ProgramSession.Messages, Function(m) m.Contains("错误"))
    End Sub

    ' 接待员工作量, one row a room: of an order of two linked rooms, one with a charge of 20 and one with a deposit only,
    ' each room's row shows its own charges.
    <Fact>
    Public Sub UserJobTJ_PerRoomRowsShowTheirOwnRoomsCharges()
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssf")
        Dim strPrefix As String = "J" & Now.ToString("ssf")
        SetupTests.AddRoomType("工" & strTag, 200)
        SetupTests.AddBuilding("工楼" & strTag)
        SetupTests.AddRooms("工楼" & strTag, "工" & strTag, strPrefix, 1, 1, 2)
        Dim datFrom As Date = GetServerDate().AddMinutes(-1)
        Assert.True(WalkIn(strPrefix & "101", "工客" & strTag) AndAlso WalkIn(strPrefix & "102", "工客二" & strTag), String.Join(" | ", ProgramSession.Messages))
        Dim r1 As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & strPrefix & "101'").Rows(0)
        Dim r2 As DataRow = Sql("SELECT Order_No,ListNo FROM TR_Order_Room_List WHERE Room_No='" & strPrefix & "102'").Rows(0)
        ' room 102 linked into 101's order, as the board's 宾客联房 links it
        Assert.True(RunCommSql("EXECUTE TR_RoomLinkToRoom '" & r2("Order_No").ToString & "','" & r1("Order_No").ToString & "','" & strPrefix & "102'," & r2("ListNo").ToString & ",'admin'", True, False, False))
        PostCharge(r1("Order_No").ToString, strPrefix & "101", r1("ListNo").ToString, "工水" & strTag, 20)
        PostDeposit(r1("Order_No").ToString, strPrefix & "102", r2("ListNo").ToString, 100)
        Dim frm As frmReportUserJobTJ = OpenReport(Of frmReportUserJobTJ)()
        Try
            frm.CheckBoxX3.Checked = False : frm.CheckBoxX1.Checked = False : frm.CheckBoxX2.Checked = True
            frm.DateTime1.Value = datFrom : frm.DateTime2.Value = GetServerDate().AddMinutes(1)
            CallMember(frm, "Button1_Click", frm.Button1, EventArgs.Empty)
            ProgramSession.Pump()
            Assert.True(RowWith(frm.ListView1, strPrefix & "101") IsNot Nothing, ListText(frm.ListView1))
            Assert.Equal("20", RowWith(frm.ListView1, strPrefix & "101")(6))
            Assert.Equal("0", RowWith(frm.ListView1, strPrefix & "102")(6))
        Finally
            frm.CheckBoxX2.Checked = False
            frm.Close()
        End Try
    End Sub

    ' A card through frmVIPNewEdit and two top-ups through frmVIPInputCash (receipts closed); 客户营销 › 会员往来账目明细表
    ' opens with no number, lists nothing for an unknown one and the two top-ups for the card number typed in.
    <Fact>
    Public Sub MemberStatement_FromTheMenuListsTwoTopUpsOfTheCardTyped()
        ProgramSession.Start()
        Dim strV As String = "C30V" & Now.ToString("mmssfff")
        Dim tmr As New Timer With {.Interval = 100, .Enabled = True}
        AddHandler tmr.Tick, Sub() Application.OpenForms.OfType(Of frmVIPPayForPrint)().ToList().ForEach(Sub(p) p.Close())
        Dim fn As New frmVIPNewEdit With {.m_blnIsNewFlag = True, .m_strBListNo = ""}
        fn.Show() : ProgramSession.Pump()
        fn.TextBoxX1.Text = strV : fn.ComboBoxEx1.Text = "普通卡" : fn.TextBoxX2.Text = "钱七"
        fn.Button1.PerformClick()
        For Each strPay As String In {"300", "200"}
            Dim fv As New frmVIPInputCash With {.m_strVIPNo = "", .m_strVIPSubNo = strV, .m_strVIPName = "", .m_strVIPSubName = "钱七", .m_strVIPChainNo = Trim(main_ParamList.m_strCurrentChainNo)}
            fv.Show() : ProgramSession.Pump()
            fv.ComboBox1.Text = "现金" : fv.TextBox1.Text = strPay : fv.TextBox2.Text = "0"
            fv.Button1.PerformClick()
        Next
        tmr.Dispose()
        Dim frmM As frmMain = HotelRoomT6.My.MyProject.Forms.frmMain
        frmM.MenuStrip1.Items.OfType(Of ToolStripMenuItem)().First(Function(m) m.Text = "客户营销").DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(m) m.Text = "会员往来账目明细表").PerformClick()
        ProgramSession.Pump()
        Dim frm As frmReportConsumeDubtVIP = frmM.MdiChildren.OfType(Of frmReportConsumeDubtVIP)().Last()
        Try
            Assert.Equal("", frm.TextBox1.Text)
            frm.TextBox1.Text = "X" & strV
            frm.Button1.PerformClick()
            Assert.Equal(0, frm.ListView1.Items.Count)
            frm.TextBox1.Text = strV
            frm.Button1.PerformClick()
            Assert.Equal("账户充值 现金 300 300|账户充值 现金 200 500|  500 ", String.Join("|", frm.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) String.Join(" ", {6, 7, 8, 14}.Select(Function(i) x.SubItems(i).Text.Trim())))))
        Finally
            frm.Close()
        End Try
    End Sub
End Class
