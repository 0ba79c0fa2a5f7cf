' Customers and marketing: meeting rooms and bookings, SMS, a customer's bills, agency
' prices, flash-sale items. Each test starts behind the licence check (ProgramSession) and opens
' the job's form as frmMain's menu does.
Imports System.Reflection

''' <summary>
''' The helpers here are Shared, so the constructor, the tests and the callbacks run by the timer
''' can all use them without an instance. All tests write to one database. They keep their rows
''' apart in two ways: by fixed numbers that are checked before inserting, or by numbers built from
''' the clock.
''' </summary>
Public Class CustomerTests

    ''' <summary>Each test begins behind the program's start and login, whichever test ran first.</summary>
    Public Sub New()
        ' xUnit builds a new instance of the class for each test, so this runs before every test.
        ' Start is also called again inside many tests and helpers, so calling it more than once
        ' must do no harm.
        ProgramSession.Start()
    End Sub

    ''' <summary>Runs p_act on the first shown form of type T (a dialog the program opens modally).</summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal p_act As Action(Of T))
        ' This polls rather than waits. The caller registers it before the call that shows a modal
        ' dialog, because that call does not return until the dialog closes. This Windows Forms
        ' timer's Tick then fires every 50 ms inside the dialog's own message loop.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                ' Application.OpenForms is scanned on every tick. A form counts only if it is of
                ' type T and also visible. A dialog the tests have created with New but not yet
                ' passed to ShowDialog is therefore skipped until it is shown.
                For Each frm As Form In Application.OpenForms
                    If TypeOf frm Is T AndAlso frm.Visible Then
                        ' The timer is stopped and disposed before p_act runs. p_act usually
                        ' clicks buttons that open further modal dialogs, and their message loops
                        ' would otherwise deliver another Tick and run p_act again on the same
                        ' form. Each registration serves exactly one form, so a second dialog
                        ' needs a second WhenShown.
                        tmr.Stop()
                        tmr.Dispose()
                        ' An Assert that fails inside p_act would be thrown from a timer event,
                        ' away from the test. Instead its text is added to Messages, which many
                        ' tests join into their failure text. The form is closed so the blocked
                        ' ShowDialog or click returns, and the test's own asserts then fail.
                        Try
                            p_act(CType(frm, T))
                        Catch ex As Exception
                            Messages.Add("test: " & ex.Message)
                            frm.Close()
                        End Try
                        ' The loop is left at once, because p_act and Close have opened or closed
                        ' forms and so changed the Application.OpenForms collection being
                        ' enumerated.
                        Exit For
                    End If
                Next
            End Sub
        ' If no matching form ever becomes visible, this timer keeps ticking for the rest of the
        ' run and p_act never runs.
        tmr.Start()
    End Sub

    ''' <summary>Calls a handler of the program that the Designer joins to a control event.</summary>
    Private Shared Function CallMember(ByVal p_obj As Object, ByVal p_name As String, ByVal ParamArray p_args() As Object) As Object
        ' Designer-wired handlers are normally Private, hence NonPublic in the flags. The lookup
        ' is by name only. A misspelt name gives Nothing, and the Invoke below then fails with
        ' NullReferenceException; an overloaded name throws AmbiguousMatchException.
        Dim mi As MethodInfo = p_obj.GetType().GetMethod(p_name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        ' An exception thrown inside the handler arrives wrapped in TargetInvocationException.
        ' p_args must match the handler's parameters. The tests pass sender and EventArgs for
        ' event handlers, and no arguments for methods such as RefreshItemList and DoClick.
        Return mi.Invoke(p_obj, p_args)
    End Function

    ''' <summary>
    ''' Opens a root form as frmMain's menu does, after the program's start and login. frmMain's own
    ''' window is not shown in the tests (its Load is the licence check), and Mono creates no MDI child
    ''' of a hidden parent, so the child's Load (which fills its lists) would never run: the form is
    ''' shown as a window of its own instead.
    ''' </summary>
    Private Shared Function Open(Of T As {Form, New})() As T
        ' Start is repeated here so that Open also works when it is the first thing a test or
        ' helper calls.
        ProgramSession.Start()
        Dim frm As New T
        ' Show, not ShowDialog, so the test keeps control and drives the form while it stays open.
        ' The caller closes it when done.
        frm.Show()
        ' Pump runs before the form is returned, so the lists the form fills on showing are ready
        ' for the caller to read.
        Pump()
        Return frm
    End Function

    Private Shared Function Rows(ByVal p_sql As String) As DataRowCollection
        ' GetDateSet is the program's own query call. A result of Nothing fails the test here with
        ' a clear assert instead of a NullReferenceException on the next line. Only the first
        ' table is read, so a batch returning several result sets yields just its first.
        Dim ds As DataSet = GetDateSet(p_sql, True, False)
        Assert.NotNull(ds)
        Return ds.Tables(0).Rows
    End Function

    Private Shared Function Chain() As String
        ' The chain number is trimmed and every single quote doubled so it can sit inside a SQL
        ' string literal. For example, a chain A'B becomes A''B, which SQL reads back as A'B.
        Return Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
    End Function

    ''' <summary>A building through frmBuildEdit (the setup dialog), then meeting room p_no through frmMeetingRoom's "new" button.</summary>
    Private Shared Sub EnsureMeetingRoom(ByVal p_no As String, ByVal p_name As String)
        ProgramSession.Start()
        ' A building is made only when the current chain has none. The room check further down has
        ' no chain filter, so that check treats a room number as unique across the whole table.
        If Rows("SELECT ListNo FROM TR_Build WHERE Chain_No='" & Chain() & "'").Count = 0 Then
            Dim frmB As New frmBuildEdit
            ' The new-record flag is set before Show so the dialog opens for a new building. Its
            ' Designer handler ButtonItem1_Click is then invoked directly to save the name typed
            ' into TextBoxItem1.
            frmB.m_blnNewFlag = True
            frmB.Show()
            Pump()
            frmB.TextBoxItem1.Text = "一号楼"
            CallMember(frmB, "ButtonItem1_Click", frmB, EventArgs.Empty)
            ' Dispose rather than Close: the dialog was shown modeless and nothing is read from it
            ' afterwards.
            frmB.Dispose()
        End If
        ' Returning early when the room exists lets every test call this helper with the same
        ' number, however many times the shared database has already seen it.
        If Rows("SELECT ListNo FROM MT_Room_Inform WHERE MT_RoomNo='" & p_no & "'").Count > 0 Then Exit Sub
        Dim frmRoom As frmMeetingRoom = Open(Of frmMeetingRoom)()
        ' Registered before the click, because the room dialog is shown modally and the click does
        ' not return until it closes. TextBoxX5's 40 is what MeetingRoom_NewRoomIsSavedAndListed
        ' reads back as MT_ManCount. ComboBox2 simply takes its first entry.
        WhenShown(Of frmMTRoomInformEdit)(
            Sub(f)
                f.TextBoxX1.Text = p_no
                f.TextBoxX2.Text = p_name
                f.ComboBox2.SelectedIndex = 0
                f.TextBoxX3.Text = "3"
                f.TextBoxX5.Text = "40"
                f.Button1.PerformClick()
            End Sub)
        ' The button itself is passed as sender, as the Designer wiring would pass it. The handler
        ' opens frmMTRoomInformEdit, which the callback above fills and saves.
        CallMember(frmRoom, "ButtonX1_Click", frmRoom.ButtonX1, EventArgs.Empty)
        Pump()
        frmRoom.Close()
    End Sub

    <Fact>
    Public Sub MeetingRoom_NewRoomIsSavedAndListed()
        ' If M01 already exists, the helper adds nothing and the asserts check the row written by
        ' an earlier run. That row was filled the same way, so the values match.
        EnsureMeetingRoom("M01", "东厅")
        Dim r As DataRowCollection = Rows("SELECT MT_Name,MT_Floor,MT_ManCount FROM MT_Room_Inform WHERE MT_RoomNo='M01'")
        Assert.Equal(1, r.Count)
        Assert.Equal("东厅", r(0)("MT_Name").ToString)
        Assert.Equal(40, CInt(r(0)("MT_ManCount")))
        ' A fresh frmMeetingRoom is opened because its list is filled when it is shown. The new
        ' room must then appear in ListView1 under its trimmed number.
        Dim frmRoom As frmMeetingRoom = Open(Of frmMeetingRoom)()
        Assert.Contains(frmRoom.ListView1.Items.Cast(Of ListViewItem)(), Function(x) x.Text.Trim = "M01")
    End Sub

    <Fact>
    Public Sub MeetingRoom_DuplicateNumberIsRefused()
        EnsureMeetingRoom("M02", "西厅")
        ' Cleared after EnsureMeetingRoom, so only a refusal from the second save of M02 below can
        ' satisfy the message assert.
        Messages.Clear()
        Dim frmRoom As frmMeetingRoom = Open(Of frmMeetingRoom)()
        WhenShown(Of frmMTRoomInformEdit)(
            Sub(f)
                f.TextBoxX1.Text = "M02"
                f.TextBoxX2.Text = "另一个"
                f.ComboBox2.SelectedIndex = 0
                f.Button1.PerformClick()
                ' m_blnUpdateFlag staying False shows the save was refused. Button2 is then
                ' clicked so the dialog closes and the blocked ButtonX1 call below returns.
                Assert.False(f.m_blnUpdateFlag)
                f.Button2.PerformClick()
            End Sub)
        CallMember(frmRoom, "ButtonX1_Click", frmRoom.ButtonX1, EventArgs.Empty)
        Assert.Contains(Messages, Function(m) m.Contains("会议室编号已存在"))
        ' Exactly one M02 row remains, so the duplicate was not written, whatever earlier runs
        ' left behind.
        Assert.Equal(1, Rows("SELECT ListNo FROM MT_Room_Inform WHERE MT_RoomNo='M02'").Count)
    End Sub

    ''' <summary>Double-clicks the morning slot of p_day's tile for room p_no in frmMeetintBill's calendar.</summary>
    Private Shared Sub BookFromCalendar(ByVal p_no As String, ByVal p_day As Date, ByVal p_guest As String)
        Dim frmBill As frmMeetintBill = Open(Of frmMeetintBill)()
        Pump()
        ' The Tag of each room-list item holds the room number, trimmed before comparing. First
        ' throws if the room is missing, failing the test at this point.
        Dim li As ListViewItem = frmBill.ListView0.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = p_no)
        ' Selecting the room makes the calendar show that room's days. The Pump after it lets the
        ' refresh finish before the tiles are read.
        li.Selected = True
        Pump()
        ' Each MeetItem tile in MeetPanle carries its day in m_datDate. Only the date parts are
        ' compared, so times of day on either side do not matter. A day outside the shown range
        ' makes First throw.
        Dim tile As MeetItem = frmBill.MeetPanle.Controls.Cast(Of MeetItem)().First(Function(x) x.m_datDate.Date = p_day.Date)
        WhenShown(Of frmMeetingOrderEdit)(
            Sub(f)
                f.TextBoxX1.Text = p_guest
                f.TextBoxX2.Text = "年会"
                f.Button1.PerformClick()
                ' If the save is refused, the dialog stays visible and Button2 closes it. A failed
                ' booking therefore ends the modal call instead of blocking the test, and the
                ' caller's asserts report it.
                If f.Visible Then f.Button2.PerformClick()
            End Sub)
        ' The tile is passed as sender, as its double-click event would pass it. The handler opens
        ' frmMeetingOrderEdit modally, with the tile's room and day preset, for the callback
        ' above.
        CallMember(frmBill, "MeetItem1_MyDoubleClick1", tile, EventArgs.Empty)
        Pump()
        frmBill.Close()
    End Sub

    <Fact>
    Public Sub MeetingBooking_FromCalendarWritesOrderAndDay()
        EnsureMeetingRoom("M03", "南厅")
        ' Two days after the server's date, so the day lies ahead of today. The other calendar
        ' bookings in this class use 3 and 6 days ahead and other rooms.
        Dim datDay As Date = GetServerDate().Date.AddDays(2)
        BookFromCalendar("M03", datDay, "甲公司")
        ' The join ties each order to its room line. Filtering on both the room and the guest
        ' keeps out bookings made by the other tests.
        Dim r As DataRowCollection = Rows("SELECT a.OrderNo,a.Order_State,b.MT_Runs,b.MT_Day FROM MT_Order_Inform a,MT_Order_Room_List b WHERE a.OrderNo=b.OrderNo AND b.Room_No='M03' AND a.GuestName='甲公司'")
        Assert.Equal(1, r.Count)
        Assert.Equal(0, CInt(r(0)("Order_State")))
        ' MT_Runs 0 matches m_intDefRuns 0, the session that the next test passes by hand for the
        ' same morning slot.
        Assert.Equal(0, CInt(r(0)("MT_Runs")))
        Assert.Equal(datDay, CDate(r(0)("MT_Day")).Date)
    End Sub

    <Fact>
    Public Sub MeetingBooking_SameRoomDaySessionIsRefused()
        EnsureMeetingRoom("M04", "北厅")
        Dim datDay As Date = GetServerDate().Date.AddDays(3)
        BookFromCalendar("M04", datDay, "乙公司")
        ' Cleared after the first booking, so the refusal found below belongs to the second one.
        Messages.Clear()
        ' The calendar tile now holds 乙公司's order, so a second booking goes through the dialog directly.
        Dim f As New frmMeetingOrderEdit
        ' These presets copy what the calendar double-click passes: new-order mode, room M04, the
        ' same day and session 0. The dialog therefore has to find a clash with the 乙公司 booking
        ' just made.
        f.m_blnIsNewFlag = True
        f.m_strDefRoomNo = "M04"
        f.m_datDefDate = datDay
        f.m_intDefRuns = 0
        WhenShown(Of frmMeetingOrderEdit)(
            Sub(d)
                d.TextBoxX1.Text = "丙公司"
                d.Button1.PerformClick()
                If d.Visible Then d.Button2.PerformClick()
            End Sub)
        ' ShowDialog blocks until the callback has tried to save, met the refusal and closed the
        ' dialog through Button2.
        f.ShowDialog()
        ' If the second booking went through, the joined Messages in the failure text show what
        ' the program said.
        Assert.False(f.m_blnUpdateFlag, String.Join(" | ", Messages))
        f.Dispose()
        Assert.Contains(Messages, Function(m) m.Contains("已被预订"))
        ' No order at all for 丙公司 confirms that the refused booking left no half-written row.
        Assert.Equal(0, Rows("SELECT OrderNo FROM MT_Order_Inform WHERE GuestName='丙公司'").Count)
    End Sub

    <Fact>
    Public Sub SMS_RecipientAddedAndMessageQueued()
        ProgramSession.Start()
        ' -1 stands for "callback never ran", so a send dialog that never opened fails the count
        ' assert with -1 rather than with a believable 0.
        Dim intCount As Integer = -1
        WhenShown(Of frmSMSSendEdit)(
            Sub(f)
                ' Registered inside the send dialog's callback, because the recipient dialog only
                ' opens from within it when Button4 is clicked.
                WhenShown(Of frmSMSSendEditItem)(
                    Sub(d)
                        d.TextBoxX1.Text = "张三"
                        d.TextBoxX2.Text = "V001"
                        d.TextBoxX3.Text = "13800000001"
                        d.Button1.PerformClick()
                    End Sub)
                ' Button4 opens the recipient dialog modally. When it returns, the list should
                ' hold exactly the one recipient just entered.
                f.Button4.PerformClick()
                intCount = f.ListView1.Items.Count
                ' The text uses placeholders. The assert at the end shows ## replaced by the
                ' recipient's name and ** by TextBoxX2's value, giving 张三您好,会员号V001.
                f.TextBox1.Text = "##您好,会员号**"
                ' After Button1 and Button3 the dialog has ended and the queued row is in
                ' Web_SMS_Item, found by the recipient's phone number.
                f.Button1.PerformClick()
                f.Button3.PerformClick()
            End Sub)
        ' The send dialog is opened through the program's menu path. The callbacks registered
        ' above drive it, and the asserts run after this call returns.
        OpenFromMenu(GetType(frmSMSSendEdit), True)
        Assert.Equal(1, intCount)
        Dim r As DataRowCollection = Rows("SELECT SMS_Text,SMS_State FROM Web_SMS_Item WHERE SMS_TelNo='13800000001'")
        Assert.Equal(1, r.Count)
        Assert.Equal("张三您好,会员号V001", r(0)("SMS_Text").ToString)
    End Sub

    <Fact>
    Public Sub SMS_ShortNumberIsRefused()
        ProgramSession.Start()
        Messages.Clear()
        Dim intCount As Integer = -1
        WhenShown(Of frmSMSSendEdit)(
            Sub(f)
                WhenShown(Of frmSMSSendEditItem)(
                    Sub(d)
                        ' A seven-digit number is refused with the message asking for a correct
                        ' mobile number. The recipient dialog then stays open, so Button2 closes
                        ' it.
                        d.TextBoxX3.Text = "8123456"
                        d.Button1.PerformClick()
                        d.Button2.PerformClick()
                    End Sub)
                f.Button4.PerformClick()
                intCount = f.ListView1.Items.Count
                f.Button3.PerformClick()
            End Sub)
        OpenFromMenu(GetType(frmSMSSendEdit), True)
        ' 0 shows that nothing reached the list; -1 would mean the send dialog never opened at
        ' all.
        Assert.Equal(0, intCount)
        Assert.Contains(Messages, Function(m) m.Contains("正确的手机号"))
    End Sub

    <Fact>
    Public Sub CustomBills_ListsChargesOfTheCustomerWithTotal()
        ProgramSession.Start()
        ' The charges come from checkouts (another part); here they go in through the program's own RunCommSql.
        Assert.True(RunCommSql("INSERT INTO TR_Custom_Inform(CustomNo,CustomName,CustomType,CustomState,HangFlag,HangLimit,HangSumAll,ScoreSumAll,Chain_No) VALUES('C9001','测试客户','协议单位','正常',1,5000,0,0,'" & Chain() & "')", True, False, False))
        ' ListNo, read back after the insert, is the value the charge rows below store in
        ' CustomListNo. It is also the Tag of the customer's line in frmCustomInform.
        Dim lngC As Long = CLng(Rows("SELECT ListNo FROM TR_Custom_Inform WHERE CustomNo='C9001'")(0)(0))
        Dim strDay As String = GetServerDate().ToString("yyyy-MM-dd")
        ' Two charges of 120 and 80.5. Each has an OrderNo of B plus its amount (B120 and B80.5),
        ' so the report's first line can be recognised by its bill number.
        For Each v As String In {"120", "80.5"}
            Assert.True(RunCommSql("INSERT INTO TR_Custom_Dubt_List(TradeTime,Chain_No,ScoreValue,PayForValue,CustomListNo,HangState,InvoiceFlag,OrderNo,TradeMan,FreeFlag) VALUES('" & strDay & " 10:00:00','" & Chain() & "'," & v & ",0," & lngC & ",0,0,'B" & v & "','admin',0)", True, False, False))
        Next
        ' A payment row on the same day: DoType 1, PayForValue 100, ScoreValue 0. The bill list
        ' expected below holds only the two charges and their total, 120 + 80.5 = 200.5 over 2
        ' lines, so this payment must not be counted.
        Assert.True(RunCommSql("INSERT INTO TR_Custom_Dubt_List(TradeTime,Chain_No,ScoreValue,PayForValue,CustomListNo,HangState,InvoiceFlag,TradeMan,FreeFlag,DoType) VALUES('" & strDay & " 11:00:00','" & Chain() & "',0,100," & lngC & ",0,0,'admin',0,1)", True, False, False))
        Dim frmC As frmCustomInform = Open(Of frmCustomInform)()
        frmC.IntegerInput1.Value = 100
        frmC.TextBoxX1.Text = "C9001"
        ' The search by customer number refills ListView1. Pump lets that finish before the
        ' customer's line is selected.
        CallMember(frmC, "ButtonX1_Click", frmC.ButtonX1, EventArgs.Empty)
        Pump()
        ' The report acts on the selected customer, whose line is found by ListNo in its Tag.
        frmC.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = lngC.ToString).Selected = True
        Dim lstRows As New List(Of String)
        WhenShown(Of frmCustomRepDubtBillList)(
            Sub(d)
                For Each li As ListViewItem In d.ListView1.Items
                    ' Each line is kept as its text and its first two sub-items joined by |. The
                    ' total line therefore reads 合计:|2笔|200.5.
                    lstRows.Add(li.Text & "|" & li.SubItems(1).Text & "|" & li.SubItems(2).Text)
                Next
                d.ButtonX3.PerformClick()
            End Sub)
        ' ButReport5 opens frmCustomRepDubtBillList modally. The callback above reads its lines
        ' and closes it with ButtonX3 before this call returns.
        CallMember(frmC, "ButReport5_Click", frmC.ButReport5, EventArgs.Empty)
        frmC.Close()
        ' Three lines: the 120 charge, the 80.5 charge and the total. The first ends with the bill
        ' number and amount, B120|120.
        Assert.Equal(3, lstRows.Count)
        Assert.EndsWith("|B120|120", lstRows(0))
        Assert.Equal("合计:|2笔|200.5", lstRows(2))
    End Sub

    <Fact>
    Public Sub AgencyPrice_CommissionAboveAgreedPriceIsRefused()
        ProgramSession.Start()
        Messages.Clear()
        ' As frmAgencyEdit's edit button opens it for a selected room type.
        Dim f As New frmAgencyItemEdit
        ' The presets are what frmAgencyEdit passes for the chosen room type. The dialog then
        ' edits TextBoxX3 and TextBoxX4, whose saved values the asserts read from m_fltXYPrice and
        ' m_fltAgencyVal.
        f.m_strRoomType = "标准间"
        f.m_fltRoomPrice = 300
        f.m_fltXYPrice = 220
        f.m_fltAgencyVal = 20
        WhenShown(Of frmAgencyItemEdit)(
            Sub(d)
                ' First try: 250 in TextBoxX4 against 200 in TextBoxX3 is refused, and the dialog
                ' must still be visible. Second try: 30 is accepted and the dialog closes, ending
                ' ShowDialog.
                d.TextBoxX3.Text = "200"
                d.TextBoxX4.Text = "250"
                d.Button1.PerformClick()
                Assert.True(d.Visible)
                d.TextBoxX4.Text = "30"
                d.Button1.PerformClick()
            End Sub)
        f.ShowDialog()
        Assert.Contains(Messages, Function(m) m.Contains("佣金不能大于协议价"))
        Assert.True(f.m_blnUpdateFlag)
        ' After the save, the fields hold the entered 200 and 30, not the presets 220 and 20.
        Assert.Equal(200.0, f.m_fltXYPrice)
        Assert.Equal(30.0, f.m_fltAgencyVal)
        f.Dispose()
    End Sub

    ''' <summary>A member type (no form of the program enters one), then card p_no through frmVIPNewEdit as frmRoomStateView's 登记会员卡 opens it.</summary>
    Private Shared Sub NewMemberCard(ByVal p_no As String, ByVal p_name As String)
        ProgramSession.Start()
        ' The member type 银卡 is inserted only when missing, so repeated calls across tests reuse
        ' one row. PayForCase is left empty.
        If Rows("SELECT Type_Name FROM VIP_Type WHERE Type_Name='银卡'").Count = 0 Then
            Assert.True(RunCommSql("INSERT INTO VIP_Type(Type_Name,PayForCase) VALUES('银卡','')", True, False, False))
        End If
        ' Registered before ShowDialog. It fills card number, type, holder's name and a phone
        ' number, then saves with Button1.
        WhenShown(Of frmVIPNewEdit)(
            Sub(d)
                d.TextBoxX1.Text = p_no
                d.ComboBoxEx1.Text = "银卡"
                d.TextBoxX2.Text = p_name
                d.TextBoxX4.Text = "13900000002"
                d.Button1.PerformClick()
            End Sub)
        Dim f As New frmVIPNewEdit
        f.m_blnIsNewFlag = True
        ' No room line is passed, so the card is registered on its own.
        f.m_strBListNo = ""
        f.ShowDialog()
        ' m_blnUpdateFlag True shows the dialog saved. If it did not, the joined Messages in the
        ' failure text say why.
        Assert.True(f.m_blnUpdateFlag, String.Join(" | ", Messages))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub MemberCard_NewCardTopUpAndReport()
        NewMemberCard("E5V001", "王五")
        ' VIP_Main holds the card (type and VIP_LiftSum) and VIP_Item its holder (name and phone),
        ' joined on VIP_No. The sub number equals the card number here, as the later VIP_Main
        ' query by VIP_No='E5V001' relies on.
        Dim r As DataRowCollection = Rows("SELECT a.VIP_Type,a.VIP_LiftSum,b.Sub_Name,b.Sub_TelNo FROM VIP_Main a,VIP_Item b WHERE a.VIP_No=b.VIP_No AND b.Sub_No='E5V001'")
        Assert.Equal(1, r.Count)
        Assert.Equal("银卡", r(0)("VIP_Type").ToString)
        ' The top-up, as frmOrderConsume opens it for the stay's member (card number only); its receipt is closed.
        WhenShown(Of frmVIPPayForPrint)(Sub(p) p.Close())
        WhenShown(Of frmVIPInputCash)(
            Sub(d)
                ' Cash, with 500 in TextBox1 and 50 in TextBox2. The balance check expects 550, so
                ' both amounts go onto the card. The report later shows them in separate columns.
                d.ComboBox1.Text = "现金"
                d.TextBox1.Text = "500"
                d.TextBox2.Text = "50"
                d.Button1.PerformClick()
            End Sub)
        Dim f As New frmVIPInputCash
        f.m_strVIPNo = ""
        f.m_strVIPSubNo = "E5V001"
        f.m_strVIPName = ""
        f.m_strVIPSubName = "王五"
        f.m_strVIPChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        f.ShowDialog()
        Assert.True(f.m_blnUpdateFlag, String.Join(" | ", Messages))
        ' m_fltNewPayFor is the new balance: the new card's balance plus 500 plus 50, 550,
        ' matching VIP_LiftSum read back below.
        Assert.Equal(550.0, f.m_fltNewPayFor)
        f.Dispose()
        Assert.Equal(550.0, CDbl(Rows("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='E5V001'")(0)(0)))
        ' The top-up report (menu 会员充值报告) finds it by card number.
        Dim frmR As frmReportVIPPayForList = CType(OpenFromMenu(GetType(frmReportVIPPayForList)), frmReportVIPPayForList)
        frmR.TextBox1.Text = "E5V001"
        CallMember(frmR, "Button1_Click", frmR.Button1, EventArgs.Empty)
        ' Report lines are matched on the card number in their first text. Exactly one line is
        ' expected for this top-up.
        Dim lst As List(Of ListViewItem) = frmR.ListView1.Items.Cast(Of ListViewItem)().Where(Function(x) x.Text = "E5V001").ToList
        frmR.Close()
        Assert.Equal(1, lst.Count)
        ' Columns 5, 6 and 7 carry the two amounts and the payment type, matching the three values
        ' entered in frmVIPInputCash.
        Assert.Equal("500", lst(0).SubItems(5).Text)
        Assert.Equal("50", lst(0).SubItems(6).Text)
        Assert.Equal("现金", lst(0).SubItems(7).Text)
    End Sub

    ''' <summary>frmVIPIntegralDH for card p_no holding p_points with item p_item picked; returns the dialog after it closed.</summary>
    Private Shared Function Redeem(ByVal p_no As String, ByVal p_points As Double, ByVal p_item As String) As frmVIPIntegralDH
        ' The redemption printout is closed when it appears. It is registered before ShowDialog so
        ' it is watched together with the dialog.
        WhenShown(Of frmVPTVIPIntegDH)(Sub(p) p.Close())
        WhenShown(Of frmVIPIntegralDH)(
            Sub(d)
                ' ComboT1 holds AdvTree nodes, so the item is chosen by its node text. First
                ' throws if the item is not among the offered nodes.
                d.ComboT1.SelectedItem = d.ComboT1.Items.Cast(Of DevComponents.AdvTree.Node)().First(Function(n) n.Text = p_item)
                d.TextBox6.Text = "前台兑换"
                d.Button1.PerformClick()
                ' On refusal the dialog stays visible; Button2 closes it so ShowDialog returns and
                ' the caller can read m_blnUpdateFlag as False.
                If d.Visible Then d.Button2.PerformClick()
            End Sub)
        Dim f As New frmVIPIntegralDH
        f.m_strVIPNo = p_no
        f.m_strVIPName = "赵六"
        f.m_strVIPSubNo = p_no
        f.m_strVIPSubName = "赵六"
        f.m_strVIPType = "银卡"
        ' m_fltOldIntegral is the balance the dialog starts from. The caller passes what the card
        ' holds: 300 on the first call and 100 on the second.
        f.m_fltOldIntegral = p_points
        f.ShowDialog()
        ' The form is disposed, and the caller reads only the fields the dialog left set.
        f.Dispose()
        Return f
    End Function

    <Fact>
    Public Sub MemberPoints_RedemptionTakesItemPointsAndRefusesShortCard()
        NewMemberCard("E5V002", "赵六")
        ' Points come from stays (another part): here through the procedure's own adjustment; the
        ' redemption items have no form of the program either.
        Assert.True(RunCommSql("EXECUTE VIP_IntegralAdjust '" & Chain() & "','E5V002','E5V002','admin',300,0,'入住积分','','',1", True, False, False))
        If Rows("SELECT InteItemName FROM VIP_Ingegral_Item WHERE InteItemName='E5早餐券'").Count = 0 Then
            ' An item worth 200 points, with no room type and 0 days, written once per database.
            Assert.True(RunCommSql("INSERT INTO VIP_Ingegral_Item(InteItemName,InteItemValue,RoomType,CheckDays,Chain_No) VALUES('E5早餐券',200,'',0,'" & Chain() & "')", True, False, False))
        End If
        Messages.Clear()
        Dim f As frmVIPIntegralDH = Redeem("E5V002", 300, "E5早餐券")
        Assert.True(f.m_blnUpdateFlag, String.Join(" | ", Messages))
        ' 200 points taken; 300 − 200 = 100 is left, which VIP_IntegVal in VIP_Main confirms.
        Assert.Equal(200.0, f.m_fltDHIntegralVal)
        Assert.Equal("E5早餐券", f.m_strDHItemName)
        Assert.Equal(100.0, CDbl(Rows("SELECT VIP_IntegVal FROM VIP_Main WHERE VIP_No='E5V002'")(0)(0)))
        ' 100 points left: the same item again is refused and nothing changes.
        Messages.Clear()
        ' The second try has 100 on hand for a 200-point item, so it is refused and the balance
        ' must stay at 100.
        f = Redeem("E5V002", 100, "E5早餐券")
        Assert.False(f.m_blnUpdateFlag)
        Assert.Contains(Messages, Function(m) m.Contains("没有足够的积分"))
        Assert.Equal(100.0, CDbl(Rows("SELECT VIP_IntegVal FROM VIP_Main WHERE VIP_No='E5V002'")(0)(0)))
    End Sub

    <Fact>
    Public Sub CustomAccount_NewCustomerChargeAndPaymentMoveWhatIsOwed()
        ' 协议客户管理 → 新增 (frmCustomInformEdit): an account customer with a limit of 3000.
        Dim frmC As frmCustomInform = CType(OpenFromMenu(GetType(frmCustomInform)), frmCustomInform)
        ' Number, name and type are filled in. CheckBox1 ticked with 3000 in TextBoxD2 is read
        ' back as HangFlag 1 and HangLimit 3000. Button1 saves and Button2 closes.
        WhenShown(Of frmCustomInformEdit)(
            Sub(d)
                d.TextBoxA1.Text = "E5C01"
                d.TextBoxA2.Text = "东方贸易"
                d.ComboBoxA1.Text = "协议单位"
                d.CheckBox1.Checked = True
                d.TextBoxD2.Text = "3000"
                d.Button1.PerformClick()
                d.Button2.PerformClick()
            End Sub)
        ' ButtonA1 is the list's new button. It opens frmCustomInformEdit modally for the callback
        ' above.
        CallMember(frmC, "ButtonA1_Click", frmC.ButtonA1, EventArgs.Empty)
        Dim r As DataRowCollection = Rows("SELECT ListNo,CustomName,CustomState,HangFlag,HangLimit,HangSumAll FROM TR_Custom_Inform WHERE CustomNo='E5C01' AND Chain_No='" & Chain() & "'")
        Assert.Equal(1, r.Count)
        Assert.Equal("正常", r(0)("CustomState").ToString)
        Assert.Equal(1, CInt(r(0)("HangFlag")))
        Assert.Equal(3000.0, CDbl(r(0)("HangLimit")))
        ' ListNo links the account's lines in TR_Custom_Dubt_List through CustomListNo, and it is
        ' the Tag of the customer's line in ListView1.
        Dim strCListNo As String = r(0)("ListNo").ToString
        ' Its account (账目明细, frmCustomRepDubtList): a charge of 800 (补账), then a payment of 300 in cash (回款).
        frmC.TextBoxX1.Text = "E5C01"
        CallMember(frmC, "ButtonX1_Click", frmC.ButtonX1, EventArgs.Empty)
        frmC.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strCListNo).Selected = True
        ' Inside the account list, a charge dialog (ButtonX3) and then a payment dialog (Button4)
        ' are driven. Each is registered just before its button, since one WhenShown serves one
        ' form.
        WhenShown(Of frmCustomRepDubtList)(
            Sub(l)
                WhenShown(Of frmCustomDubtEdit)(
                    Sub(d)
                        ' 800 with the remark 会议费 in TextBox3. The asserts below read the charge
                        ' from ScoreValue.
                        d.TextBox1.Text = "800"
                        d.TextBox3.Text = "会议费"
                        d.Button1.PerformClick()
                    End Sub)
                CallMember(l, "ButtonX3_Click", l.ButtonX3, EventArgs.Empty)
                ' The payment is followed by a receipt window, closed as soon as it appears. It is
                ' registered before Button4 so it is watched while the payment runs.
                WhenShown(Of frmRPTCustomPay)(Sub(p) p.Close())
                WhenShown(Of frmCustomDubtEdit)(
                    Sub(d)
                        ' Only the amount is set. The payment type left at its default is stored
                        ' as 现金, as asserted below.
                        d.TextBox1.Text = "300"
                        d.Button1.PerformClick()
                    End Sub)
                CallMember(l, "Button4_Click", l.Button4, EventArgs.Empty)
                l.Close()
            End Sub)
        ' ButReport1 opens the account list. Every dialog above runs and closes inside this call.
        CallMember(frmC, "ButReport1_Click", frmC.ButReport1, EventArgs.Empty)
        ' Ordered by ListNo so the charge, written first, comes before the payment.
        Dim d1 As DataRowCollection = Rows("SELECT DoType,ScoreValue,PayForValue,PayForType FROM TR_Custom_Dubt_List WHERE CustomListNo=" & strCListNo & " ORDER BY ListNo")
        Assert.Equal(2, d1.Count)
        Assert.Equal(800.0, CDbl(d1(0)("ScoreValue")))
        Assert.Equal(300.0, CDbl(d1(1)("PayForValue")))
        Assert.Equal("现金", d1(1)("PayForType").ToString)
        ' What the customer owes (HangSumAll, the limit's use at check-in) is the charge less the payment.
        Assert.Equal(500.0, CDbl(Rows("SELECT HangSumAll FROM TR_Custom_Inform WHERE ListNo=" & strCListNo)(0)(0)))
        ' Searching again reloads ListView1, whose column 6 must now show 500 for the customer.
        CallMember(frmC, "ButtonX1_Click", frmC.ButtonX1, EventArgs.Empty)
        Dim li As ListViewItem = frmC.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strCListNo)
        frmC.Close()
        ' The item is read after Close; a ListViewItem keeps its text as an object of its own.
        Assert.Equal("500", li.SubItems(6).Text)
    End Sub

    <Fact>
    Public Sub CustomAccount_StatementListsItsLineAndTransfersThatOneLine()
        ProgramSession.Start()
        ' NewNo adds the time down to the millisecond, so each run gets fresh customer numbers and
        ' the asserts see only this run's rows.
        Dim strFrom As String = NewNo("G19F")
        Dim strTo As String = NewNo("G19T")
        For Each strC As String In {strFrom, strTo}
            Assert.True(RunCommSql("INSERT INTO TR_Custom_Inform(CustomNo,CustomName,CustomType,CustomState,HangFlag,HangLimit,HangSumAll,ScoreSumAll,Chain_No) VALUES('" & strC & "','公司" & strC & "','协议单位','正常',1,5000,0,0,'" & Chain() & "')", True, False, False))
        Next
        Dim strFromList As String = Rows("SELECT ListNo FROM TR_Custom_Inform WHERE CustomNo='" & strFrom & "'")(0)(0).ToString
        Dim strToList As String = Rows("SELECT ListNo FROM TR_Custom_Inform WHERE CustomNo='" & strTo & "'")(0)(0).ToString
        ' One charge of 120 owed by the first customer.
        Assert.True(RunCommSql("INSERT INTO TR_Custom_Dubt_List(TradeTime,Chain_No,CustomListNo,PayForValue,ScoreValue,PayForType,TradeMan,FreeFlag,HangState,DoType,Remarks,InvoiceFlag) VALUES(GETDATE(),'" &
            Chain() & "'," & strFromList & ",0,120,'挂账','admin',0,0,0,'房费',0)", True, False, False))
        Assert.True(RunCommSql("UPDATE TR_Custom_Inform SET HangSumAll=120 WHERE ListNo=" & strFromList, True, False, False))
        ' The single line's ListNo is the Tag looked for in the statement, and the row checked
        ' after the move.
        Dim strLine As String = Rows("SELECT ListNo FROM TR_Custom_Dubt_List WHERE CustomListNo=" & strFromList)(0)(0).ToString
        ' 协议客户管理 › 相关报表 › 往来对账单 of the first customer, its search box empty: the line is
        ' listed; ticked alone and moved by 转账 to the second customer.
        Dim frmC As frmCustomInform = CType(OpenFromMenu(GetType(frmCustomInform)), frmCustomInform)
        frmC.TextBoxX1.Text = strFrom
        CallMember(frmC, "ButtonX1_Click", frmC.ButtonX1, EventArgs.Empty)
        frmC.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strFromList).Selected = True
        Dim blnListed As Boolean = False
        WhenShown(Of frmCustomRepDubtList)(
            Sub(l)
                ' FirstOrDefault turns a missing line into blnListed False and a readable assert
                ' failure, instead of an exception that WhenShown would only log.
                Dim li As ListViewItem = l.ListView1.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(x) Trim(CStr(x.Tag)) = strLine)
                ' blnListed needs both the line present and TextBox1 empty. The transfer is
                ' attempted only when both hold.
                blnListed = li IsNot Nothing AndAlso l.TextBox1.Text = ""
                If blnListed Then
                    li.Checked = True
                    ' The customer picker that the transfer opens: search by number with Button3,
                    ' select the target by its ListNo Tag, confirm with Button1.
                    WhenShown(Of frmCustomSelList)(
                        Sub(s)
                            s.TextBoxX1.Text = strTo
                            s.Button3.PerformClick()
                            s.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strToList).Selected = True
                            s.Button1.PerformClick()
                        End Sub)
                    ' Yes answers the program's confirmation of the transfer. OK is put back right
                    ' after, so later prompts in the run get the default answer again.
                    MessageAnswer = DialogResult.Yes
                    l.ButtonX8.PerformClick()
                    MessageAnswer = DialogResult.OK
                End If
                l.Close()
            End Sub)
        ' DoClick is invoked by name with no arguments on the report button, and the statement
        ' opens from it.
        CallMember(frmC.ButReport1, "DoClick")
        frmC.Close()
        Assert.True(blnListed, String.Join(" | ", Messages))
        ' The line now belongs to the second customer, and the 120 owed moved with it: 120 → 0 for
        ' the first customer, 0 → 120 for the second.
        Assert.Equal(strToList, Rows("SELECT CustomListNo FROM TR_Custom_Dubt_List WHERE ListNo=" & strLine)(0)(0).ToString)
        Assert.Equal(0.0, CDbl(Rows("SELECT HangSumAll FROM TR_Custom_Inform WHERE ListNo=" & strFromList)(0)(0)))
        Assert.Equal(120.0, CDbl(Rows("SELECT HangSumAll FROM TR_Custom_Inform WHERE ListNo=" & strToList)(0)(0)))
    End Sub

    <Fact>
    Public Sub CustomAccount_DuplicateNumberIsRefused()
        Dim frmC As frmCustomInform = CType(OpenFromMenu(GetType(frmCustomInform)), frmCustomInform)
        Messages.Clear()
        ' Two saves with the same number E5C02 and different names. The second must be refused,
        ' with the number in the message, and the first name kept.
        For Each strName As String In {"南方商贸", "北方商贸"}
            WhenShown(Of frmCustomInformEdit)(
                Sub(d)
                    d.TextBoxA1.Text = "E5C02"
                    d.TextBoxA2.Text = strName
                    d.Button1.PerformClick()
                    ' Button2 closes the dialog after Button1 in both rounds. The refused second
                    ' save would otherwise leave the dialog open and ButtonA1_Click blocked.
                    d.Button2.PerformClick()
                End Sub)
            CallMember(frmC, "ButtonA1_Click", frmC.ButtonA1, EventArgs.Empty)
        Next
        frmC.Close()
        Assert.Contains(Messages, Function(m) m.Contains("已经存在协议编号为 E5C02"))
        Dim r As DataRowCollection = Rows("SELECT CustomName FROM TR_Custom_Inform WHERE CustomNo='E5C02'")
        Assert.Equal(1, r.Count)
        ' Only the first name is stored, so the refused save did not overwrite the existing row.
        Assert.Equal("南方商贸", r(0)(0).ToString)
    End Sub

    <Fact>
    Public Sub Agency_NewAgencyGetsRoomTypesAndItsPriceIsSaved()
        ProgramSession.Start()
        ' The room type through the setup form (SetupTests' own path).
        If Rows("SELECT ListNo FROM TR_Room_Type WHERE Room_Type='E5大床房' AND Chain_No='" & Chain() & "'").Count = 0 Then
            SetupTests.AddRoomType("E5大床房", 400)
        End If
        ' 中介公司信息 → 新增 (frmAgencyEdit): saving a new agency lists the chain's room types at
        ' their rack rate; 修改 (frmAgencyItemEdit) on one of them sets its agreed price and commission.
        Dim frmA As frmAgencyInform = CType(OpenFromMenu(GetType(frmAgencyInform)), frmAgencyInform)
        Dim lstTypes As New List(Of String)
        WhenShown(Of frmAgencyEdit)(
            Sub(d)
                d.TextBoxX1.Text = "E5A01"
                d.TextBoxX2.Text = "远方旅行社"
                ' Button1 saves the new agency. Pump lets ListView1 fill with the chain's room
                ' types before it is read.
                d.Button1.PerformClick()
                Pump()
                For Each x As ListViewItem In d.ListView1.Items
                    ' Columns 1 to 3 are kept as one text per type. For a new agency the assert
                    ' expects E5大床房|400|400.
                    lstTypes.Add(x.SubItems(1).Text & "|" & x.SubItems(2).Text & "|" & x.SubItems(3).Text)
                Next
                d.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(1).Text = "E5大床房").Selected = True
                WhenShown(Of frmAgencyItemEdit)(
                    Sub(p)
                        p.TextBoxX3.Text = "360"
                        p.TextBoxX4.Text = "40"
                        p.Button1.PerformClick()
                    End Sub)
                ' Button4 opens frmAgencyItemEdit modally on the selected type. The inner callback
                ' sets 360 and 40 and saves.
                CallMember(d, "Button4_Click", d.Button4, EventArgs.Empty)
                d.Close()
            End Sub)
        ' ButtonX5 opens the new-agency dialog modally, so everything above runs inside this call.
        CallMember(frmA, "ButtonX5_Click", frmA.ButtonX5, EventArgs.Empty)
        frmA.Close()
        Assert.Contains("E5大床房|400|400", lstTypes)
        ' TR_Agency_RoomType rows hang on the agency through AListNo. RoomPrice took 360 from
        ' TextBoxX3 and AgencyVal took 40 from TextBoxX4.
        Dim r As DataRowCollection = Rows("SELECT b.RoomPrice,b.AgencyVal FROM TR_Agency_Inform a,TR_Agency_RoomType b WHERE b.AListNo=a.ListNo AND a.Comp_No='E5A01' AND b.RoomType='E5大床房'")
        Assert.Equal(1, r.Count)
        Assert.Equal(360.0, CDbl(r(0)("RoomPrice")))
        Assert.Equal(40.0, CDbl(r(0)("AgencyVal")))
    End Sub

    <Fact>
    Public Sub BlackList_NewEntryIsSavedAndListedAndANamelessOneRefused()
        ' 黑名单信息管理 → 新增 (frmBlackListEdit): first with no name, then with one.
        Dim frmB As frmBlackList = CType(OpenFromMenu(GetType(frmBlackList)), frmBlackList)
        Messages.Clear()
        WhenShown(Of frmBlackListEdit)(
            Sub(d)
                ' An ID number without a name is tried first. The save is refused with 请输黑名单姓名 and
                ' the dialog must stay visible; the name is filled in only for the second save.
                d.TextBox2.Text = "110101199001011234"
                d.Button1.PerformClick()
                Assert.True(d.Visible)
                d.TextBox1.Text = "钱七"
                d.Button1.PerformClick()
            End Sub)
        CallMember(frmB, "ButtonX5_Click", frmB.ButtonX5, EventArgs.Empty)
        ' The list is read before Close. Column 3 of the listed item must show the ID number.
        Dim lst As List(Of ListViewItem) = frmB.ListView1.Items.Cast(Of ListViewItem)().Where(Function(x) x.Text = "钱七").ToList
        frmB.Close()
        Assert.Contains(Messages, Function(m) m.Contains("请输黑名单姓名"))
        Dim r As DataRowCollection = Rows("SELECT BlackIDNo,TradeMan FROM TR_BlackList WHERE BlackName='钱七'")
        Assert.Equal(1, r.Count)
        Assert.Equal("110101199001011234", r(0)("BlackIDNo").ToString)
        Assert.Equal(1, lst.Count)
        Assert.Equal("110101199001011234", lst(0).SubItems(3).Text)
    End Sub

    <Fact>
    Public Sub Message_NewMessageIsListedAndCompletingClosesIt()
        ' 消息留言信息管理 → 新增 (frmMessageEdit), then the listed message opened again and 已看完成.
        Dim frmL As frmMessageList = CType(OpenFromMenu(GetType(frmMessageList)), frmMessageList)
        ' Ticks make the text unique per run, so the queries below match only this run's message.
        Dim strText As String = "叫醒服务" & Now.Ticks.ToString
        WhenShown(Of frmMessageEdit)(
            Sub(d)
                d.TextBox2.Text = strText
                d.Button1.PerformClick()
            End Sub)
        CallMember(frmL, "ButtonX5_Click", frmL.ButtonX5, EventArgs.Empty)
        ' A new message has MsgState 0, and TradeMan is the logged-in user.
        Dim r As DataRowCollection = Rows("SELECT ListNo,MsgState,TradeMan FROM TR_Message_List WHERE MsgText='" & strText & "'")
        Assert.Equal(1, r.Count)
        Assert.Equal(0, CInt(r(0)("MsgState")))
        Assert.Equal(main_ParamList.m_strUserName, r(0)("TradeMan").ToString)
        Dim li As ListViewItem = frmL.ListView1.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(x) Trim(CStr(x.Tag)) = r(0)("ListNo").ToString)
        Assert.NotNull(li)
        li.Selected = True
        Dim strState As String = ""
        ' The message is opened again from the list. LabelT3 shows 有效 while it is open, and
        ' Button3 marks it done, after which MsgState is 1 and MsgOkMan is the user.
        WhenShown(Of frmMessageEdit)(
            Sub(d)
                strState = d.LabelT3.Text
                d.Button3.PerformClick()
            End Sub)
        CallMember(frmL, "ButtonX4_Click", frmL.ButtonX4, EventArgs.Empty)
        frmL.Close()
        Assert.Equal("有效", strState)
        r = Rows("SELECT MsgState,MsgOkMan FROM TR_Message_List WHERE MsgText='" & strText & "'")
        Assert.Equal(1, CInt(r(0)("MsgState")))
        Assert.Equal(main_ParamList.m_strUserName, r(0)("MsgOkMan").ToString)
    End Sub

    <Fact>
    Public Sub BlackList_NameEnteredAtCheckInShowsTheWarning()
        ' A blacklisted guest (frmBlackListEdit), then a walk-in (mdlPublic.ShowCheckInEdit) where the name is typed and Enter pressed.
        Dim frmB As frmBlackList = CType(OpenFromMenu(GetType(frmBlackList)), frmBlackList)
        ' The time down to the millisecond keeps the blacklisted name unique across runs.
        Dim strName As String = "黑" & Now.ToString("HHmmssfff")
        WhenShown(Of frmBlackListEdit)(
            Sub(d)
                d.TextBox1.Text = strName
                d.TextBox2.Text = "110101198001015678"
                d.Button1.PerformClick()
            End Sub)
        CallMember(frmB, "ButtonX5_Click", frmB.ButtonX5, EventArgs.Empty)
        frmB.Close()
        ' A room of its own: a type, a building and one room named after the prefix, which
        ' ShowCheckInEdit opens below as E6101.
        SetupTests.AddRoomType("E6黑名单房", 200)
        SetupTests.AddBuilding("E6楼")
        SetupTests.AddRooms("E6楼", "E6黑名单房", "E6", 1, 1, 1)
        Dim strShown As String = Nothing
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                ' Waits until LabelR1 shows E6101, that is, until the check-in form has loaded the
                ' room.
                Pump(Function() f.LabelR1.Text.Contains("E6101"))
                ' Registered before the Enter, so the warning window that the blacklisted name
                ' raises is read and closed.
                WhenShown(Of frmBlackDisplay)(
                    Sub(b)
                        strShown = b.TextBox1.Text & "|" & b.TextBox2.Text
                        b.Button1.PerformClick()
                    End Sub)
                f.TextBoxM1.Text = strName
                ' KeyDown is called directly with Enter, as typing the name and pressing Enter
                ' would raise it.
                CallMember(f, "TextBoxM1_KeyDown", f.TextBoxM1, New KeyEventArgs(Keys.Enter))
                f.Close()
            End Sub)
        ' The check-in form is closed without checking in. The call returns once it closes, here
        ' with False.
        Assert.False(ShowCheckInEdit("", "", "E6101", True, "", False))
        Assert.Equal(strName & "|110101198001015678", strShown)
    End Sub

    <Fact>
    Public Sub Voucher_NewTypeThenBatchOfNumbersIsCreated()
        ' 电子券管理 → 类型 → 新增 (frmVoucherTypeEdit), then 批量添加 (frmVocuherAdd): numbers 1..3 with a prefix.
        Dim frmL As frmVoucherList = CType(OpenFromMenu(GetType(frmVoucherList)), frmVoucherList)
        ' The type name and prefix come from the clock, so each run's type and numbers are new. A
        ' prefix such as Q0512 with numbers 1 to 3 gives Q05121, Q05122 and Q05123.
        Dim strType As String = "代金" & Now.ToString("HHmmss")
        Dim strPre As String = "Q" & Now.ToString("mmss")
        WhenShown(Of frmVoucherType)(
            Sub(t)
                WhenShown(Of frmVoucherTypeEdit)(
                    Sub(d)
                        d.TextBox1.Text = strType
                        ' Value 50 and 30 days, read back below as Item_Value and Item_Days.
                        d.TextBox2.Text = "50"
                        d.TextBox3.Text = "30"
                        d.Button1.PerformClick()
                        ' a refused save leaves the dialog open, and 新增 would wait on it for ever
                        If d.Visible Then d.Close()
                    End Sub)
                ' frmVoucherType's Button1 opens the type dialog modally. After it returns, the
                ' type list is closed.
                t.Button1.PerformClick()
                t.Close()
            End Sub)
        ' The voucher list's ButtonX1 opens frmVoucherType modally, so the callbacks above run
        ' inside this call.
        CallMember(frmL, "ButtonX1_Click", frmL.ButtonX1, EventArgs.Empty)
        Dim intCount As Integer = -1
        WhenShown(Of frmVocuherAdd)(
            Sub(a)
                ' Selecting the type and pumping lets the dialog take up the type before the range
                ' and prefix are set.
                a.ListView2.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = strType).Selected = True
                Pump()
                a.TextBox1.Text = "1"
                a.TextBox2.Text = "3"
                a.TextBox4.Text = strPre
                ' ButtonM1 builds the numbers 1 to 3, and their count is kept in intCount.
                ' MButton1 saves them. A dialog still open afterwards is closed, so Button6_Click
                ' returns.
                a.ButtonM1.PerformClick()
                intCount = a.ListView1.Items.Count
                a.MButton1.PerformClick()
                If a.Visible Then a.Close()
            End Sub)
        CallMember(frmL, "Button6_Click", frmL.Button6, EventArgs.Empty)
        frmL.Close()
        Assert.Equal(3, intCount)
        Dim r As DataRowCollection = Rows("SELECT Item_No,Item_Type,Item_Value,Item_Days,Item_State FROM TR_Vouchers_Item WHERE Item_No LIKE '" & strPre & "%' ORDER BY Item_No")
        Assert.Equal(3, r.Count)
        Assert.Equal(strPre & "1", r(0)("Item_No").ToString.Trim)
        Assert.Equal(strType, r(2)("Item_Type").ToString.Trim)
        Assert.Equal(50.0, CDbl(r(2)("Item_Value")))
        Assert.Equal(30, CInt(r(2)("Item_Days")))
        ' Item_State 0 is the registered state. The voucher tests further on write 1 for an issued
        ' voucher.
        Assert.Equal(0, CInt(r(2)("Item_State")))
    End Sub

    <Fact>
    Public Sub FlashSale_NewCampaignIsSavedOnceAndThenUpdated()
        ' As frmWXReportItemTJ's 新建 opens it: save a new campaign, then change the title and save again.
        ProgramSession.Start()
        Dim strTitle As String = "秒杀" & Now.ToString("HHmmssfff")
        Dim strListNo As String = ""
        Dim f As New frmWXSeckillEdit
        f.m_blnIsNewFlag = True
        ' New mode with ListNo "0". The first save creates the campaign and leaves its ListNo in
        ' m_strMListNo, so the second save updates that row instead of adding another.
        f.m_strMListNo = "0"
        WhenShown(Of frmWXSeckillEdit)(
            Sub(d)
                d.TextBox1.Text = strTitle
                d.Button1.PerformClick()
                strListNo = d.m_strMListNo
                d.TextBox1.Text = strTitle & "B"
                d.Button1.PerformClick()
                d.Button2.PerformClick()
            End Sub)
        Messages.Clear()
        f.ShowDialog()
        Assert.True(f.m_blnUpdateFlag, String.Join(" | ", Messages))
        f.Dispose()
        ' LIKE with the title as a prefix catches both the first title and the B title, so a
        ' second insert would show up as Count 2.
        Dim r As DataRowCollection = Rows("SELECT ListNo,TitleText,StateID FROM WX_Seckill_Main WHERE TitleText LIKE '" & strTitle & "%'")
        Assert.Equal(1, r.Count)
        Assert.Equal(strListNo, r(0)("ListNo").ToString)
        Assert.Equal(strTitle & "B", r(0)("TitleText").ToString.Trim)
        ' StateID 0 for a campaign just created.
        Assert.Equal(0, CInt(r(0)("StateID")))
    End Sub

    <Fact>
    Public Sub GuestHistory_NewRecordIsSavedFromTheHistoryWindow()
        ProgramSession.Start()
        Dim strName As String = "史" & Now.ToString("HHmmssfff")
        Dim frm As Form = ProgramSession.OpenFromMenu(GetType(frmHisCustom))
        WhenShown(Of frmHisCustomEdit)(Sub(f)
                                           f.TextBoxX1.Text = strName
                                           f.TextBoxX2.Text = "110101199001011234"
                                           f.Button1.PerformClick()
                                       End Sub)
        ' ButtonX5 opens frmHisCustomEdit modally for the callback above, which saves name and ID.
        CallMember(frm, "ButtonX5_Click", frm, EventArgs.Empty)
        ProgramSession.Pump()
        frm.Close()
        ' Matched on both name and ID number.
        Assert.Equal(1, Rows("SELECT ListNo FROM TR_His_Custom_Inform WHERE His_Name='" & strName & "' AND His_IDNo='110101199001011234'").Count)
    End Sub

    ' ---- vouchers, agency commission, app requests and flash sales

    <Fact>
    Public Sub Voucher_SentToAMemberIsActivatedItsSMSQueuedAndTheViewAcceptsIt()
        ProgramSession.Start()
        ' strTag builds the type, the voucher number (G + tag + 1, the only number of the batch)
        ' and the member card (G8 + tag).
        Dim strTag As String = Now.ToString("mmssfff")
        Dim strType As String = "G8券" & strTag
        Dim strNo As String = "G" & strTag & "1"
        ' a type (frmVoucherTypeEdit, as frmVoucherType's 新增 opens it) and one voucher (frmVocuherAdd, 批量添加)
        WhenShown(Of frmVoucherTypeEdit)(
            Sub(d)
                d.TextBox1.Text = strType
                d.TextBox2.Text = "20"
                d.TextBox3.Text = "7"
                d.Button1.PerformClick()
            End Sub)
        ' The type dialog is made directly in new mode with ListNo "0", then shown. The callback
        ' above saves value 20 and 7 days.
        Dim t As New frmVoucherTypeEdit With {.m_blnNewFlag = True, .m_strListNo = "0", .m_strItemType = "", .m_strRemarks = ""}
        t.ShowDialog()
        t.Dispose()
        ' A batch of one number, from 1 to 1 with prefix G + tag, which yields exactly strNo.
        WhenShown(Of frmVocuherAdd)(
            Sub(a)
                a.ListView2.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = strType).Selected = True
                a.TextBox1.Text = "1"
                a.TextBox2.Text = "1"
                a.TextBox4.Text = "G" & strTag
                a.ButtonM1.PerformClick()
                a.MButton1.PerformClick()
            End Sub)
        Dim fa As New frmVocuherAdd
        fa.ShowDialog()
        fa.Dispose()
        ' The member card the voucher is sent to.
        NewMemberCard("G8" & strTag, "赵八")
        ' 电子券管理 → 发送 (frmVoucherSMS): the voucher from its picker, the member from the member list, an SMS text.
        Dim strResult As String = ""
        WhenShown(Of frmVoucherSMS)(
            Sub(s)
                WhenShown(Of frmVoucherSelList)(
                    Sub(p)
                        ' The picker is opened by frmVoucherSMS's ButtonX1. The voucher is ticked
                        ' by its number and confirmed with Button1.
                        p.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = strNo).Checked = True
                        p.Button1.PerformClick()
                    End Sub)
                s.ButtonX1.PerformClick()
                WhenShown(Of frmVoucherVIPList)(
                    Sub(p)
                        p.ListView2.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = "G8" & strTag).Checked = True
                        ' The member list asks for confirmation before adding. Yes is given, and
                        ' the default OK is restored.
                        ProgramSession.MessageAnswer = DialogResult.Yes
                        p.Button2.PerformClick()
                        ProgramSession.MessageAnswer = DialogResult.OK
                    End Sub)
                s.ButtonX3.PerformClick()
                ' CheckBox1 turns the SMS on. ## and ** in the text become the member's name and
                ' the voucher number, as the SMS assert below shows.
                s.CheckBox1.Checked = True
                s.TextBox1.Text = "##您好,券号**"
                s.Button2.PerformClick()
                ' After Button2 sends, Label4 reports the counts: one in the list, one sent, one
                ' SMS.
                strResult = s.Label4.Text
                If s.Visible Then s.Close()
            End Sub)
        Dim frmL As frmVoucherList = CType(OpenFromMenu(GetType(frmVoucherList)), frmVoucherList)
        ' The voucher list's ButtonX2 opens frmVoucherSMS modally, so the callback above runs
        ' inside this call.
        CallMember(frmL, "ButtonX2_Click", frmL.ButtonX2, EventArgs.Empty)
        frmL.Close()
        Assert.Equal("目录:1张,发送1张,短信 1条", strResult)
        Dim r As DataRowCollection = Rows("SELECT ListNo,Item_State,Sub_No,EndTime FROM TR_Vouchers_Item WHERE Item_No='" & strNo & "'")
        ' Sending sets Item_State 1, ties the voucher to the card in Sub_No, and sets EndTime to
        ' today plus the type's 7 days.
        Assert.Equal(1, CInt(r(0)("Item_State")))
        Assert.Equal("G8" & strTag, r(0)("Sub_No").ToString)
        Assert.Equal(GetServerDate().Date.AddDays(7), CDate(r(0)("EndTime")).Date)
        Assert.Equal("赵八您好,券号" & strNo, Rows("SELECT SMS_Text FROM Web_SMS_Item WHERE VIP_SubNo='G8" & strTag & "'")(0)(0).ToString)
        ' as frmVoucherPayFor opens it for the number typed at payment: shown as active and accepted
        Dim v As New frmVoucherView With {.m_strListNo = r(0)("ListNo").ToString}
        Dim strState As String = ""
        WhenShown(Of frmVoucherView)(
            Sub(d)
                strState = d.LabelT5.Text & "|" & d.LabelT13.Text & "|" & d.LabelT15.Text
                d.MButton1.PerformClick()
            End Sub)
        v.ShowDialog()
        ' 激活 is shown for the issued voucher, and LabelT15 shows the daily hours 00:00至23:59.
        Assert.Equal("激活|G8" & strTag & "|00:00至23:59", strState)
        Assert.True(v.m_blnUpdateFlag, String.Join(" | ", Messages))
        v.Dispose()
    End Sub

    <Fact>
    Public Sub Voucher_PastItsEndIsRefusedInTheViewAndMarkedExpired()
        ProgramSession.Start()
        Dim strNo As String = "X" & Now.ToString("mmssfff")
        ' Dates come from the server's clock: traded three days ago, started two days ago, ended
        ' yesterday. State 1, with the daily window stored as 1900-01-01 times.
        Dim datNow As Date = GetServerDate()
        ' an issued voucher whose last day was yesterday (vouchers are issued by frmVoucherSMS, above)
        Assert.True(RunCommSql("INSERT INTO TR_Vouchers_Item(Item_No,Item_Type,Item_Value,Item_Days,Item_State,TradeTime,StartTime,EndTime,Chain_No,Time1,Time2) VALUES('" & strNo & "','代金',20,1,1,'" & datNow.AddDays(-3).ToString("yyyy-MM-dd") & "','" & datNow.AddDays(-2).ToString("yyyy-MM-dd") & "','" & datNow.AddDays(-1).ToString("yyyy-MM-dd") & "','','1900-01-01 00:00','1900-01-01 23:59')", True, False, False))
        Dim strListNo As String = Rows("SELECT ListNo FROM TR_Vouchers_Item WHERE Item_No='" & strNo & "'")(0)(0).ToString
        Messages.Clear()
        Dim v As New frmVoucherView With {.m_strListNo = strListNo}
        WhenShown(Of frmVoucherView)(
            Sub(d)
                ' MButton1 is refused for the expired voucher and the view stays open, so it is
                ' closed by hand.
                d.MButton1.PerformClick()
                d.Close()
            End Sub)
        v.ShowDialog()
        Assert.False(v.m_blnUpdateFlag)
        v.Dispose()
        Assert.Contains(Messages, Function(m) m.Contains("已过期"))
        ' Item_State 4 after the refusal: the view writes the voucher's state in the table as well
        ' as showing the 已过期 message.
        Assert.Equal(4, CInt(Rows("SELECT Item_State FROM TR_Vouchers_Item WHERE ListNo=" & strListNo)(0)(0)))
    End Sub

    <Fact>
    Public Sub VoucherSMS_MemberTakenTwiceFromTheMemberListIsListedOnceWithItsSex()
        Dim strNo As String = "G9" & Now.ToString("mmssfff")
        NewMemberCard(strNo, "钱九")
        ' Sub_Sex is set directly so that column 3 of the send list shows 女 followed by the card
        ' number.
        Assert.True(RunCommSql("UPDATE VIP_Item SET Sub_Sex='女' WHERE Sub_No='" & strNo & "'", True, False, False))
        ' 电子券管理 → 发送 (frmVoucherSMS): the same member taken twice from the member list (frmVoucherVIPList)
        Dim lstRows As New List(Of String)
        WhenShown(Of frmVoucherSMS)(
            Sub(s)
                ' The same member is picked twice through ButtonX3. The send list must still hold
                ' only one line.
                For i As Integer = 1 To 2
                    WhenShown(Of frmVoucherVIPList)(
                        Sub(p)
                            p.ListView2.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = strNo).Checked = True
                            ProgramSession.MessageAnswer = DialogResult.Yes
                            p.Button2.PerformClick()
                            ProgramSession.MessageAnswer = DialogResult.OK
                        End Sub)
                    s.ButtonX3.PerformClick()
                Next
                lstRows.AddRange(s.ListView2.Items.Cast(Of ListViewItem)().Select(Function(x) x.SubItems(3).Text))
                s.Close()
            End Sub)
        Dim frmL As frmVoucherList = CType(OpenFromMenu(GetType(frmVoucherList)), frmVoucherList)
        CallMember(frmL, "ButtonX2_Click", frmL.ButtonX2, EventArgs.Empty)
        frmL.Close()
        ' One line only, whose column 3 reads 女:card number.
        Assert.Equal({"女:" & strNo}, lstRows)
    End Sub

    ''' <summary>A room of a new type in a new building, and a walk-in guest in it; gives the stay's room line.</summary>
    Private Shared Function NewRoomStay(ByVal p_prefix As String, ByVal p_guest As String) As String
        ProgramSession.Start()
        Dim strType As String = p_prefix & "型"
        ' A type at 300, a building and one room numbered prefix + 101. WalkIn checks the guest
        ' into that room at 300 and must succeed.
        SetupTests.AddRoomType(strType, 300)
        SetupTests.AddBuilding(p_prefix & "楼")
        SetupTests.AddRooms(p_prefix & "楼", strType, p_prefix, 1, 1, 1)
        Assert.True(SetupTests.WalkIn(p_prefix & "101", p_guest, 300), String.Join(" | ", Messages))
        ' The stay's room line is found by its room number, which is new because the prefix comes
        ' from the clock.
        Return Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Room_No='" & p_prefix & "101'")(0)(0).ToString
    End Function

    <Fact>
    Public Sub AgencyCommission_OfAStayIsPaidInFrmAgencyPayForAndListedInThePayments()
        Dim strPre As String = "GA" & Now.ToString("mmss")
        Dim strBList As String = NewRoomStay(strPre, "孙十")
        Dim strAg As String = "G8A" & Now.ToString("mmss")
        ' 中介公司信息 → 新增 (frmAgencyEdit) with a commission of 35 a night on the stay's room type
        Dim frmA As frmAgencyInform = CType(OpenFromMenu(GetType(frmAgencyInform)), frmAgencyInform)
        WhenShown(Of frmAgencyEdit)(
            Sub(d)
                d.TextBoxX1.Text = strAg
                d.TextBoxX2.Text = "近邻旅行社"
                d.Button1.PerformClick()
                Pump()
                d.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(1).Text = strPre & "型").Selected = True
                WhenShown(Of frmAgencyItemEdit)(
                    Sub(p)
                        ' 260 in TextBoxX3 and a commission of 35 in TextBoxX4 for the stay's room
                        ' type.
                        p.TextBoxX3.Text = "260"
                        p.TextBoxX4.Text = "35"
                        p.Button1.PerformClick()
                    End Sub)
                CallMember(d, "Button4_Click", d.Button4, EventArgs.Empty)
                d.Close()
            End Sub)
        CallMember(frmA, "ButtonX5_Click", frmA.ButtonX5, EventArgs.Empty)
        ' the stay put on the agency, as frmCheckInEdit's 中介 button sends it after frmAgencySelList
        Assert.True(RunCommSql("EXECUTE TR_AgencySetRoomBill '" & Chain() & "'," & strBList & ",'" & strAg & "','admin',0", True, False, False))
        CallMember(frmA, "ButtonX1_Click", frmA.ButtonX1, EventArgs.Empty)
        frmA.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.Text.Trim = strAg).Selected = True
        ' 佣金明细 (frmAgencyRoomList): the night ticked, 返佣金 (frmAgencyPayFor) paid in cash
        Dim strLine As String = ""
        Dim strPay As String = ""
        WhenShown(Of frmAgencyRoomList)(
            Sub(l)
                Dim li As ListViewItem = l.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = strPre & "101")
                ' Columns 1, 4 and 6 of the night's line; before payment they read 孙十|35|未结.
                strLine = li.SubItems(1).Text & "|" & li.SubItems(4).Text & "|" & li.SubItems(6).Text
                li.Checked = True
                WhenShown(Of frmAgencyPayFor)(
                    Sub(p)
                        ' TextBox1 and TextBox4 show 35 and 1 for the one ticked night. TextBox2
                        ' takes the receiver's name before Button1 pays.
                        strPay = p.TextBox1.Text & "|" & p.TextBox4.Text
                        p.TextBox2.Text = "李经理"
                        p.Button1.PerformClick()
                    End Sub)
                CallMember(l, "Button4_Click", l.Button4, EventArgs.Empty)
                l.Close()
            End Sub)
        ' ButtonX7 opens the commission list of the selected agency. The callbacks above run
        ' inside this call.
        CallMember(frmA, "ButtonX7_Click", frmA.ButtonX7, EventArgs.Empty)
        ' 返佣记录 (frmAgencyPayList): the payment listed
        Dim lstPaid As New List(Of String)
        WhenShown(Of frmAgencyPayList)(
            Sub(l)
                For Each x As ListViewItem In l.ListView1.Items
                    If x.Text = strAg Then lstPaid.Add(x.SubItems(2).Text & "|" & x.SubItems(3).Text & "|" & x.SubItems(4).Text)
                Next
                l.Close()
            End Sub)
        CallMember(frmA, "ButtonX8_Click", frmA.ButtonX8, EventArgs.Empty)
        frmA.Close()
        Assert.Equal("孙十|35|未结", strLine)
        Assert.Equal("35|1", strPay)
        ' AgState of the room line is 1 after the payment.
        Assert.Equal(1, CInt(Rows("SELECT AgState FROM TR_Agency_RoomList WHERE BListNo=" & strBList)(0)(0)))
        ' The payment list shows type, amount and count for this agency: 现金|35|1.
        Assert.Equal({"现金|35|1"}, lstPaid)
    End Sub

    <Fact>
    Public Sub CheckoutRequest_FromTheAppIsListedAndMarkedSeenOnce()
        Dim strPre As String = "GC" & Now.ToString("mmss")
        Dim strBList As String = NewRoomStay(strPre, "周一")
        Dim strDay As String = GetServerDate().ToString("yyyy-MM-dd")
        ' the member app's checkout request (the app writes TR_RoomCancelList; nothing in the program does)
        Assert.True(RunCommSql("INSERT INTO TR_RoomCancelList(RoomNo,BListNo,ViewFlag,SubNo,TradeTime,SendTime,SendCount,ViewTime,ViewUser,SendID) VALUES('" & strPre & "101'," & strBList & ",0,'V" & strPre & "','" & strDay & " 23:00:00','" & strDay & " 23:00:00',2,'1900-01-01','','0')", True, False, False))
        Dim frmL As frmVIPRoomCancelList = CType(OpenFromMenu(GetType(frmVIPRoomCancelList)), frmVIPRoomCancelList)
        ' Waits until the list, which the form fills after opening, shows the room.
        Pump(Function() frmL.ListView1.Items.Cast(Of ListViewItem)().Any(Function(x) x.Text = strPre & "101"))
        Dim strShown As String = ""
        ' The request is opened twice. The first pass marks it seen with Button2; the second finds
        ' Button2 disabled and leaves with Button1.
        For Each blnSecond As Boolean In {False, True}
            frmL.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = strPre & "101").Selected = True
            WhenShown(Of frmVIPRoomCancelListEdit)(
                Sub(d)
                    ' Each pass appends room, guest, state, send count, viewer and Button2's
                    ' Enabled, ending with a semicolon.
                    strShown &= d.LabelT1.Text & "|" & d.LabelT2.Text & "|" & d.LabelT6.Text & "|" & d.LabelT9.Text & "|" & d.LabelT10.Text & "|" & d.Button2.Enabled & ";"
                    If d.Button2.Enabled Then d.Button2.PerformClick() Else d.Button1.PerformClick()
                End Sub)
            CallMember(frmL, "Button4_Click", frmL, EventArgs.Empty)
        Next
        frmL.Close()
        ' seen once: opened again, it shows who saw it and can no longer be marked
        Assert.Equal(strPre & "101|周一|入住|2||True;" & strPre & "101|周一|入住|2|" & main_ParamList.m_strUserName & "|False;", strShown)
        Assert.Equal(1, CInt(Rows("SELECT ViewFlag FROM TR_RoomCancelList WHERE BListNo=" & strBList)(0)(0)))
    End Sub

    <Fact>
    Public Sub FlashSaleItem_PriceAndCountAreCheckedAndSaved()
        ' a campaign saved in frmWXSeckillEdit, with one item (frmGMSItemSelList writes it from the delivery items)
        ProgramSession.Start()
        Dim f As New frmWXSeckillEdit With {.m_blnIsNewFlag = True, .m_strMListNo = "0"}
        Messages.Clear()
        Dim strMList As String = "", strItem As String = ""
        WhenShown(Of frmWXSeckillEdit)(
            Sub(d)
                d.TextBox1.Text = "G8秒杀" & Now.ToString("mmssfff")
                d.Button1.PerformClick()
                strMList = d.m_strMListNo
                ' The item is written straight into the new campaign with count, price and
                ' NowCount 0. RefreshItemList, called with no arguments, reloads the list so the
                ' item is at index 0.
                Assert.True(RunCommSql("INSERT INTO WX_Seckill_Item(MListNo,ItemNo,ItemName,ItemUnite,wximage,wxitemtype,ItemCount,ItemPrice,NowCount) VALUES(" & strMList & ",'G801','果篮','份','','礼品',0,0,0)", True, False, False))
                CallMember(d, "RefreshItemList")
                d.ListView1.Items(0).Selected = True
                WhenShown(Of frmWXSeckillItem)(
                    Sub(p)
                        ' Price 9.9 with count 2.5 is refused with 数量必须是大于0的整数 and the dialog
                        ' stays visible. Count 5 is then accepted.
                        p.TextBoxX4.Text = "9.9"
                        p.TextBoxX5.Text = "2.5"
                        p.Button1.PerformClick()
                        Assert.True(p.Visible)
                        p.TextBoxX5.Text = "5"
                        p.Button1.PerformClick()
                    End Sub)
                CallMember(d, "Button4_Click", d.Button4, EventArgs.Empty)
                ' a delivery item added through 选择项目 (frmGMSItemSelList) keeps its picture
                strItem = "G8H" & Now.ToString("HHmmssfff")
                ' A delivery item type, and an item with picture hs.jpg whose TypeListNo is
                ' MAX(ListNo) of CGS_Item_Type.
                Assert.True(RunCommSql("INSERT INTO CGS_Item_Type(Item_Type) VALUES('G8鲜花')", True, False, False))
                Assert.True(RunCommSql("INSERT INTO CGS_Item_List(ItemNo,ItemName,ItemSpell,ItemUnite,ItemPrice,Enabled,wximage,TypeListNo) SELECT '" & strItem & "','花束','HS','束',30,1,'hs.jpg',MAX(ListNo) FROM CGS_Item_Type", True, False, False))
                WhenShown(Of frmGMSItemSelList)(
                    Sub(s)
                        ' The picker is searched by the new item number, so its row is item 0 of
                        ' ListView3.
                        s.TextBox1.Text = strItem
                        s.ListView3.Items(0).Checked = True
                        s.Button3.PerformClick()
                        If s.Visible Then s.Close()
                    End Sub)
                CallMember(d, "Button3_Click", d.Button3, EventArgs.Empty)
                ' Button2 closes the campaign dialog, ending ShowDialog below.
                d.Button2.PerformClick()
            End Sub)
        f.ShowDialog()
        f.Dispose()
        ' The copied item keeps its picture name hs.jpg in wximage.
        Assert.Equal("hs.jpg", Rows("SELECT wximage FROM WX_Seckill_Item WHERE MListNo=" & strMList & " AND ItemNo='" & strItem & "'")(0)(0).ToString)
        Assert.Contains(Messages, Function(m) m.Contains("数量必须是大于0的整数"))
        Dim r As DataRowCollection = Rows("SELECT ItemPrice,ItemCount,NowCount FROM WX_Seckill_Item WHERE MListNo=" & strMList)
        Assert.Equal(9.9, CDbl(r(0)("ItemPrice")))
        Assert.Equal(5.0, CDbl(r(0)("ItemCount")))
        ' NowCount follows ItemCount to 5 after the save.
        Assert.Equal(5.0, CDbl(r(0)("NowCount")))
    End Sub

End Class

' ---- reports
' The customer, agency, member-statement and WeChat-mall reports, each opened as the program opens
' it and showing the figures of accounts, stays and bills written just before.
Partial Public Class CustomerTests

    Private Shared Function NewNo(ByVal p_head As String) As String
        ' The head plus the time down to the millisecond, for example G4C143005123. Two calls
        ' within the same millisecond give the same number.
        Return p_head & Now.ToString("HHmmssfff")
    End Function

    Private Shared Function Num(ByVal p_li As ListViewItem, ByVal p_col As Integer) As Double
        ' StringToDouble, the program's own parser, reads the cell text so that cells such as 800
        ' or 200.5 compare as numbers.
        Return main_ParamList.StringToDouble(p_li.SubItems(p_col).Text)
    End Function

    ''' <summary>A stay of one night in room 8101 with a room charge of p_value, as check-in leaves it
    ''' (its fields written here; a customer number when it is on an agreement); its room-line number.</summary>
    Private Shared Function OneNightStay(ByVal p_orderNo As String, ByVal p_value As Double, ByVal p_customNo As String) As String
        ProgramSession.Start()
        ' One timestamp is used for the made, check-in, selection and trade times, so all three
        ' rows agree.
        Dim strT As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        ' The order is written with Order_State 1 and the customer number. It is empty when the
        ' stay is not on an agreement.
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,SelRoomState,Chain_No,Custom_Name,Custom_No,MadeTime,CheckInTime,TempFlag) VALUES('" &
            p_orderNo & "',1,1,'" & Chain() & "','客人','" & p_customNo & "','" & strT & "','" & strT & "',0)", False))
        ' One night in room 8101 of type 标准间 at p_value, leaving tomorrow at 12:00, marked as the
        ' main room.
        Assert.True(RunCommSql("INSERT INTO TR_Order_Room_List(Order_No,Room_No,Room_Type,RoomPrice,Room_BillState,SelectRoomTime,Into_Date,Cancel_Date,Sited_Days,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Man_Name,IsMainRoom) VALUES('" &
            p_orderNo & "','8101','标准间'," & p_value & ",2,'" & strT & "','" & strT & "','" & Now.AddDays(1).ToString("yyyy-MM-dd") & " 12:00:00',1,0,0,0,'客人',1)", False))
        ' The new room line is found by order number. Its ListNo is what the charge row and the
        ' caller use.
        Dim strBList As String = Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & p_orderNo & "'")(0)(0).ToString
        ' The room charge FF at p_value × 1 on that line, with OrigBListNo equal to BListNo.
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Price,Item_Count,Item_Value,PayFor_Type,PayFor_Value," &
            "Credit_Flag,CheckOk,StrikeListNo,PayOtherListNo,PayUpListNo) VALUES('" & p_orderNo & "'," & strBList & "," & strBList & ",'8101','" & strT & "','admin','FF','房费','客房'," & p_value & ",1," & p_value & ",'',0,0,0,0,0,0)", False))
        Return strBList
    End Function

    <Fact>
    Public Sub CustomerReports_ShowTheAccountChargePaymentAndTheSettledStay()
        ProgramSession.Start()
        Dim strC As String = NewNo("G4C")
        Assert.True(RunCommSql("INSERT INTO TR_Custom_Inform(CustomNo,CustomName,CustomType,CustomState,HangFlag,HangLimit,HangSumAll,ScoreSumAll,Chain_No) VALUES('" & strC & "','西湖公司','协议单位','正常',1,5000,0,0,'" & Chain() & "')", True, False, False))
        Dim strCListNo As String = Rows("SELECT ListNo FROM TR_Custom_Inform WHERE CustomNo='" & strC & "'")(0)(0).ToString
        ' A stay on the agreement, settled in cash (frmOrderReckon).
        Dim strNo As String = NewNo("G4O")
        ' frmOrderReckon gets the order, room 8101 and the room line from OneNightStay. The stay
        ' is on customer strC, so the settlement leaves a settled stay of 260 on the agreement.
        Dim frmOut As New frmOrderReckon With {.m_strOrderNo = strNo, .m_strRoomNo = "8101", .m_strBListNo = OneNightStay(strNo, 260, strC), .m_strDefCustomNo = "", .m_strDefVipSubNo = ""}
        frmOut.Show()
        Pump()
        frmOut.ComboBox1.Text = "现金"
        ' Button1 settles in cash; m_blnUpdateFlag True shows it did.
        frmOut.Button1.PerformClick()
        Pump()
        Assert.True(frmOut.m_blnUpdateFlag)
        ' Its account (协议客户管理 → 账目明细): a charge of 800, then 300 repaid in cash.
        Dim frmC As frmCustomInform = CType(OpenFromMenu(GetType(frmCustomInform)), frmCustomInform)
        frmC.TextBoxX1.Text = strC
        CallMember(frmC, "ButtonX1_Click", frmC.ButtonX1, EventArgs.Empty)
        frmC.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strCListNo).Selected = True
        WhenShown(Of frmCustomRepDubtList)(
            Sub(l)
                WhenShown(Of frmCustomDubtEdit)(Sub(d)
                                                    d.TextBox1.Text = "800"
                                                    d.TextBox3.Text = "会议费"
                                                    d.Button1.PerformClick()
                                                End Sub)
                CallMember(l, "ButtonX3_Click", l.ButtonX3, EventArgs.Empty)
                WhenShown(Of frmRPTCustomPay)(Sub(p) p.Close())
                WhenShown(Of frmCustomDubtEdit)(Sub(d)
                                                    d.TextBox1.Text = "300"
                                                    d.Button1.PerformClick()
                                                End Sub)
                CallMember(l, "Button4_Click", l.Button4, EventArgs.Empty)
                l.Close()
            End Sub)
        CallMember(frmC, "ButReport1_Click", frmC.ButReport1, EventArgs.Empty)
        ' Each report button opens its report; searched by the customer number, it shows:
        Dim lstSeen As New List(Of String)
        ' objRead fills TextBox1 with the customer number, runs Button1_Click, records the form's
        ' type name with one text built from ListView1, and closes the form. Controls.Find
        ' searches nested controls too.
        Dim objRead As Action(Of Form, Func(Of ListView, String)) =
            Sub(f, p_read)
                f.Controls.Find("TextBox1", True)(0).Text = strC
                CallMember(f, "Button1_Click", Nothing, EventArgs.Empty)
                lstSeen.Add(f.GetType().Name & " " & p_read(CType(f.Controls.Find("ListView1", True)(0), ListView)))
                f.Close()
            End Sub
        ' Columns 8, 9 and 11 of the first line: charged 800, paid 300, owed 500.
        WhenShown(Of frmCustomRepReceiveTJ)(Sub(f) objRead(f, Function(lv) String.Join("/", {8, 9, 11}.Select(Function(i) Num(lv.Items(0), i)))))
        CallMember(frmC, "ButReport2_Click", Nothing, EventArgs.Empty)
        ' Column 4 gives the amount and column 6 the type: 300现金.
        WhenShown(Of frmCustomRepPayForList)(Sub(f) objRead(f, Function(lv) Num(lv.Items(0), 4) & lv.Items(0).SubItems(6).Text))
        CallMember(frmC, "ButReport3_Click", Nothing, EventArgs.Empty)
        ' Columns 6 and 16: 1 stay and 260, the settled stay from frmOrderReckon.
        WhenShown(Of frmCustomRepScoreTJ)(Sub(f) objRead(f, Function(lv) Num(lv.Items(0), 6) & "/" & Num(lv.Items(0), 16)))
        CallMember(frmC, "ButReport4_Click", Nothing, EventArgs.Empty)
        ' Every line of the account report, with cells joined by | and lines by commas. It is
        ' checked below by fragments.
        WhenShown(Of frmCustomRepReceiveYLB)(Sub(f) objRead(f, Function(lv) String.Join(",", lv.Items.Cast(Of ListViewItem)().Select(Function(x) String.Join("|", x.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text.Trim()))))))
        CallMember(frmC, "ButReport6_Click", Nothing, EventArgs.Empty)
        ' a second repayment of 300 like the first (same time, operator, type and remarks) counts too
        Assert.True(RunCommSql("INSERT INTO TR_Custom_Dubt_List(TradeTime,Chain_No,CustomListNo,PayForValue,ScoreValue,PayForType,TradeMan,FreeFlag,HangState,DoType,Remarks) SELECT TradeTime,Chain_No,CustomListNo,PayForValue,ScoreValue,PayForType,TradeMan,FreeFlag,HangState,DoType,Remarks FROM TR_Custom_Dubt_List WHERE CustomListNo=" & strCListNo & " AND PayForValue=300", True, False, False))
        WhenShown(Of frmCustomRepPayForList)(Sub(f) objRead(f, Function(lv) Num(lv.Items(0), 4) & "/" & Num(lv.Items.Cast(Of ListViewItem)().First(Function(x) x.Text = "合计:"), 4)))
        CallMember(frmC, "ButReport3_Click", Nothing, EventArgs.Empty)
        frmC.Close()
        ' Take(3), because the fourth and fifth entries are checked on their own below.
        Assert.Equal({"frmCustomRepReceiveTJ 800/300/500", "frmCustomRepPayForList 300现金", "frmCustomRepScoreTJ 1/260"}, lstSeen.Take(3).ToArray())
        ' the account's lines: the charge and the payment, then the total
        Assert.Contains("|未清||800||补账:会议费|,", lstSeen(3))
        Assert.Contains("|未清|||300|回款:|,", lstSeen(3))
        Assert.EndsWith(",总计:|||||800|300||", lstSeen(3))
        Assert.Equal("frmCustomRepPayForList 600/600", lstSeen(4))
    End Sub

    <Fact>
    Public Sub AgencyReport_ShowsTheNightAndCommissionOfAStayPutOnTheAgency()
        ProgramSession.Start()
        Dim strAg As String = NewNo("G4A")
        ' The agency and its price for the room type, as frmAgencyEdit and frmAgencyItemEdit save them.
        Assert.True(RunCommSql("INSERT INTO TR_Agency_Inform(Comp_No,Comp_Name,Comp_LinkMan,Comp_TelNo,Chain_No) VALUES('" & strAg & "','假日旅行社','张','138','" & Chain() & "')", False))
        Dim strAL As String = Rows("SELECT ListNo FROM TR_Agency_Inform WHERE Comp_No='" & strAg & "'")(0)(0).ToString
        Assert.True(RunCommSql("INSERT INTO TR_Agency_RoomType(AListNo,RoomType,RoomPrice,AgencyVal) VALUES(" & strAL & ",'标准间',200,30)", False))
        ' A one-night stay put on the agency, with the statement frmCheckInEdit sends.
        Dim strBList As String = OneNightStay(NewNo("G4O"), 260, "")
        Assert.True(RunCommSql("EXECUTE TR_AgencySetRoomBill '" & Chain() & "'," & strBList & ",'" & strAg & "','admin',0", False))
        Dim frmA As frmAgencyInform = CType(OpenFromMenu(GetType(frmAgencyInform)), frmAgencyInform)
        CallMember(frmA, "ButtonX9_Click", Nothing, EventArgs.Empty)
        Pump()
        ' Single: the summary report opened by ButtonX9 must be the only one open.
        Dim frmR As frmAgencyReportHZ = Application.OpenForms.OfType(Of frmAgencyReportHZ)().Single()
        Dim li As ListViewItem = frmR.ListView1.Items.Cast(Of ListViewItem)().Single(Function(x) x.Text = strAg)
        frmR.Close()
        frmA.Close()
        ' Columns 4, 5 and 6 read 200 (the agency's price, not the 260 charged), 1 night and 30
        ' commission.
        Assert.Equal("200/1/30", String.Join("/", {4, 5, 6}.Select(Function(i) Num(li, i))))
    End Sub

    <Fact>
    Public Sub WXMallReport_ShowsAPaidBillByItemTypeBillAndPayment()
        ProgramSession.Start()
        Dim strBill As String = NewNo("G4W")
        Dim strT As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        ' A paid mall bill (state 1) with its item and payment, as the WeChat mall writes them.
        Assert.True(RunCommSql("INSERT INTO WX_Bill_Inform(Bill_No,Sub_No,BillState,ItemCount,ItemValue,DListNo,TradeTime,PayForTime,PayForType,ReceiveMan) VALUES('" & strBill & "','S1',1,3,66,0,'" & strT & "','" & strT & "','微信支付','李')", False))
        Assert.True(RunCommSql("INSERT INTO WX_Bill_Item(Item_No,Item_Name,wxitemtype,Item_Unite,Item_Price,Item_Count,Bill_No) VALUES('W01','月饼','食品','盒',22,3,'" & strBill & "')", False))
        Assert.True(RunCommSql("INSERT INTO WX_Bill_PayFor(PayForType,PayForVal,Bill_No,TradeTime) VALUES('微信支付',66,'" & strBill & "','" & strT & "')", False))
        Dim frm As frmWXReportItemTJ = CType(OpenFromMenu(GetType(frmWXReportItemTJ)), frmWXReportItemTJ)
        ' Waits until TimerRF has stopped, so the form's own first refresh is over before the
        ' filters are set.
        Pump(Function() Not frm.TimerRF.Enabled)
        frm.DateTime1.Value = Today
        ' 23.9999 hours reaches 23:59:59.64, so the range covers all of today.
        frm.DateTime2.Value = Today.AddHours(23.9999)
        frm.CheckBox2.Checked = True
        frm.TextBox1.Text = strBill
        Dim lstSeen As New List(Of String)
        ' Each tab index is paired with its list: 0 bills, 1 item types, 5 payments. The tab is
        ' selected before Button1_Click so the search fills that tab's list.
        For Each p As KeyValuePair(Of Integer, ListView) In {New KeyValuePair(Of Integer, ListView)(0, frm.ListView5), New KeyValuePair(Of Integer, ListView)(1, frm.ListView1), New KeyValuePair(Of Integer, ListView)(5, frm.ListView6)}
            frm.TabControl1.SelectedTabIndex = p.Key
            CallMember(frm, "Button1_Click", Nothing, EventArgs.Empty)
            lstSeen.Add(String.Join(",", p.Value.Items.Cast(Of ListViewItem)().Select(Function(x) String.Join("|", x.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text.Trim())))))
        Next
        frm.Close()
        Assert.StartsWith(strBill & "|", lstSeen(0))
        ' The bill line carries member S1, 3 items, 66 and the state 已支付.
        Assert.Contains("|S1|3|66|已支付|", lstSeen(0))
        ' One item-type line, 食品|3|66, and then the total line.
        Assert.Equal("食品|3|66,合计: 1 条|3|66", lstSeen(1))
        ' by payment: as billed, then as paid (the second section's heading carries no sum)
        Assert.Equal("微信支付|66,合计:|66,|,∑按实际付款时间统计|0,付款方式|付款金额,微信支付|66,合计:|66", lstSeen(2))
    End Sub

    <Fact>
    Public Sub WXMallReport_OpensOnTodayWithTodaysBillsListed()
        ProgramSession.Start()
        Dim strBill As String = NewNo("G23W")
        Dim strT As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Assert.True(RunCommSql("INSERT INTO WX_Bill_Inform(Bill_No,Sub_No,BillState,ItemCount,ItemValue,DListNo,TradeTime,PayForTime,PayForType,ReceiveMan) VALUES('" & strBill & "','S3',1,1,18,0,'" & strT & "','" & strT & "','微信支付','赵')", False))
        Assert.True(RunCommSql("INSERT INTO WX_Bill_Item(Item_No,Item_Name,wxitemtype,Item_Unite,Item_Price,Item_Count,Bill_No) VALUES('W03','咖啡','饮品','杯',18,1,'" & strBill & "')", False))
        ' opened from the menu, with nothing set by hand: the first tab lists the bills of today
        Dim frm As frmWXReportItemTJ = CType(OpenFromMenu(GetType(frmWXReportItemTJ)), frmWXReportItemTJ)
        ' Nothing is set by hand: the bill must come from the list the form fills when it opens.
        Pump(Function() Not frm.TimerRF.Enabled)
        Dim blnListed As Boolean = frm.ListView5.Items.Cast(Of ListViewItem)().Any(Function(x) x.Text.Trim() = strBill)
        frm.Close()
        Assert.True(blnListed)
    End Sub
' ---- customer prices, guest history and member cards at check-in

    ''' <summary>An account customer through 协议客户管理 → 新增 (frmCustomInformEdit); gives its ListNo.</summary>
    Private Shared Function NewAccountCustomer(ByVal p_no As String, ByVal p_pswd As String, ByVal p_limit As String) As String
        Dim frmC As frmCustomInform = CType(OpenFromMenu(GetType(frmCustomInform)), frmCustomInform)
        WhenShown(Of frmCustomInformEdit)(
            Sub(d)
                d.TextBoxA1.Text = p_no
                d.TextBoxA2.Text = p_no & "公司"
                ' CheckBox1 and the limit in TextBoxD2 make it an account customer. TextBoxD1
                ' holds the password that check-in may ask for.
                d.CheckBox1.Checked = True
                d.TextBoxD1.Text = p_pswd
                d.TextBoxD2.Text = p_limit
                d.Button1.PerformClick()
                d.Button2.PerformClick()
            End Sub)
        CallMember(frmC, "ButtonA1_Click", frmC.ButtonA1, EventArgs.Empty)
        frmC.Close()
        ' Found by customer number, with no chain filter.
        Return Rows("SELECT ListNo FROM TR_Custom_Inform WHERE CustomNo='" & p_no & "'")(0)(0).ToString
    End Function

    <Fact>
    Public Sub CustomPrice_RoomTypePriceOfACustomerIsChangedInItsDialog()
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssfff")
        Dim strType As String = "G11型" & strTag
        SetupTests.AddRoomType(strType, 320)
        ' No password and a limit of 0.
        Dim strC As String = NewAccountCustomer("P" & strTag, "", "0")
        Dim frmC As frmCustomInform = CType(OpenFromMenu(GetType(frmCustomInform)), frmCustomInform)
        frmC.TextBoxX1.Text = "P" & strTag
        CallMember(frmC, "ButtonX1_Click", frmC.ButtonX1, EventArgs.Empty)
        frmC.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strC).Selected = True
        Dim strShown As String = ""
        ' 编辑 → 重新生成 (the room types at their rack price), then 修改 on the type: frmCustomInformPrice
        WhenShown(Of frmCustomInformEdit)(
            Sub(d)
                ' Button3 asks before rebuilding the type list. Yes is given and OK restored.
                ProgramSession.MessageAnswer = DialogResult.Yes
                CallMember(d, "Button3_Click", d.Button3, EventArgs.Empty)
                ProgramSession.MessageAnswer = DialogResult.OK
                d.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(1).Text = strType).Selected = True
                WhenShown(Of frmCustomInformPrice)(
                    Sub(p)
                        ' The price dialog shows the type and 320 twice. The 288 put in TextBoxX3
                        ' is what the list's column 2 and TR_Custom_RoomType_List then hold.
                        strShown = p.TextBoxX1.Text & "|" & p.TextBoxX2.Text & "|" & p.TextBoxX3.Text
                        p.TextBoxX3.Text = "288"
                        p.Button1.PerformClick()
                    End Sub)
                CallMember(d, "Button4_Click", d.Button4, EventArgs.Empty)
                strShown &= "|" & d.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(1).Text = strType).SubItems(2).Text
                d.Close()
            End Sub)
        ' ButtonA2 opens the selected customer's edit dialog. The callbacks above run inside this
        ' call.
        CallMember(frmC, "ButtonA2_Click", frmC.ButtonA2, EventArgs.Empty)
        frmC.Close()
        Assert.Equal(strType & "|320|320|288", strShown)
        Assert.Equal(288.0, CDbl(Rows("SELECT RoomPrice FROM TR_Custom_RoomType_List WHERE CustomListNo=" & strC & " AND RoomType='" & strType & "'")(0)(0)))
    End Sub

    <Fact>
    Public Sub WXBill_PaidBillOpenedFromTheMallReportIsMarkedShipped()
        ProgramSession.Start()
        ' The date and time down to the millisecond keep the bill number unique.
        Dim strBill As String = "G11W" & Now.ToString("yyMMddHHmmssfff")
        Dim strT As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Assert.True(RunCommSql("INSERT INTO WX_Bill_Inform(Bill_No,Sub_No,BillState,ItemCount,ItemValue,DListNo,TradeTime,PayForTime,PayForType,ReceiveMan) VALUES('" & strBill & "','S2',1,2,40,0,'" & strT & "','" & strT & "','微信支付','王')", False))
        Assert.True(RunCommSql("INSERT INTO WX_Bill_Item(Item_No,Item_Name,wxitemtype,Item_Unite,Item_Price,Item_Count,Bill_No) VALUES('W02','茶叶','食品','盒',20,2,'" & strBill & "')", False))
        Dim frm As frmWXReportItemTJ = CType(OpenFromMenu(GetType(frmWXReportItemTJ)), frmWXReportItemTJ)
        Pump(Function() Not frm.TimerRF.Enabled)
        frm.DateTime1.Value = Today
        frm.DateTime2.Value = Today.AddHours(23.9999)
        frm.CheckBox2.Checked = True
        frm.TextBox1.Text = strBill
        frm.TabControl1.SelectedTabIndex = 0
        CallMember(frm, "Button1_Click", Nothing, EventArgs.Empty)
        frm.ListView5.Items.Cast(Of ListViewItem)().First(Function(x) x.Text.Trim() = strBill).Selected = True
        Dim strShown As String = ""
        ' 单据信息 (frmWXBillEdit) → 已发货
        WhenShown(Of frmWXBillEdit)(
            Sub(d)
                ' LabelT2 to LabelT4 show 已支付, member S2 and 2 items, and the item list holds one
                ' line.
                strShown = d.LabelT2.Text & "|" & d.LabelT3.Text & "|" & d.LabelT4.Text & "|" & d.ListView1.Items.Count
                ProgramSession.MessageAnswer = DialogResult.Yes
                ' Button3 asks first. Afterwards the dialog may already be closed or disposed,
                ' hence both checks before Close.
                d.Button3.PerformClick()
                ProgramSession.MessageAnswer = DialogResult.OK
                If Not d.IsDisposed AndAlso d.Visible Then d.Close()
            End Sub)
        CallMember(frm, "Button2_Click", frm.Button2, EventArgs.Empty)
        frm.Close()
        Assert.Equal("已支付|S2|2|1", strShown)
        ' BillState moves from 1 to 2.
        Assert.Equal(2, CInt(Rows("SELECT BillState FROM WX_Bill_Inform WHERE Bill_No='" & strBill & "'")(0)(0)))
    End Sub

    <Fact>
    Public Sub VoucherEdit_ARegisteredVoucherIsActivatedForItsDays()
        ProgramSession.Start()
        Dim strNo As String = "V" & Now.ToString("mmssfff")
        Dim strT As String = GetServerDate().ToString("yyyy-MM-dd HH:mm:ss")
        ' a registered voucher (state 0) of 5 days, as 批量添加 writes it
        Assert.True(RunCommSql("INSERT INTO TR_Vouchers_Item(Item_No,Item_Type,Item_Value,Item_Days,Item_State,TradeTime,Chain_No,Time1,Time2) VALUES('" & strNo & "','代金',30,5,0,'" & strT & "','','1900-01-01 00:00','1900-01-01 23:59')", True, False, False))
        Dim strListNo As String = Rows("SELECT ListNo FROM TR_Vouchers_Item WHERE Item_No='" & strNo & "'")(0)(0).ToString
        Dim frmL As frmVoucherList = CType(OpenFromMenu(GetType(frmVoucherList)), frmVoucherList)
        frmL.TextBox1.Text = strNo
        CallMember(frmL, "Button1_Click", frmL.Button1, EventArgs.Empty)
        frmL.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strListNo).Selected = True
        Dim strShown As String = ""
        WhenShown(Of frmVoucherEdit)(
            Sub(d)
                ' For a registered voucher: 登记, Button1 enabled, Button2 disabled.
                strShown = d.LabelT5.Text & "|" & d.Button1.Enabled & "|" & d.Button2.Enabled
                d.TextBox1.Text = "前台赠送"
                d.Button1.PerformClick()
            End Sub)
        CallMember(frmL, "Button4_Click", frmL.Button4, EventArgs.Empty)
        frmL.Close()
        Assert.Equal("登记|True|False", strShown)
        Dim r As DataRow = Rows("SELECT Item_State,EndTime,Remarks FROM TR_Vouchers_Item WHERE ListNo=" & strListNo)(0)
        Assert.Equal(1, CInt(r("Item_State")))
        ' Activation sets EndTime to today plus Item_Days, here 5, and stores TextBox1 in Remarks.
        Assert.Equal(GetServerDate().Date.AddDays(5), CDate(r("EndTime")).Date)
        Assert.Equal("前台赠送", r("Remarks").ToString)
    End Sub
    <Fact>
    Public Sub GuestHistory_FeedbackAddedInTheGuestsRecordIsSavedAndListed()
        ProgramSession.Start()
        Dim strName As String = "馈" & Now.ToString("HHmmssfff")
        Dim frm As Form = ProgramSession.OpenFromMenu(GetType(frmHisCustom))
        WhenShown(Of frmHisCustomEdit)(Sub(f)
                                           f.TextBoxX1.Text = strName
                                           ' The ID number ends in the current seconds and
                                           ' hundredths, so reruns differ.
                                           f.TextBoxX2.Text = "11010119800101" & Now.ToString("ssff")
                                           f.Button1.PerformClick()
                                           If f.Visible Then f.Close()
                                       End Sub)
        CallMember(frm, "ButtonX5_Click", frm, EventArgs.Empty)
        Dim strH As String = Rows("SELECT ListNo FROM TR_His_Custom_Inform WHERE His_Name='" & strName & "'")(0)(0).ToString
        CType(frm, frmHisCustom).ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strH).Selected = True
        Dim intListed As Integer = -1
        ' 修改 → the 客户反馈 page → 添加 (frmHisCustomItemEdit)
        WhenShown(Of frmHisCustomEdit)(
            Sub(f)
                ' Tab index 3 is selected before ButtonM1 opens the item dialog.
                f.SuperTabControl1.SelectedTabIndex = 3
                WhenShown(Of frmHisCustomItemEdit)(
                    Sub(d)
                        ' Room 8808, with the complaint stored in Text1 and the reply in Text2.
                        ' TypeID is read back as 0.
                        d.TextBox0.Text = "8808"
                        d.TextBox1.Text = "空调噪音大"
                        d.TextBox2.Text = "已换房"
                        d.Button1.PerformClick()
                    End Sub)
                f.ButtonM1.PerformClick()
                ' Counts the lines in which any cell equals the complaint. Exactly one must be
                ' listed.
                intListed = f.ListView2.Items.Cast(Of ListViewItem)().Count(Function(x) x.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Any(Function(s) s.Text.Trim() = "空调噪音大"))
                f.Close()
            End Sub)
        ' ButtonX4 opens the selected record. The callbacks above run inside this call.
        CallMember(frm, "ButtonX4_Click", frm, EventArgs.Empty)
        frm.Close()
        Dim r As DataRowCollection = Rows("SELECT TypeID,RoomNo,Text2 FROM TR_His_Custom_Temp WHERE HListNo=" & strH & " AND Text1='空调噪音大'")
        Assert.Equal(1, r.Count)
        Assert.Equal("0|8808|已换房", r(0)("TypeID").ToString & "|" & r(0)("RoomNo").ToString & "|" & r(0)("Text2").ToString)
        Assert.Equal(1, intListed)
    End Sub
    <Fact>
    Public Sub CustomPick_AtCheckInAsksTheCustomersPasswordAndFillsTheForm()
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssfff")
        Dim strPre As String = "K" & Now.ToString("mmss")
        NewAccountCustomer("K" & strTag, "6688", "5000")
        SetupTests.AddRoomType(strPre & "型", 260)
        SetupTests.AddBuilding(strPre & "楼")
        SetupTests.AddRooms(strPre & "楼", strPre & "型", strPre, 1, 1, 1)
        ' The setting is forced on and restored in Finally, so later tests see the old value even
        ' if this one fails.
        Dim blnOld As Boolean = main_ParamList.m_blnCustomCheckInPswd
        main_ParamList.m_blnCustomCheckInPswd = True     ' 协议客户入住需密码验证
        Dim strShown As String = ""
        Messages.Clear()
        ' the check-in form's 协议 button: the picker (frmCustomSelList), then the password (frmCustomPswdCheck)
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                Pump(Function() f.LabelR1.Text.Contains(strPre & "101"))
                WhenShown(Of frmCustomSelList)(
                    Sub(s)
                        s.TextBoxX1.Text = "K" & strTag
                        s.Button3.PerformClick()
                        s.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.Text.Trim() = "K" & strTag).Selected = True
                        WhenShown(Of frmCustomPswdCheck)(
                            Sub(p)
                                ' LabelT1 shows the customer number and LabelT7 the limit 5000.
                                ' The wrong password 1234 leaves the dialog visible (True); 6688
                                ' is then accepted.
                                strShown = p.LabelT1.Text & "|" & p.LabelT7.Text & "|"
                                p.TextBox2.Text = "1234"
                                p.Button1.PerformClick()
                                strShown &= p.Visible & "|"
                                p.TextBox2.Text = "6688"
                                p.Button1.PerformClick()
                            End Sub)
                        s.Button1.PerformClick()
                    End Sub)
                ' Button8 opens the customer picker. After it returns, LabelX1 and LabelX2 show
                ' the customer's number and name.
                CallMember(f, "Button8_Click", f.Button8, EventArgs.Empty)
                strShown &= f.LabelX1.Text & "|" & f.LabelX2.Text
                f.Close()
            End Sub)
        Try
            ShowCheckInEdit("", "", strPre & "101", True, "", False)
        Finally
            main_ParamList.m_blnCustomCheckInPswd = blnOld
        End Try
        Assert.Equal("K" & strTag & "|5000|True|K" & strTag & "|K" & strTag & "公司", strShown)
    End Sub

    <Fact>
    Public Sub CustomCharge_AboveWhatTheLimitLeavesIsRefused()
        ProgramSession.Start()
        ' as the bill's 挂账 opens it: limit 1000 of which 800 is owed, a charge of 300
        Messages.Clear()
        ' A limit of 1000 with 800 owed leaves 200, so a charge of 300 must be refused.
        Dim p As New frmCustomPswdCheck With {.m_blnIsCheckInFlag = False, .m_fltDoWithValue = 300, .m_blnSelCanHangFlag = True,
            .m_fltSelLimitValue = 1000, .m_fltSelSumHangVal = 800, .m_strSelCustomNo = "C1", .m_strSelCustomName = "甲", .m_strSelCustomPswd = ""}
        Dim blnOld As Boolean = main_ParamList.m_blnCustomReckonPswd
        ' The password check for settling is turned off for this dialog and restored in Finally.
        main_ParamList.m_blnCustomReckonPswd = False
        Dim strLeft As String = ""
        WhenShown(Of frmCustomPswdCheck)(
            Sub(d)
                strLeft = d.LabelT7.Text
                d.Button1.PerformClick()
                ' Lowered to 200, exactly what is left, the charge is accepted and the dialog
                ' closes. So a charge equal to the remaining limit passes.
                d.m_fltDoWithValue = 200
                d.Button1.PerformClick()
            End Sub)
        Try
            p.ShowDialog()
        Finally
            main_ParamList.m_blnCustomReckonPswd = blnOld
        End Try
        Assert.Equal("200", strLeft)
        Assert.Contains(Messages, Function(m) m.Contains("信用额度不足"))
        Assert.True(p.m_blnUpdateFlag)
        p.Dispose()
    End Sub
    <Fact>
    Public Sub GuestStays_RoomHistoryListsASettledStayAndTheGuestsOtherStays()
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssfff")
        Dim strOrder As String = "G11O" & Now.ToString("yyMMddHHmmssfff")
        Dim strRoom As String = "H" & strTag
        Dim strT As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        ' a guest's history record and a settled stay of it, as check-in and checkout leave them
        Assert.True(RunCommSql("INSERT INTO TR_His_Custom_Inform(His_Name,His_IDNo,Chain_No) VALUES('客" & strTag & "','3301" & strTag & "','" & Chain() & "')", False))
        Dim strH As String = Rows("SELECT ListNo FROM TR_His_Custom_Inform WHERE His_Name='客" & strTag & "'")(0)(0).ToString
        ' Order state 3 and room bill state 3 for a settled stay. HisListNo ties the room line to
        ' the history record.
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,SelRoomState,Chain_No,Custom_Name,Custom_Type,MadeTime,CheckInTime,TempFlag) VALUES('" &
            strOrder & "',3,1,'" & Chain() & "','客" & strTag & "','散客','" & strT & "','" & strT & "',0)", False))
        Assert.True(RunCommSql("INSERT INTO TR_Order_Room_List(Order_No,Room_No,Room_Type,RoomPrice,Room_BillState,SelectRoomTime,Into_Date,Cancel_Date,Sited_Days,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Man_Name,IsMainRoom,HisListNo) VALUES('" &
            strOrder & "','" & strRoom & "','标准间',218,3,'" & strT & "','" & strT & "','" & strT & "',1,0,0,0,'客" & strTag & "',1," & strH & ")", False))
        ' 客史记录查询 on the room in the room-state view: frmCustomHisList of that room, then 住店记录
        Dim frm As New frmCustomHisList(strRoom)
        frm.Show()
        Pump()
        Dim lstRows As List(Of ListViewItem) = frm.ListView1.Items.Cast(Of ListViewItem)().Where(Function(x) x.Text.Trim() = strOrder).ToList()
        Assert.Single(lstRows)
        lstRows(0).Selected = True
        Dim strSited As String = ""
        WhenShown(Of frmHisCustomSitedList)(
            Sub(d)
                ' The first four cells of each stay line: order, room, type, price.
                strSited = String.Join(",", d.ListView1.Items.Cast(Of ListViewItem)().Select(Function(x) String.Join("|", x.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(4).Select(Function(s) s.Text.Trim()))))
                d.Close()
            End Sub)
        ' Button7 opens the stays of the selected line's guest.
        CallMember(frm, "Button7_Click", frm.Button7, EventArgs.Empty)
        frm.Close()
        Assert.Equal(strOrder & "|" & strRoom & "|标准间|218", strSited)
    End Sub

    <Fact>
    Public Sub GuestHistory_StaysOfTheGuestAreListedOnceItsRecordIsRefreshed()
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssfff")
        Dim strOrder As String = "G20O" & Now.ToString("yyMMddHHmmssfff")
        Dim strName As String = "档" & strTag
        Dim strID As String = "3302" & strTag
        Dim strT As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        ' a settled stay of the guest, as check-in and checkout leave it
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,SelRoomState,Chain_No,Custom_Name,Custom_Type,MadeTime,CheckInTime,TempFlag) VALUES('" &
            strOrder & "',3,1,'" & Chain() & "','" & strName & "','散客','" & strT & "','" & strT & "',0)", False))
        ' This room line carries the guest's name and ID but no HisListNo. The record made below
        ' has the same name and ID, and after Button3 it must count 1 stay.
        Assert.True(RunCommSql("INSERT INTO TR_Order_Room_List(Order_No,Room_No,Room_Type,RoomPrice,Room_BillState,SelectRoomTime,Into_Date,Cancel_Date,Sited_Days,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Man_Name,Man_IDNo,IsMainRoom) VALUES('" &
            strOrder & "','R" & strTag & "','标准间',228,3,'" & strT & "','" & strT & "','" & strT & "',1,0,0,0,'" & strName & "','" & strID & "',1)", False))
        ' 客史档案管理: the guest's record added (添加档案), then opened (编辑查看) and its 刷新统计 pressed
        Dim frm As frmHisCustom = CType(ProgramSession.OpenFromMenu(GetType(frmHisCustom)), frmHisCustom)
        WhenShown(Of frmHisCustomEdit)(Sub(f)
                                           f.TextBoxX1.Text = strName
                                           f.TextBoxX2.Text = strID
                                           f.Button1.PerformClick()
                                           If f.Visible Then f.Close()
                                       End Sub)
        frm.ButtonX5.PerformClick()
        Dim strH As String = Rows("SELECT ListNo FROM TR_His_Custom_Inform WHERE His_Name='" & strName & "'")(0)(0).ToString
        frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strH).Selected = True
        Dim strCount As String = ""
        WhenShown(Of frmHisCustomEdit)(Sub(f)
                                           ' Button3 refreshes the statistics. LabelT3 then shows
                                           ' the stay count.
                                           f.Button3.PerformClick()
                                           strCount = f.LabelT3.Text
                                           f.Close()
                                       End Sub)
        frm.ButtonX4.PerformClick()
        ' 住店记录 of the record
        Dim strSited As String = ""
        WhenShown(Of frmHisCustomSitedList)(
            Sub(d)
                strSited = String.Join(",", d.ListView1.Items.Cast(Of ListViewItem)().Select(Function(x) String.Join("|", x.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Take(4).Select(Function(c) c.Text.Trim()))))
                d.Close()
            End Sub)
        frm.ButtonX7.PerformClick()
        frm.Close()
        Assert.Equal("1", strCount)
        Assert.Equal(strOrder & "|R" & strTag & "|标准间|228", strSited)
    End Sub
    <Fact>
    Public Sub GuestHistory_RecordWithNoBirthDateKeepsItEmptyWhenEditedAndSaved()
        ProgramSession.Start()
        Dim strName As String = "生" & Now.ToString("HHmmssfff")
        ' a record stored without a birth date
        Assert.True(RunCommSql("INSERT INTO TR_His_Custom_Inform(TradeTime,Chain_No,His_Name,His_IDNo) VALUES(GETDATE(),'','" & strName & "','110101197001010011')", True, False, False))
        Dim strH As String = Rows("SELECT ListNo FROM TR_His_Custom_Inform WHERE His_Name='" & strName & "'")(0)(0).ToString
        ' 客史档案管理 → 编辑查看: only the phone changed, then 保存
        Dim frm As frmHisCustom = CType(ProgramSession.OpenFromMenu(GetType(frmHisCustom)), frmHisCustom)
        frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strH).Selected = True
        WhenShown(Of frmHisCustomEdit)(Sub(f)
                                           f.TextBoxX4.Text = "13800000000"
                                           f.Button1.PerformClick()
                                           If f.Visible Then f.Close()
                                       End Sub)
        frm.ButtonX4.PerformClick()
        frm.Close()
        Dim r As DataRow = Rows("SELECT His_TelNo,His_Borth FROM TR_His_Custom_Inform WHERE ListNo=" & strH)(0)
        Assert.Equal("13800000000", r("His_TelNo").ToString)
        ' Still NULL after the save. The failure text shows what was stored if not.
        Assert.True(IsDBNull(r("His_Borth")), r("His_Borth").ToString)
    End Sub
    ''' <summary>A room of its own (SetupTests' setup forms), and the walk-in check-in form on it, where p_act runs.</summary>
    Private Shared Sub CheckInOnNewRoom(ByVal p_act As Action(Of frmCheckInEdit))
        ProgramSession.Start()
        ' Prefix J plus minute, second and tenth of a second.
        Dim strPre As String = "J" & Now.ToString("mmssf")
        SetupTests.AddRoomType(strPre & "型", 260)
        SetupTests.AddBuilding(strPre & "楼")
        SetupTests.AddRooms(strPre & "楼", strPre & "型", strPre, 1, 1, 1)
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                Pump(Function() f.LabelR1.Text.Contains(strPre & "101"))
                ' Finally closes the check-in form even if p_act throws, so ShowCheckInEdit
                ' returns. The exception is then logged by WhenShown.
                Try
                    p_act(f)
                Finally
                    f.Close()
                End Try
            End Sub)
        ' Blocks until the check-in form closes; its result is not checked here.
        ShowCheckInEdit("", "", strPre & "101", True, "", False)
    End Sub

    ''' <summary>A member card through frmVIPNewEdit (as 会员登记 opens it), with an ID number.</summary>
    Private Shared Sub NewMemberCardWithID(ByVal p_no As String, ByVal p_name As String, ByVal p_idNo As String)
        NewMemberCard(p_no, p_name)
        ' The ID number is set directly once the card exists.
        Assert.True(RunCommSql("UPDATE VIP_Item SET Sub_IDNo='" & p_idNo & "' WHERE Sub_No='" & p_no & "'", True, False, False))
    End Sub

    <Fact>
    Public Sub HistoryPick_AtCheckInFillsTheGuestFromTheChosenRecord()
        ProgramSession.Start()
        Dim strTag As String = Now.ToString("mmssfff")
        Dim strName As String = "选" & strTag
        ' two guests of one name in the history (客史档案 → 添加档案)
        Dim frm As Form = ProgramSession.OpenFromMenu(GetType(frmHisCustom))
        ' Two records with the same name and IDs ending in 01 and 02.
        For Each strID As String In {"3201" & strTag & "01", "3201" & strTag & "02"}
            WhenShown(Of frmHisCustomEdit)(Sub(f)
                                               f.TextBoxX1.Text = strName
                                               f.TextBoxX2.Text = strID
                                               f.Button1.PerformClick()
                                               If f.Visible Then f.Close()
                                           End Sub)
            CallMember(frm, "ButtonX5_Click", frm, EventArgs.Empty)
        Next
        frm.Close()
        Dim strShown As String = ""
        ' the check-in form's 客史 button: the picker (frmHisCustomSelList), then the record (frmHisCustomSelOne)
        CheckInOnNewRoom(
            Sub(f)
                f.TextBoxM1.Text = strName
                WhenShown(Of frmHisCustomSelList)(
                    Sub(s)
                        ' The picker must list both records. The 02 record is chosen by its ID in
                        ' column 3, and its confirmation window is accepted with Button1.
                        strShown = s.ListView1.Items.Count & "|"
                        s.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(3).Text.Trim() = "3201" & strTag & "02").Selected = True
                        WhenShown(Of frmHisCustomSelOne)(Sub(o) o.Button1.PerformClick())
                        s.Button1.PerformClick()
                    End Sub)
                ' The name typed into TextBoxM1 is what the picker lists by. Afterwards TextBoxM1
                ' and TextBoxM2 must hold the name and the chosen ID.
                CallMember(f, "ButtonX5_Click", f.ButtonX5, EventArgs.Empty)
                strShown &= f.TextBoxM1.Text & "|" & f.TextBoxM2.Text
            End Sub)
        Assert.Equal("2|" & strName & "|3201" & strTag & "02", strShown)
    End Sub

    <Fact>
    Public Sub MemberCard_FoundByNameThroughTheCardReaderFillsTheCheckIn()
        Dim strTag As String = Now.ToString("mmssfff")
        NewMemberCard("R" & strTag, "读" & strTag)
        Dim strShown As String = ""
        Dim blnOld As Boolean = main_ParamList.m_blnVIPCheckInNoCard
        main_ParamList.m_blnVIPCheckInNoCard = True     ' 会员无卡入住: the reader's manual entry is open
        ' 读会员卡 (frmVIPReadCard) → 其它查找 (frmVIPOtherFind) by name → the member (frmVIPReadInform)
        Try
            CheckInOnNewRoom(
                Sub(f)
                    WhenShown(Of frmVIPReadCard)(
                        Sub(r)
                            ' The member's details window is accepted with Button1 as soon as it
                            ' shows.
                            WhenShown(Of frmVIPReadInform)(Sub(v) v.Button1.PerformClick())
                            WhenShown(Of frmVIPOtherFind)(
                                Sub(o)
                                    o.TextBox1.Text = "读" & strTag
                                    o.Button6.PerformClick()
                                    o.ListView2.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(1).Text.Trim() = "R" & strTag).Selected = True
                                    o.Button2.PerformClick()
                                End Sub)
                            ' Button5 opens the other-find dialog. Its Button6 searches by name
                            ' and Button2 takes the selected card.
                            CallMember(r, "Button5_Click", r.Button5, EventArgs.Empty)
                            If r.Visible Then r.Close()
                        End Sub)
                    ' Button6 of the check-in form opens the card reader window.
                    CallMember(f, "Button6_Click", f.Button6, EventArgs.Empty)
                    strShown = f.LabelV1.Text & "|" & f.LabelV2.Text
                End Sub)
        Finally
            main_ParamList.m_blnVIPCheckInNoCard = blnOld
        End Try
        Assert.Equal("R" & strTag & "|读" & strTag, strShown)
    End Sub

    <Fact>
    Public Sub MemberCard_OnTheLockInterfaceReaderIsReadAtCheckIn()
        Dim strTag As String = Now.ToString("mmssfff")
        NewMemberCard("L" & strTag, "锁" & strTag)
        ' Card_Rom is set to C + tag, the same text written to VipCard.txt, so the card read
        ' matches this member.
        Assert.True(RunCommSql("UPDATE VIP_Item SET Card_Rom='C" & strTag & "' WHERE Sub_No='L" & strTag & "'", True, False, False))
        ' the card on the reader (VipCardLib's stand-in reads VipCard.txt in the program's folder); card type 门锁卡
        Dim strFile As String = IO.Path.Combine(main_ParamList.m_strAppPath, "VipCard.txt")
        IO.File.WriteAllText(strFile, "C" & strTag, Text.Encoding.UTF8)
        Dim intOld As Integer = main_ParamList.m_intVIPCardType
        ' Card type 4. It is restored in Finally, where the file is also removed.
        main_ParamList.m_intVIPCardType = 4
        Dim strShown As String = ""
        Try
            CheckInOnNewRoom(
                Sub(f)
                    WhenShown(Of frmVIPReadCard)(
                        Sub(r)
                            ' a card the reader never finds leaves the window polling: closed after a while
                            Dim tmr As New Timer With {.Interval = 5000}
                            AddHandler tmr.Tick, Sub()
                                                     tmr.Dispose()
                                                     If Not r.IsDisposed Then r.Close()
                                                 End Sub
                            tmr.Start()
                        End Sub)
                    WhenShown(Of frmVIPReadInform)(Sub(v) v.Button1.PerformClick())
                    CallMember(f, "Button6_Click", f.Button6, EventArgs.Empty)
                    strShown = f.LabelV1.Text & "|" & f.LabelV2.Text
                End Sub)
        Finally
            main_ParamList.m_intVIPCardType = intOld
            IO.File.Delete(strFile)
        End Try
        Assert.Equal("L" & strTag & "|锁" & strTag, strShown)
    End Sub

    <Fact>
    Public Sub MemberCard_OfTwoOnOneIDNumberIsChosenAtCheckIn()
        Dim strTag As String = Now.ToString("mmssfff")
        NewMemberCardWithID("A" & strTag, "甲" & strTag, "5101" & strTag)
        NewMemberCardWithID("B" & strTag, "乙" & strTag, "5101" & strTag)
        Dim strShown As String = ""
        ' the ID number typed at check-in (Enter) finds two cards: frmVIPSelManIDList
        CheckInOnNewRoom(
            Sub(f)
                WhenShown(Of frmVIPSelManIDList)(
                    Sub(s)
                        ' The picker must list both cards. The B card is chosen by its number in
                        ' column 1, and its details window is accepted.
                        strShown = s.ListView2.Items.Count & "|"
                        WhenShown(Of frmVIPReadInform)(Sub(v) v.Button1.PerformClick())
                        s.ListView2.Items.Cast(Of ListViewItem)().First(Function(x) x.SubItems(1).Text.Trim() = "B" & strTag).Selected = True
                        s.ButtonX2.PerformClick()
                    End Sub)
                f.TextBoxM2.Text = "5101" & strTag
                ' Enter on the ID box raises the lookup that opens the picker for the two cards.
                CallMember(f, "TextBoxM2_KeyDown", f.TextBoxM2, New KeyEventArgs(Keys.Enter))
                strShown &= f.LabelV1.Text
            End Sub)
        Assert.Equal("2|B" & strTag, strShown)
    End Sub

    <Fact>
    Public Sub MemberPoints_RedeemedForNightsInTheCardDialogAtCheckInMakeTheStayFree()
        Dim strTag As String = Now.ToString("mmssfff")
        NewMemberCardWithID("D" & strTag, "兑" & strTag, "6101" & strTag)
        Assert.True(RunCommSql("EXECUTE VIP_IntegralAdjust '" & Chain() & "','D" & strTag & "','D" & strTag & "','admin',300,0,'入住积分','','',1", True, False, False))
        Dim strShown As String = ""
        ' the ID number typed at check-in (Enter) opens the member dialog; its 积分兑换 opens
        ' frmVIPIntegralDH for the room's type, whose redemption the check-in takes back
        CheckInOnNewRoom(
            Sub(f)
                ' The item's room type comes from LabelR3 of the check-in form, so it matches the
                ' new room. It costs 200 points for 2 nights.
                Assert.True(RunCommSql("INSERT INTO VIP_Ingegral_Item(InteItemName,InteItemValue,RoomType,CheckDays,Chain_No) VALUES('两晚" & strTag & "',200,'" & Trim(f.LabelR3.Text) & "',2,'" & Chain() & "')", True, False, False))
                WhenShown(Of frmVIPReadInform)(
                    Sub(v)
                        WhenShown(Of frmVPTVIPIntegDH)(Sub(p) p.Close())
                        WhenShown(Of frmVIPIntegralDH)(
                            Sub(d)
                                d.ComboT1.SelectedItem = d.ComboT1.Items.Cast(Of DevComponents.AdvTree.Node)().First(Function(n) n.Text = "两晚" & strTag)
                                d.TextBox6.Text = "积分换房"
                                d.Button1.PerformClick()
                                If d.Visible Then d.Button2.PerformClick()
                            End Sub)
                        ' Button3 of the member dialog opens the redemption. A dialog still open
                        ' afterwards is closed.
                        v.Button3.PerformClick()
                        If v.Visible Then v.Close()
                    End Sub)
                f.TextBoxM2.Text = "6101" & strTag
                CallMember(f, "TextBoxM2_KeyDown", f.TextBoxM2, New KeyEventArgs(Keys.Enter))
                strShown = f.LabelV1.Text & "|" & f.TextBox1.Text & "|" & f.TextBox2.Text & "|" & f.TextBoxM11.Text
            End Sub)
        ' TextBox1 reads 2, TextBox2 reads 0, and TextBoxM11 holds the text built from the card,
        ' name, item and points.
        Assert.Equal("D" & strTag & "|2|0|积分换房：D" & strTag & "|兑" & strTag & ",两晚" & strTag & ",消耗积分200", strShown)
        ' 300 − 200 = 100 points are left on the card.
        Assert.Equal(100.0, CDbl(Rows("SELECT VIP_IntegVal FROM VIP_Main WHERE VIP_No='D" & strTag & "'")(0)(0)))
    End Sub

    <Fact>
    Public Sub VoucherPay_TheMembersVoucherIsPickedAndAnExpiredOneRefused()
        Dim strTag As String = Now.ToString("mmssfff")
        Dim strCard As String = "Q" & strTag
        NewMemberCard(strCard, "券" & strTag)
        Dim datNow As Date = GetServerDate()
        ' two vouchers issued to the member (frmVoucherSMS issues them): one good for 3 more days, one ended yesterday
        For Each p As KeyValuePair(Of String, Integer) In {New KeyValuePair(Of String, Integer)("Y" & strTag, 3), New KeyValuePair(Of String, Integer)("Z" & strTag, -1)}
            Assert.True(RunCommSql("INSERT INTO TR_Vouchers_Item(Item_No,Item_Type,Item_Value,Item_Days,Item_State,Sub_No,TradeTime,StartTime,EndTime,Chain_No,Time1,Time2) VALUES('" & p.Key & "','代金',50,5,1,'" & strCard & "','" &
                datNow.AddDays(-2).ToString("yyyy-MM-dd") & "','" & datNow.AddDays(-2).ToString("yyyy-MM-dd") & "','" & datNow.AddDays(p.Value).ToString("yyyy-MM-dd") & "','','1900-01-01 00:00','1900-01-01 23:59')", True, False, False))
        Next
        Messages.Clear()
        ' 电子券 at the member's payment (frmConsumeEdit opens frmVoucherPayFor with the card, which opens the member's vouchers)
        WhenShown(Of frmVoucherVIPSel)(
            Sub(s)
                ' Both are ticked. The expired Z is refused with its number in the message,
                ' leaving only Y at 50.
                For Each li As ListViewItem In s.ListView1.Items
                    li.Checked = True
                Next
                s.MButton1.PerformClick()
                ' Registered inside the picker's callback, so the payment form is accepted only
                ' after the picker has done its part.
                WhenShown(Of frmVoucherPayFor)(Sub(p) p.MButton1.PerformClick())
            End Sub)
        Dim frm As New frmVoucherPayFor With {.m_strDefSubNo = strCard}
        frm.ShowDialog()
        Assert.Contains(Messages, Function(m) m.Contains("Z" & strTag & " 电子券已过期"))
        Assert.True(frm.m_blnUpdateFlag)
        Assert.Equal(50.0, frm.m_fltSumVal)
        ' m_strVListNo is the ListNo of Y, the one voucher taken.
        Assert.Equal(Rows("SELECT ListNo FROM TR_Vouchers_Item WHERE Item_No='Y" & strTag & "'")(0)(0).ToString, frm.m_strVListNo)
        frm.Dispose()
    End Sub

    <Fact>
    Public Sub MeetingBooking_RoomPickedInTheRoomPickerIsBooked()
        EnsureMeetingRoom("M11", "一号厅")
        EnsureMeetingRoom("M12", "二号厅")
        Dim datDay As Date = GetServerDate().Date.AddDays(6)
        EnsureMeetingRoom("M13", "三号厅")
        BookFromCalendar("M13", datDay, "丁公司")
        ' 客户营销 › 会议信息管理, then the morning slot of M11's tile on datDay (a new booking)
        Dim frmM As frmMain = HotelRoomT6.My.MyProject.Forms.frmMain
        ' The menu items are found by their text: 客户营销, then 会议信息管理.
        frmM.MenuStrip1.Items.OfType(Of ToolStripMenuItem)().First(Function(m) m.Text = "客户营销").DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(m) m.Text = "会议信息管理").PerformClick()
        Pump()
        Dim frmBill As frmMeetintBill = frmM.MdiChildren.OfType(Of frmMeetintBill)().First()
        frmBill.ListView0.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = "M11").Selected = True
        Pump()
        Dim tile As MeetItem = frmBill.MeetPanle.Controls.Cast(Of MeetItem)().First(Function(x) x.m_datDate.Date = datDay)
        Dim strSeen As String = ""
        WhenShown(Of frmMeetingOrderEdit)(
            Sub(f)
                WhenShown(Of frmMTRoomSel)(
                    Sub(d)
                        ' M13's morning shows its booking; a search that finds no room leaves nothing to confirm
                        Dim li As ListViewItem = d.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) x.Text.Trim = "M13")
                        ' M13's row shows its name, the state 预订 and an empty column 4 for the
                        ' morning already booked.
                        strSeen = li.SubItems(1).Text & "|" & li.SubItems(3).Text & "|" & li.SubItems(4).Text & "|"
                        ' A name no room has: after ButtonX2 the dialog is still visible with
                        ' m_blnUpdateFlag False, and DateTime1 still holds datDay.
                        d.TextBox1.Text = "无此厅"
                        d.ButtonX1.PerformClick()
                        d.ButtonX2.PerformClick()
                        strSeen &= d.DateTime1.Value.ToString("yyyy-MM-dd") & "|" & d.Visible & "|" & d.m_blnUpdateFlag
                        ' M12 is then found and confirmed, and the booking is saved for M12
                        ' instead of M11.
                        d.TextBox1.Text = "M12"
                        d.ButtonX1.PerformClick()
                        d.ButtonX2.PerformClick()
                    End Sub)
                ' Button3 of the booking dialog opens the room picker.
                f.Button3.PerformClick()
                f.TextBoxX1.Text = "戊公司"
                f.Button1.PerformClick()
                If f.Visible Then f.Button2.PerformClick()
            End Sub)
        CallMember(frmBill, "MeetItem1_MyDoubleClick1", tile, EventArgs.Empty)
        Pump()
        frmBill.Close()
        Assert.Equal("三号厅|预订| |" & datDay.ToString("yyyy-MM-dd") & "|True|False", strSeen)
        Dim r As DataRowCollection = Rows("SELECT b.Room_No,b.Room_Name,b.MT_Day FROM MT_Order_Inform a,MT_Order_Room_List b WHERE a.OrderNo=b.OrderNo AND a.GuestName='戊公司'")
        Assert.Equal(1, r.Count)
        Assert.Equal("M12|二号厅|" & datDay.ToString("yyyy-MM-dd"), r(0)("Room_No").ToString & "|" & r(0)("Room_Name").ToString & "|" & CDate(r(0)("MT_Day")).ToString("yyyy-MM-dd"))
    End Sub

    <Fact>
    Public Sub RoomTypePhotos_TwoAddedOneEditedOneDeletedAndANamelessOneRefused()
        Dim strTag As String = Now.ToString("mmssfff")
        ProgramSession.Start()
        ' AddRoomType returns the type's number. It is the Tag in ListView3 and the TypeListNo of
        ' the image rows.
        Dim intType As Integer = SetupTests.AddRoomType("照" & strTag, 200)
        ' 系统设置 › 手机端信息设置, its room-type tab, 修改房型图片 on the new type (frmChainAppSetC)
        Dim frm As frmAppConfig = CType(OpenFromMenu(GetType(frmAppConfig)), frmAppConfig)
        frm.TabControl1.SelectedTabIndex = 2
        Pump()
        frm.ListView3.Items.Cast(Of ListViewItem)().First(Function(x) CStr(x.Tag) = intType.ToString).Selected = True
        ' Fill registers one handler for the next image dialog: file name, remark, save, and close
        ' if the save was refused.
        Dim Fill As Action(Of String, String) = Sub(n, t) WhenShown(Of frmRoomTypeImgEdit)(
            Sub(d)
                d.TextBoxX1.Text = n
                d.TextBoxX2.Text = t
                d.Button1.PerformClick()
                If d.Visible Then d.Close()
            End Sub)
        Dim strShown As String = ""
        Messages.Clear()
        ' Yes answers every confirmation, the delete included, until OK is restored.
        MessageAnswer = DialogResult.Yes
        WhenShown(Of frmChainAppSetC)(
            Sub(c)
                ' First a nameless photo, which is refused; then photos a and b are added.
                For Each p As String() In {New String() {"", "无名"}, New String() {"a" & strTag & ".jpg", "大床"}, New String() {"b" & strTag & ".jpg", "窗景"}}
                    Fill(p(0), p(1))
                    c.ButtonX1.PerformClick()
                Next
                ' The first listed photo is changed to c with a remark containing an apostrophe.
                ' The second is then deleted.
                c.ListView1.Items(0).Selected = True
                Fill("c" & strTag & ".jpg", "It's 大床")
                c.ButtonX2.PerformClick()
                c.ListView1.Items(1).Selected = True
                c.ButtonX3.PerformClick()
                strShown = String.Join(";", c.ListView1.Items.Cast(Of ListViewItem)().Select(Function(x) x.Text & "|" & x.SubItems(1).Text))
                c.Close()
            End Sub)
        CallMember(frm, "ButtonC1_Click", frm.ButtonC1, EventArgs.Empty)
        MessageAnswer = DialogResult.OK
        frm.Close()
        Assert.Contains(Messages, Function(m) m.Contains("请输入房型照片文件名"))
        Assert.Equal("c" & strTag & ".jpg|It's 大床", strShown)
        Dim r As DataRowCollection = Rows("SELECT ImageName,Remarks FROM TR_Room_Type_Image WHERE TypeListNo=" & intType)
        ' Only c with its remark remains, and the apostrophe is stored as typed.
        Assert.Equal("c" & strTag & ".jpg|It's 大床", String.Join(";", r.Cast(Of DataRow)().Select(Function(x) x(0) & "|" & x(1))))
    End Sub
End Class
