' Billing and cashier: the guest account's deposit, checkout and its undo, rentals not
' returned, pre-authorisation against the payment stand-in (answers unpaid), paying with a member
' card, and the cashier hand-in and shift hand-over figures. Each dialog is opened with the fields
' its caller in the program sets, driven through its buttons, and checked in the data it wrote.
Imports System.Linq
Imports System.Collections.Generic

''' <summary>
''' The tests share one database and one program session. Each test builds its own orders, members,
''' items and pay types under numbers from NewNo, and most checks read back only rows keyed by those
''' numbers. Where a figure spans the whole branch, such as report totals or cash not yet handed in,
''' the test compares it before and after its own work, or checks only a lower bound.
''' </summary>
Public Class BillingTests

    ''' <summary>Each test begins behind the program's start and login, whichever test ran first.</summary>
    Public Sub New()
        ' Several helpers (NewOrder, NewInHouseOrder, ClickMenu) call Start again, so each of them
        ' can also be the first call a test makes.
        ProgramSession.Start()
    End Sub

    ''' <summary>
    ''' Counter behind NewNo. It is shared by all tests and not reset during the run, so two numbers
    ''' taken in the same second still differ in their last digits.
    ''' </summary>
    Private Shared m_intSeq As Integer = 0

    Private Shared Function NewNo(ByVal strHead As String) As String
        ' The counter is raised before use, so the first number ends in 01. The "00" format pads
        ' to at least two digits but never cuts, so from the hundredth number on the suffix has
        ' three digits.
        m_intSeq += 1
        ' Worked example: head "B" at 14:03:07 with the counter at 4 gives "B14030704". Only the
        ' time of day goes into the number, so the counter is what keeps numbers apart within one
        ' second.
        Return strHead & Now.ToString("HHmmss") & m_intSeq.ToString("00")
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when the query yields no row at all.
    ''' SUM, COUNT and MAX queries always yield one row, so callers of those get the value itself; a
    ''' SUM or MAX over no matching lines comes back as DBNull.
    ''' </summary>
    Private Shared Function Scalar(ByVal strSql As String) As Object
        Dim lds As DataSet = GetDateSet(strSql, False, False)
        ' A query that brings back no DataSet fails the test here, with a clear assertion, instead
        ' of as a null reference in the lines below.
        Assert.NotNull(lds)
        If lds.Tables(0).Rows.Count = 0 Then Return Nothing
        Return lds.Tables(0).Rows(0)(0)
    End Function

    ''' <summary>frmReportPayUpEdit refuses a hand-in within ten minutes of the branch's last one: the
    ''' earlier tests' hand-ins are moved back out of that window, so that each test that saves one
    ''' stands alone, in whatever order the tests run.</summary>
    Private Shared Sub MoveEarlierHandInsBack()
        ' Every hand-in of the current branch made in the last eleven minutes is pushed eleven
        ' minutes back, which puts it outside the ten-minute window. Example: a hand-in made 7
        ' minutes ago ends up 18 minutes old. One made 12 minutes ago falls outside the WHERE
        ' clause and is left as it is, since it is already clear of the window. Rows of other
        ' branches are untouched.
        Assert.True(RunCommSql("UPDATE TR_PayUp_List SET TradeTime=DATEADD(minute,-11,TradeTime) WHERE Chain_No='" & main_ParamList.m_strCurrentChainNo & "' AND TradeTime>DATEADD(minute,-11,GETDATE())", False))
    End Sub

    ''' <summary>An in-house order with one room charge, as check-in and the night audit leave it.</summary>
    Private Shared Function NewOrder(ByVal fltRoomCharge As Double, Optional ByVal intState As Integer = 1) As String
        ProgramSession.Start()
        ' "B" heads the orders made here and "A" those of NewInHouseOrder, so the two kinds can be
        ' told apart in the data.
        Dim strNo As String = NewNo("B")
        ' One time string serves MadeTime, CheckInTime and the charge's TradeTime, so the order is
        ' made, checked in and charged in the same second. It is written in the yyyy-MM-dd
        ' HH:mm:ss form that the SQL text takes.
        Dim strTime As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,SelRoomState,Chain_No,Custom_Name,MadeTime,CheckInTime,TempFlag) VALUES('" &
            strNo & "'," & intState & ",1,'" & main_ParamList.m_strCurrentChainNo & "','客人" & strNo & "','" & strTime & "','" & strTime & "',0)", False))
        ' The room charge is one unit at fltRoomCharge, so Item_Value equals the price.
        ' PayFor_Value 0 and CheckOk 0 leave it owed and unsettled. PayOtherListNo 0 and
        ' PayUpListNo 0 leave it outside any hand-over or hand-in, which is how the cashier tests'
        ' queries pick out takings not yet handed in. Example: NewOrder(300) owes 300 until a
        ' deposit or a checkout pays it.
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Price,Item_Count,Item_Value,PayFor_Type,PayFor_Value," &
            "Credit_Flag,CheckOk,PayOtherListNo,PayUpListNo) VALUES('" & strNo & "',1,1,'8101','" & strTime & "','admin','FF','房费','房费'," & fltRoomCharge & ",1," & fltRoomCharge & ",'',0,0,0,0,0)", False))
        Return strNo
    End Function

    Private Shared Function ShowDialogOf(Of T As Form)(ByVal frm As T) As T
        ' The form is shown modelessly rather than with ShowDialog, so the call returns and the
        ' test can fill fields and click buttons itself. The form stays open until the caller
        ' closes it.
        frm.Show()
        ' Pumped once so that the form's loading is done before the test reads or fills its
        ' controls.
        ProgramSession.Pump()
        ' The same form is returned typed as T, so a form built inline with New … With {…} can be
        ' shown and kept in one statement, as the preauthorisation and invoice display tests do.
        Return frm
    End Function

    ''' <summary>
    ''' Posts a payment through frmConsumeEditB as the account window opens it for 预付款: the order's
    ''' fields first, then the amount and pay type, then Button1. The form is returned so the caller
    ''' can read m_blnUpdateFlag. That flag is False when the dialog refuses, as it does on a
    ''' settled order. The pay type defaults to 现金; one test passes a newly created type instead.
    ''' </summary>
    Private Shared Function PayDeposit(ByVal strOrderNo As String, ByVal fltValue As Double, Optional ByVal strWay As String = "现金") As frmConsumeEditB
        Dim frm As New frmConsumeEditB
        frm.m_strOrderNo = strOrderNo
        ' Room 8101 and line "1" match the charge NewOrder writes. SettledOrder builds the same
        ' dialog with the real room line number, for orders made by NewInHouseOrder.
        frm.m_strRoomNo = "8101"
        frm.m_strBListNo = "1"
        frm.m_strListNo = "0"
        frm.m_strListNo2 = "0"
        frm.m_strItemName = "预付款"
        ' The fields above are set before the form is shown, the way the program's callers set
        ' them, so the form loads with them already in place.
        ShowDialogOf(frm)
        frm.TextBox1.Text = fltValue.ToString
        frm.ComboBox1.Text = strWay
        frm.Button1.PerformClick()
        ' Pumped after the click so the payment is written before the caller's SQL checks read it.
        ProgramSession.Pump()
        Return frm
    End Function

    ''' <summary>
    ''' Opens frmOrderReckon on the order and leaves it unclicked. Tests first read the balance in
    ''' LabelT5, or the refusal state, and then click Button1 themselves. The balance is set to be
    ''' taken in 现金.
    ''' </summary>
    Private Shared Function Checkout(ByVal strOrderNo As String) As frmOrderReckon
        Dim frm As New frmOrderReckon
        frm.m_strOrderNo = strOrderNo
        frm.m_strRoomNo = "8101"
        frm.m_strBListNo = "1"
        ' There is no default customer and no member sub-card, so the balance goes to the pay type
        ' in ComboBox1. The member-card checkout test builds this form itself with
        ' m_strDefVipSubNo set.
        frm.m_strDefCustomNo = ""
        frm.m_strDefVipSubNo = ""
        ShowDialogOf(frm)
        frm.ComboBox1.Text = "现金"
        Return frm
    End Function

    ''' <summary>An in-house order with its room line (room 8101 in house) and one room charge on that line.</summary>
    Private Shared Function NewInHouseOrder(ByVal fltRoomCharge As Double) As String
        ProgramSession.Start()
        ' Unlike NewOrder, this order gets a real room line, and its charge hangs on that line.
        ' The account window's room operations (room checkout, split, transfer, posting) work on
        ' it.
        Dim strNo As String = NewNo("A")
        Dim strTime As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        Assert.True(RunCommSql("INSERT INTO TR_Order_Inform(Order_No,Order_State,SelRoomState,Chain_No,Custom_Name,MadeTime,CheckInTime,TempFlag) VALUES('" &
            strNo & "',1,1,'" & main_ParamList.m_strCurrentChainNo & "','客人" & strNo & "','" & strTime & "','" & strTime & "',0)", False))
        ' Puts room 8101 on the order as its main room (IsMainRoom 1), priced at the room charge,
        ' with Room_BillState 2. After the room's checkout in the first test the same column reads
        ' 3.
        Assert.True(RunCommSql("INSERT INTO TR_Order_Room_List(Order_No,Room_No,Room_Type,RoomPrice,Room_BillState,SelectRoomTime,Into_Date,Sited_Days,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Man_Name,IsMainRoom) VALUES('" &
            strNo & "','8101','标准间'," & fltRoomCharge & ",2,'" & strTime & "','" & strTime & "',1,0,0,0,'客人',1)", False))
        ' The line's ListNo is assigned by the database, so it is read back. A new order has just
        ' this one room line, so the single row is the one inserted above. The split test adds a
        ' second line and then filters by room number.
        Dim strBList As String = Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strNo & "'").ToString
        ' BListNo and OrigBListNo both carry that line's ListNo, so the charge counts under room
        ' 8101; the room checkout in the first test shows it as the balance 200. StrikeListNo 0
        ' marks an ordinary line; the strike check at the end of that test looks for
        ' StrikeListNo<>0.
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Price,Item_Count,Item_Value,PayFor_Type,PayFor_Value," &
            "Credit_Flag,CheckOk,StrikeListNo,PayOtherListNo,PayUpListNo) VALUES('" & strNo & "'," & strBList & "," & strBList & ",'8101','" & strTime & "','admin','FF','房费','房费'," & fltRoomCharge & ",1," & fltRoomCharge & ",'',0,0,0,0,0,0)", False))
        Return strNo
    End Function

    ''' <summary>Steps run one after another while the program's modal windows are up: a step waits
    ''' until its window is the topmost one, then posts its action to it (so that a window the action
    ''' opens runs its own loop while the steps go on). Past the time limit the topmost window is closed.</summary>
    Private Shared Sub RunWhileModal(ByVal lstSteps As List(Of Func(Of Boolean)), ByVal objStart As Action, Optional ByVal intMaxSeconds As Integer = 90)
        ' The deadline is fixed before objStart runs, so the time a window takes to open counts
        ' against the limit too.
        Dim datEnd As Date = Now.AddSeconds(intMaxSeconds)
        ' Guards the tick handler against being entered again. If something inside a tick runs a
        ' message loop, for example a window that asks a question while closing, the nested tick
        ' sees the flag and returns at once.
        Dim blnBusy As Boolean = False
        Dim intTotal As Integer = lstSteps.Count
        ' A Windows Forms timer (it has Tick and Interval). It ticks on the UI thread and only
        ' while a message loop runs. objStart supplies that loop by showing a modal window, and
        ' every 250 ms the head step gets another try.
        Dim tmr As New Timer With {.Interval = 250}
        AddHandler tmr.Tick, Sub()
                                 If blnBusy Then Exit Sub
                                 blnBusy = True
                                 Try
                                     ' Past the limit, each tick closes the window on top, one per
                                     ' tick, until the chain of modal windows unwinds and objStart
                                     ' returns. Any steps still left then fail the assertion
                                     ' below.
                                     If Now > datEnd Then
                                         Dim frmTop As Form = TopForm()
                                         If frmTop IsNot Nothing Then frmTop.Close()
                                     ElseIf lstSteps.Count > 0 AndAlso lstSteps(0)() Then
                                         lstSteps.RemoveAt(0)
                                     End If
                                 Finally
                                     blnBusy = False
                                 End Try
                             End Sub
        tmr.Start()
        Try
            ' objStart blocks in its modal loop for the whole run; the ticks above are what drive
            ' the windows meanwhile.
            objStart()
        Finally
            ' Stopped and disposed in Finally, so the timer is gone even when objStart throws, and
            ' no step of this run acts on windows of a later run.
            tmr.Stop()
            tmr.Dispose()
        End Try
        ' Names the first step not done, counted from 1. Example: with 4 steps and 1 left, the
        ' message reads "stopped at step 4". The messages the session collected from the program
        ' follow, to show why the run stopped.
        Assert.True(lstSteps.Count = 0, "stopped at step " & (intTotal - lstSteps.Count + 1) & " | " & String.Join(" | ", ProgramSession.Messages))
    End Sub

    ''' <summary>
    ''' Takes the last visible form in Application.OpenForms as the window on top, leaving out the
    ''' main window and message boxes. A dialog opened from another form is listed after its opener,
    ''' so the dialog wins.
    ''' </summary>
    Private Shared Function TopForm() As Form
        Dim frmTop As Form = Nothing
        For Each frm As Form In Application.OpenForms
            ' Type names containing "MessageBox" are skipped, so a question box shown over a
            ' dialog does not hide that dialog from the steps waiting for it.
            If frm.Visible AndAlso Not TypeOf frm Is frmMain AndAlso Not frm.GetType().Name.Contains("MessageBox") Then frmTop = frm
        Next
        Return frmTop
    End Function

    ''' <summary>
    ''' Builds a RunWhileModal step. The step is ready when the window on top is a T that has a
    ''' window handle and that objReady, when given, accepts. objReady is where a step waits for the
    ''' window's data to load, such as a list being filled or a label changing.
    ''' </summary>
    Private Shared Function OnTop(Of T As Form)(ByVal objAct As Action(Of T), Optional ByVal objReady As Func(Of T, Boolean) = Nothing) As Func(Of Boolean)
        Return Function()
                   Dim frm As T = TryCast(TopForm(), T)
                   ' BeginInvoke needs the window handle. A form just shown may not have one yet,
                   ' so the step returns False and is tried again on the next tick.
                   If frm Is Nothing OrElse Not frm.IsHandleCreated Then Return False
                   If objReady IsNot Nothing AndAlso Not objReady(frm) Then Return False
                   ' The action is posted rather than run, so the tick ends first. If the action
                   ' opens a modal dialog, that dialog's own message loop keeps the timer ticking
                   ' and the next step can act on the dialog. True means "posted", not "done", so
                   ' later steps use objReady to wait for the action's effect.
                   frm.BeginInvoke(Sub() objAct(frm))
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' First throws when no row matches, failing the test at that point. The old selection is
    ''' cleared so the button clicked next acts on this row alone. The row is also focused, so a
    ''' handler that reads either the selection or the focused item sees the same row.
    ''' </summary>
    Private Shared Sub SelectRow(ByVal lv As ListView, ByVal objWhich As Func(Of ListViewItem, Boolean))
        Dim itm As ListViewItem = lv.Items.Cast(Of ListViewItem).First(objWhich)
        lv.SelectedItems.Clear()
        itm.Selected = True
        itm.Focused = True
    End Sub

    ''' <summary>
    ''' Rows of the charge list whose third column (SubItems(2)) is the item name. Rows with four or
    ''' fewer columns are skipped, so SubItems(3), read by the callers, always exists. Example:
    ''' after the split in the first test there are two 矿泉水 rows, valued 5 and 15 in SubItems(3).
    ''' </summary>
    Private Shared Function Rows(ByVal lv As ListView, ByVal strItem As String) As List(Of ListViewItem)
        Return lv.Items.Cast(Of ListViewItem).Where(Function(x) x.SubItems.Count > 4 AndAlso x.SubItems(2).Text.Trim() = strItem).ToList()
    End Function

    ''' <summary>
    ''' One account-window session drives the whole chain: post 20 of 矿泉水, split off 5, strike the
    ''' 5, delete the 15, then check out room 8101 and settle. A second session opens the settled
    ''' account and undoes the checkout. lstSeen gathers what each stage showed and is compared in
    ''' one assertion at the end.
    ''' </summary>
    <Fact>
    Public Sub Guest_account_posts_splits_strikes_deletes_settles_and_reopens()
        Dim strNo As String = NewInHouseOrder(200)
        Dim lstSeen As New List(Of String)
        ProgramSession.Messages.Clear()
        ' Yes answers the confirmations that the strike, delete, checkout and undo ask for.
        ProgramSession.MessageAnswer = DialogResult.Yes
        Dim lstSteps As New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderConsume)(Sub(f)
                                          ' The step waits until both the room list and the charge
                                          ' list have loaded. It then picks room 8101, and
                                          ' ButtonB1 opens frmConsumeList, whose Button2 opens
                                          ' frmConsumeEdit for a new charge.
                                          SelectRow(f.ListView1, Function(x) x.Text = "8101")
                                          f.ButtonB1.PerformClick()
                                      End Sub, Function(f) f.ListView1.Items.Count > 0 AndAlso f.ListViewT1.Items.Count > 0),
            OnTop(Of frmConsumeList)(Sub(f) f.Button2.PerformClick()),
            OnTop(Of frmConsumeEdit)(Sub(f)
                                         ' Code, name, type and unit first, then the three
                                         ' figures. The later steps rely on this giving a single
                                         ' 矿泉水 line worth 20.
                                         f.TextBox1.Text = "SP01" : f.TextBox2.Text = "矿泉水" : f.TextBox3.Text = "商品" : f.TextBox4.Text = "瓶"
                                         f.TextBox5.Text = "5" : f.TextBox6.Text = "4" : f.TextBox7.Text = "20"
                                         f.Button1.PerformClick()
                                     End Sub),
            OnTop(Of frmOrderConsume)(Sub(f)
                                          ' Ready when exactly one 矿泉水 row is listed, meaning the
                                          ' posting has reached the list. "posted 1" records that
                                          ' before ButtonB4 opens the split dialog on the row.
                                          lstSeen.Add("posted " & Rows(f.ListViewT1, "矿泉水").Count)
                                          SelectRow(f.ListViewT1, Function(x) x.SubItems(2).Text.Trim() = "矿泉水")
                                          f.ButtonB4.PerformClick()
                                      End Sub, Function(f) Rows(f.ListViewT1, "矿泉水").Count = 1),
            OnTop(Of frmConsumeItemSplit)(Sub(f)
                                              ' Splitting off 5 leaves a second line of 15. The
                                              ' next steps tell the two apart by the value in
                                              ' SubItems(3).
                                              f.TextBox1.Text = "5"
                                              f.Button1.PerformClick()
                                          End Sub),
            OnTop(Of frmOrderConsume)(Sub(f)
                                          ' Ready at two 矿泉水 rows. The step picks the 5 line, and
                                          ' ButtonB5 opens frmItemStrike, which needs a reason.
                                          lstSeen.Add("split " & Rows(f.ListViewT1, "矿泉水").Count)
                                          SelectRow(f.ListViewT1, Function(x) x.SubItems(2).Text.Trim() = "矿泉水" AndAlso main_ParamList.StringToDouble(x.SubItems(3).Text) = 5)
                                          f.ButtonB5.PerformClick()
                                      End Sub, Function(f) Rows(f.ListViewT1, "矿泉水").Count = 2),
            OnTop(Of frmItemStrike)(Sub(f)
                                        f.TextBox1.Text = "客人退回"
                                        f.Button1.PerformClick()
                                    End Sub),
            OnTop(Of frmOrderConsume)(Sub(f)
                                          ' The strike adds a line of -5, making three 矿泉水 rows,
                                          ' which this step waits for. The 15 line is then deleted
                                          ' through ButtonB6, with a reason typed in
                                          ' frmItemDelete.
                                          SelectRow(f.ListViewT1, Function(x) x.SubItems(2).Text.Trim() = "矿泉水" AndAlso main_ParamList.StringToDouble(x.SubItems(3).Text) = 15)
                                          f.ButtonB6.PerformClick()
                                      End Sub, Function(f) Rows(f.ListViewT1, "矿泉水").Count = 3),
            OnTop(Of frmItemDelete)(Sub(f)
                                        f.TextBox1.Text = "录错"
                                        f.Button1.PerformClick()
                                    End Sub),
            OnTop(Of frmOrderConsume)(Sub(f)
                                          ' Ready again at two rows, the 5 and its -5, once the 15
                                          ' is gone. ButtonR1 checks out room 8101, which opens
                                          ' frmOrderReckon.
                                          SelectRow(f.ListView1, Function(x) x.Text = "8101")
                                          f.ButtonR1.PerformClick()
                                      End Sub, Function(f) Rows(f.ListViewT1, "矿泉水").Count = 2),
            OnTop(Of frmOrderReckon)(Sub(f)
                                         ' Read while frmOrderReckon is open. By then the room
                                         ' line's Room_BillState reads 3. The balance is the room
                                         ' charge of 200 alone, because the water lines left net
                                         ' to 0.
                                         lstSeen.Add("room " & CInt(Scalar("SELECT Room_BillState FROM TR_Order_Room_List WHERE Order_No='" & strNo & "'")))
                                         lstSeen.Add("balance " & f.LabelT5.Text)
                                         f.ComboBox1.Text = "现金"
                                         ' The balance is taken in cash, which settles the account
                                         ' and leaves its state at 完成.
                                         f.Button1.PerformClick()
                                     End Sub)}
        ' The checkout closes the account; it is opened again to undo the checkout.
        Dim lstUndo As New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderConsume)(Sub(f) f.ButtonF1.PerformClick(), Function(f) f.LabelA2.Text.Trim() = "完成" AndAlso f.ButtonF1.Enabled),
            OnTop(Of frmOrderReckonBack)(Sub(f)
                                             f.TextBox1.Text = "客人续住"
                                             f.Button1.PerformClick()
                                         End Sub),
            OnTop(Of frmOrderConsume)(Sub(f)
                                          ' Ready when the state label no longer reads 完成; the
                                          ' label is recorded, and 入住 is expected. Button1 closes
                                          ' the account, and the frmOrderConsumeClose it raises is
                                          ' answered with Button2.
                                          lstSeen.Add("state " & f.LabelA2.Text.Trim())
                                          f.Button1.PerformClick()
                                      End Sub, Function(f) f.LabelA2.Text.Trim() <> "完成"),
            OnTop(Of frmOrderConsumeClose)(Sub(f) f.Button2.PerformClick())}
        Dim blnChanged As Boolean
        Try
            ' The first run keeps ShowOrderConsume's result, which is True when the account was
            ' changed. The second run opens the same order again with the same arguments, this
            ' time for the undo.
            RunWhileModal(lstSteps, Sub() blnChanged = ShowOrderConsume(strNo, "0", True, False, Nothing, False))
            RunWhileModal(lstUndo, Sub() ShowOrderConsume(strNo, "0", True, False, Nothing, False))
        Finally
            ' Put back in Finally so that other tests are not answered Yes, even when a run above
            ' fails.
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        Assert.True(blnChanged)
        ' One entry per stage, in the order the stages ran: one row posted, two after the split,
        ' room state 3, balance 200, and in house again after the undo.
        Assert.Equal({"posted 1", "split 2", "room 3", "balance 200", "state 入住"}, lstSeen.ToArray())
        ' 20 posted, split into 5 and 15, the 5 struck (with its -5), the 15 deleted: nothing of it is owed.
        Assert.Equal(0.0, CDbl(Scalar("SELECT SUM(Item_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND Item_Name='矿泉水'")))
        ' Exactly one strike line, valued -5, carries a strike link.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND Item_Name='矿泉水' AND StrikeListNo<>0 AND Item_Value=-5")))
        ' State 1 again: the undo reopened the order.
        Assert.Equal(1, CInt(Scalar("SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & strNo & "'")))
    End Sub

    <Fact>
    Public Sub Guest_account_opens_on_its_charges_with_the_partial_settle_button()
        Dim strNo As String = NewInHouseOrder(120)
        Dim strSeen As String = ""
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderConsume)(Sub(f)
                                          ' Read as soon as charges are listed: the selected tab,
                                          ' ButtonB10's caption and whether it is shown. The
                                          ' window is then closed directly, without the closing
                                          ' question.
                                          strSeen = f.SuperTabControl1.SelectedTabIndex & " " & f.ButtonB10.Text & " " & f.ButtonB10.Visible
                                          f.Close()
                                      End Sub, Function(f) f.ListViewT1.Items.Count > 0)}, Sub() ShowOrderConsume(strNo, "0", True, False, Nothing, False), 60)
        Assert.Equal("0 部分结账 True", strSeen)
    End Sub

    <Fact>
    Public Sub Bill_print_shows_the_account_rows_and_the_totals_the_form_worked_out()
        ' The deposit of 200 on an order of 300 gives the bill print distinct totals for charges
        ' and payments.
        Dim strNo As String = NewOrder(300)
        PayDeposit(strNo, 200)
        Dim frm As New frmConsumePrint
        frm.m_strOrderNo = strNo
        frm.m_strBListNo = "0"
        frm.m_strHangNo = ""
        frm.m_strHangName = ""
        frm.m_strVIPSubNo = ""
        frm.m_strVIPSubName = ""
        ShowDialogOf(frm)
        ' The report viewer here holds its data in two DataGridViews: one of named parameters
        ' without column headers, one of report rows with headers. The lines below tell them apart
        ' by ColumnHeadersVisible.
        Dim grids As List(Of DataGridView) = frm.CrystalReportViewer1.Controls.OfType(Of DataGridView)().ToList()
        Dim grdParams As DataGridView = grids.First(Function(g) Not g.ColumnHeadersVisible)
        Dim grdRows As DataGridView = grids.First(Function(g) g.ColumnHeadersVisible)
        ' Parameter lookup: finds the row whose first cell is the name and returns its second cell
        ' as text. First throws for a name that is missing.
        Dim objParam As Func(Of String, String) = Function(n) grdParams.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = n).Cells(1).Value.ToString
        Assert.Equal(strNo, objParam("mbOrderNo"))
        ' The totals the form worked out: 300 charged and 200 paid.
        Assert.Equal("300", objParam("mbSumValue"))
        Assert.Equal("200", objParam("mbSumPayFor"))
        ' The report rows in order: the room charge first, then the deposit.
        Assert.Equal({"房费", "预付款"}, grdRows.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells("Item_Name").Value).Trim()).ToArray())
        frm.Close()
    End Sub

    <Fact>
    Public Sub Deposit_then_checkout_takes_the_balance_and_closes_the_order()
        Dim strNo As String = NewOrder(300)
        ' The deposit is accepted and stored as 200 in PayFor_Value of the 预付款 line.
        Assert.True(PayDeposit(strNo, 200).m_blnUpdateFlag)
        Assert.Equal(200.0, CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND Item_Name='预付款'")))

        Dim frm As frmOrderReckon = Checkout(strNo)
        ' Balance 300 − 200 = 100, read before the checkout is clicked.
        Assert.Equal("100", frm.LabelT5.Text)
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(frm.m_blnUpdateFlag)
        ' 3 is the state of a settled order, as the other checkout tests also read it.
        Assert.Equal(3, CInt(Scalar("SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & strNo & "'")))
        ' The balance arrives as a 总结账 line paid 100 in cash.
        Assert.Equal(100.0, CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND Item_Name='总结账' AND PayFor_Type='现金'")))
        ' No line of the order is left with CheckOk other than 1.
        Assert.Equal(0L, CLng(Scalar("SELECT COUNT(*) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND CheckOk<>1")))
    End Sub

    <Fact>
    Public Sub Undoing_a_checkout_reopens_the_order_and_reverses_the_balance_taken()
        Dim strNo As String = NewOrder(150)
        ' There is no deposit, so the checkout takes the whole 150 as the balance, in cash.
        Checkout(strNo).Button1.PerformClick()
        ProgramSession.Pump()
        Dim frm As New frmOrderReckonBack
        frm.m_strOrderNo = strNo
        frm.m_strCustomName = "客人"
        ShowDialogOf(frm)
        ' The reason; without one the undo is refused, as the next test shows.
        frm.TextBox1.Text = "客人续住"
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(frm.m_blnUpdateFlag)
        ' Back to state 1, and the order's payments sum to 0: the 150 taken no longer counts.
        Assert.Equal(1, CInt(Scalar("SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & strNo & "'")))
        Assert.Equal(0.0, CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "'")))
        ' Settled again, the balance is taken once more.
        Checkout(strNo).Button1.PerformClick()
        ProgramSession.Pump()
        ' Settling again takes 150 once more, for a total of 150 rather than 300.
        Assert.Equal(150.0, CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "'")))
    End Sub

    <Fact>
    Public Sub Undo_without_a_reason_and_checkout_of_a_settled_order_are_refused()
        Dim strNo As String = NewOrder(80)
        Checkout(strNo).Button1.PerformClick()
        ProgramSession.Pump()
        ProgramSession.Messages.Clear()
        Dim frmBack As New frmOrderReckonBack
        frmBack.m_strOrderNo = strNo
        ShowDialogOf(frmBack)
        ' Button1 with no reason typed: refused with a message mentioning 原因, and the order stays
        ' at state 3.
        frmBack.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.False(frmBack.m_blnUpdateFlag)
        Assert.Contains(ProgramSession.Messages, Function(s) s.Contains("原因"))
        Assert.Equal(3, CInt(Scalar("SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & strNo & "'")))

        Dim frm As frmOrderReckon = Checkout(strNo)
        ' On an already settled order the checkout dialog sets m_blnOtherHaveReckon and disables
        ' Button1.
        Assert.True(frm.m_blnOtherHaveReckon)
        Assert.False(frm.Button1.Enabled)
        frm.Close()
        ' A deposit on the settled order is refused too, so payments stay at the 80 taken at
        ' checkout.
        Assert.False(PayDeposit(strNo, 50).m_blnUpdateFlag)
        Assert.Equal(80.0, CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "'")))
    End Sub

    <Fact>
    Public Sub Returning_a_rental_before_checkout_marks_it_returned()
        ' There is no room charge; only the rental matters here.
        Dim strNo As String = NewOrder(0)
        Dim strItem As String = NewNo("吹风机")
        ' The rental item has 3 in stock and 1 lent out, price 120 and value 10. Naming it through
        ' NewNo lets the LendCount check below find this item alone.
        Assert.True(RunCommSql("INSERT INTO TR_LendOut_Item(Chain_No,ItemName,ItemCount,LendCount,ItemPrice,ItemValue,FreeFlag) VALUES('" & main_ParamList.m_strCurrentChainNo & "','" & strItem & "',3,1,120,10,0)", False))
        Assert.True(RunCommSql("INSERT INTO TR_LendOut_List(Chain_No,Order_No,Room_No,BListNo,LendOutTime,LendOutCount,LendOutState,ItemName) VALUES('" &
            main_ParamList.m_strCurrentChainNo & "','" & strNo & "','8101',1,'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "',1,0,'" & strItem & "')", False))
        Dim frm As New frmLendOutNoReturnList
        frm.m_strOrderNo = strNo
        ' The form gets the not-returned lendings of the order as a dataset, the way the program
        ' hands them to it.
        frm.m_pds = GetDateSet("SELECT * FROM TR_LendOut_List WHERE Order_No='" & strNo & "' AND LendOutState=0", True, False)
        ShowDialogOf(frm)
        Assert.Equal(strItem, frm.ListView1.Items(0).SubItems(1).Text)
        ' Yes confirms the return; the answer goes back to OK right after the click.
        ProgramSession.MessageAnswer = DialogResult.Yes
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        ProgramSession.MessageAnswer = DialogResult.OK
        Assert.True(frm.m_blnUpdateFlag)
        ' 1 marks the lending returned.
        Assert.Equal(1, CInt(Scalar("SELECT LendOutState FROM TR_LendOut_List WHERE Order_No='" & strNo & "'")))
        ' the item is back in the rental stock
        Assert.Equal(0, CInt(Scalar("SELECT LendCount FROM TR_LendOut_Item WHERE ItemName='" & strItem & "'")))
    End Sub

    <Fact>
    Public Sub Damage_to_a_rental_found_at_checkout_is_charged_to_the_room()
        Dim strNo As String = NewInHouseOrder(200)
        Dim strBList As String = Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strNo & "'").ToString
        Dim strItem As String = NewNo("熨斗")
        Assert.True(RunCommSql("INSERT INTO TR_LendOut_Item(Chain_No,ItemName,ItemCount,LendCount,ItemPrice,ItemValue,FreeFlag) VALUES('" & main_ParamList.m_strCurrentChainNo & "','" & strItem & "',3,1,120,10,0)", False))
        ' The lending hangs on the order's real room line through BListNo and is not returned
        ' (LendOutState 0), so the room checkout stops at it.
        Assert.True(RunCommSql("INSERT INTO TR_LendOut_List(Chain_No,Order_No,Room_No,Custom_Name,BListNo,LendOutTime,LendOutMan,LendOutCount,LendOutState,ItemName,ItemPrice,ItemValue,FreeFlag,ReturnTime,CBListNo) VALUES('" &
            main_ParamList.m_strCurrentChainNo & "','" & strNo & "','8101','客人'," & strBList & ",'" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "','admin',1,0,'" & strItem & "',120,10,0,'2001-01-01',0)", False))
        Dim lstSeen As New List(Of String)
        ' 退房 of the room stops at the rental not returned (frmLendOutNoReturnList); the item opened
        ' from that list offers 损坏赔偿, whose charge goes on the room
        OnAccount(strNo, New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderConsume)(Sub(f)
                                          ' ButtonR1 starts the room checkout, which stops at
                                          ' frmLendOutNoReturnList because of the lending still
                                          ' out.
                                          SelectRow(f.ListView1, Function(x) x.Text = "8101")
                                          f.ButtonR1.PerformClick()
                                      End Sub, Function(f) f.ListView1.Items.Count > 0),
            OnTop(Of frmLendOutNoReturnList)(Sub(f)
                                                 SelectRow(f.ListView1, Function(x) x.SubItems(1).Text = strItem)
                                                 ' A ListView double-click has no PerformClick, so
                                                 ' the form's own handler is run directly.
                                                 Handler(f, "ListView1_DoubleClick")
                                             End Sub),
            OnTop(Of frmLendOutEdit)(Sub(f)
                                         ' frmLendOutEdit is ready once it shows the item. It
                                         ' shows 未归还 in LabelT6 with Button4 visible, and Button4
                                         ' opens frmLendOutReturnPay.
                                         lstSeen.Add(f.LabelT6.Text & " " & f.Button4.Visible)
                                         f.Button4.PerformClick()
                                     End Sub, Function(f) f.TextBox1.Text = strItem),
            OnTop(Of frmLendOutReturnPay)(Sub(f)
                                              ' The amount offered is the item's price, 120.
                                              ' Button1 charges it.
                                              lstSeen.Add(f.TextBox1.Text)
                                              f.Button1.PerformClick()
                                          End Sub)})
        Assert.Equal({"未归还 True", "120"}, lstSeen.ToArray())
        ' LendOutState becomes 2, not the 1 of a plain return.
        Assert.Equal(2, CInt(Scalar("SELECT LendOutState FROM TR_LendOut_List WHERE Order_No='" & strNo & "'")))
        ' The 120 is charged on the room line, under the item's name.
        Assert.Equal(120.0, CDbl(Scalar("SELECT SUM(Item_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND Item_Name='" & strItem & "' AND BListNo=" & strBList)))
    End Sub

    <Fact>
    Public Sub Preauthorisation_is_recorded_and_stays_open_when_the_payment_service_does_not_confirm()
        Dim strNo As String = NewOrder(0)
        Dim frm As New frmRoomCreditEdit
        frm.m_blnIsNewFlag = True
        frm.m_fltDefValue = 500
        frm.m_strBListNo = "1"
        frm.m_strListNo = "0"
        frm.m_strOrderNo = strNo
        frm.m_strRoomNo = "8101"
        ShowDialogOf(frm)
        ' The merchant bill number; the confirmation dialog below is given the same number.
        frm.TextBox1.Text = "MCH20240101000001"
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(frm.m_blnUpdateFlag)
        ' The saved row is found by order, amount 500 and StateFlag 0. Its ListNo links the
        ' confirmation dialog to it.
        Dim strListNo As String = Scalar("SELECT ListNo FROM TR_RoomCreditPre_List WHERE OrderNo='" & strNo & "' AND CreditVal=500 AND StateFlag=0").ToString

        ProgramSession.Messages.Clear()
        Dim frmOk As New frmPayForBookOK
        frmOk.m_strMchBillNo = "MCH20240101000001"
        frmOk.m_strPBListNo = strListNo
        ShowDialogOf(frmOk)
        ' The confirmation shows the preauthorised 500.
        Assert.Equal("500", frmOk.TextBox1.Text)
        frmOk.Button1.PerformClick()
        ProgramSession.Pump()
        ' Not confirmed: the flag stays False, a message is given, and StateFlag stays 0, so the
        ' preauthorisation remains open.
        Assert.False(frmOk.m_blnUpdateFlag)
        Assert.NotEmpty(ProgramSession.Messages)
        Assert.Equal(0, CInt(Scalar("SELECT StateFlag FROM TR_RoomCreditPre_List WHERE ListNo=" & strListNo)))
    End Sub

    <Fact>
    Public Sub Member_card_pays_within_its_balance_and_needs_the_password()
        Dim strNo As String = NewOrder(120)
        Dim strVIP As String = NewNo("V")
        ' The card has 100 left (VIP_LiftSum) and nothing used.
        Assert.True(RunCommSql("INSERT INTO VIP_Main(VIP_No,VIP_Type,VIP_LiftSum,VIP_UsedSum,VIP_IntegVal,Chain_No) VALUES('" & strVIP & "','金卡',100,0,0,'" & main_ParamList.m_strCurrentChainNo & "')", False))
        ' The sub-card's password is 123, and it has Sub_State '0'.
        Assert.True(RunCommSql("INSERT INTO VIP_Item(VIP_No,Sub_No,Sub_Name,Sub_Pswd,Sub_State) VALUES('" & strVIP & "','S" & strVIP & "','会员甲','123','0')", False))
        Dim frm As New frmVIPReadInform
        frm.m_blnOnlyPayFor = True
        frm.m_fltDefScoreVal = 120
        frm.m_strVIPSubNo = "S" & strVIP
        frm.m_strRoomNo = "8101"
        frm.m_strOrderNo = strNo
        frm.m_strBListNo = "1"
        ShowDialogOf(frm)
        ' The holder's name is loaded from the sub-card number.
        Assert.Equal("会员甲", frm.LabelT2.Text)
        frm.TextBox2.Text = "123"
        frm.Button1.PerformClick()          ' 120 is more than the 100 on the card
        ProgramSession.Pump()
        ' Refused: 120 is above the card's 100.
        Assert.False(frm.m_blnUpdateFlag)
        ' An amount within the balance, but with the wrong password.
        frm.TextBox1.Text = "80"
        frm.TextBox2.Text = "999"
        frm.Button1.PerformClick()          ' wrong password
        ProgramSession.Pump()
        Assert.False(frm.m_blnUpdateFlag)
        ' Neither refusal touched the balance.
        Assert.Equal(100.0, CDbl(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='" & strVIP & "'")))
        frm.TextBox2.Text = "123"
        frm.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(frm.m_blnUpdateFlag)
        ' 100 − 80 = 20 left on the card, and the 80 is posted as a 会员卡 payment on the order.
        Assert.Equal(20.0, CDbl(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='" & strVIP & "'")))
        Assert.Equal(80.0, CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND PayFor_Type='会员卡'")))
    End Sub

    <Fact>
    Public Sub Hand_in_and_hand_over_show_the_cash_taken_and_not_yet_handed_in()
        Dim strNo As String = NewOrder(260)
        PayDeposit(strNo, 100)
        ' The deposit of 100 and a checkout balance of 160, both in cash: 260 in all.
        Checkout(strNo).Button1.PerformClick()
        ProgramSession.Pump()
        ' The FROM/WHERE shared by the two sums. It takes the cash payments of orders of this
        ' branch with Credit_Flag 0 or 2, and ends in "a." so each query appends the column it
        ' filters on.
        Dim strCash As String = " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & main_ParamList.m_strCurrentChainNo &
            "' AND (a.Credit_Flag=0 OR a.Credit_Flag=2) AND a.PayFor_Type='现金' AND a."
        ' fltUp is the cash not yet handed in (PayUpListNo 0); fltOther is the cash not yet in a
        ' hand-over (PayOtherListNo 0). Both include earlier tests' takings, so only the lower
        ' bound of 260 is checked.
        Dim fltUp As Double = CDbl(Scalar("SELECT SUM(a.PayFor_Value)" & strCash & "PayUpListNo=0"))
        Dim fltOther As Double = CDbl(Scalar("SELECT SUM(a.PayFor_Value)" & strCash & "PayOtherListNo=0"))
        Assert.True(fltUp >= 260)

        Dim frmA As New frmReportPayUpA
        frmA.m_blnIsNewFlag = True
        ShowDialogOf(frmA)
        Dim lvCash As ListViewItem = frmA.ListView1.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "现金")
        ' The new hand-in's 现金 row shows, in column 7, all the cash not yet handed in.
        Assert.Equal(fltUp, main_ParamList.StringToDouble(lvCash.SubItems(7).Text))
        ' Column 3 of the same row holds the prepayments, at least this test's deposit of 100.
        Assert.True(main_ParamList.StringToDouble(lvCash.SubItems(3).Text) >= 100)    ' prepayment taken
        Assert.True(frmA.ListView1.Items.Cast(Of ListViewItem).Any(Function(x) x.Text = "房费"))

        Dim frmO As New frmReportPayOther
        frmO.m_blnIsNewFlag = True
        ShowDialogOf(frmO)
        ' The hand-over's first row: column 5 is the cash not yet handed over.
        Assert.Equal(fltOther, main_ParamList.StringToDouble(frmO.ListView0.Items(0).SubItems(5).Text))
        ' Column 7 is column 5 plus column 1 minus column 3. For example, 500 + 200 − 50 gives
        ' 650.
        Assert.Equal(fltOther + main_ParamList.StringToDouble(frmO.ListView0.Items(0).SubItems(1).Text) - main_ParamList.StringToDouble(frmO.ListView0.Items(0).SubItems(3).Text),
                     main_ParamList.StringToDouble(frmO.ListView0.Items(0).SubItems(7).Text))
        frmA.Close()
        frmO.Close()
    End Sub
    ''' <summary>Runs a form's own handler (root forms shown as MDI children may report Visible=False under Mono).</summary>
    Private Shared Sub Handler(ByVal frm As Form, ByVal strName As String)
        ' Finds the method by name among instance methods, public or not, and calls it as an event
        ' handler with sender Nothing and EventArgs.Empty. The session is then pumped so the
        ' handler's work is done before the caller checks.
        frm.GetType().GetMethod(strName, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic).Invoke(frm, {Nothing, EventArgs.Empty})
        ProgramSession.Pump()
    End Sub

    ''' <summary>Picks an entry of the main window's menu (built as its Load builds it; the session skips that Load with the login).</summary>
    Private Shared Sub ClickMenu(ByVal strMenu As String, ByVal strItem As String)
        ProgramSession.Start()
        ' The default instance of frmMain, which the session runs behind.
        Dim frmM As frmMain = HotelRoomT6.My.MyProject.Forms.frmMain
        ' Menu and entry are found by their exact text; First throws when either is missing.
        Dim mnu As ToolStripMenuItem = frmM.MenuStrip1.Items.OfType(Of ToolStripMenuItem)().First(Function(m) m.Text = strMenu)
        ' PerformClick runs the entry's handler. The entries used in these tests open modal
        ' windows, so tests pass ClickMenu as RunWhileModal's start.
        mnu.DropDownItems.OfType(Of ToolStripMenuItem)().First(Function(m) m.Text = strItem).PerformClick()
    End Sub

    Private Shared Function Listed(ByVal lv As ListView, ByVal strText As String) As Boolean
        ' True when any column of any row, the first included (SubItems(0) is the row's own text),
        ' reads strText once trimmed.
        Return lv.Items.Cast(Of ListViewItem).Any(Function(x) x.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(t) t.Text.Trim() = strText))
    End Function

    <Fact>
    Public Sub Open_documents_list_the_order_in_house_and_after_checkout()
        Dim strIn As String = NewOrder(90)
        Dim strOut As String = NewOrder(60)
        ' State 0 makes this order a booking.
        Dim strBook As String = NewOrder(40, 0)            ' a booking: tab 0 lists it
        ' strOut is settled before the list opens; strIn stays in house.
        Checkout(strOut).Button1.PerformClick()
        ProgramSession.Pump()
        Dim frm As frmBillDoc = CType(ProgramSession.OpenFromMenu(GetType(frmBillDoc)), frmBillDoc)
        ' Waits, by pumping, until the form's TimerRF is no longer enabled, so its own first
        ' loading is over before the search.
        ProgramSession.Pump(Function() Not frm.TimerRF.Enabled)
        frm.ComboBox2.Text = "单号"
        frm.TextBox1.Text = strIn
        frm.SuperTabControl1.SelectedTabIndex = 1
        ' Searching by 单号 on tab 1 finds the in-house order.
        Handler(frm, "ButtonX1_Click")
        Assert.True(Listed(frm.ListView2, strIn))
        frm.SuperTabControl1.SelectedTabIndex = 0          ' a search made on another tab applies here too
        ' Tab 0 keeps the search for strIn, so the booking is not listed there.
        Assert.False(Listed(frm.ListView1, strBook))
        frm.TextBox1.Text = strOut
        frm.SuperTabControl1.SelectedTabIndex = 3          ' settled orders (tab 2 lists cancelled ones)
        Handler(frm, "ButtonX1_Click")
        ' Tab 3 lists the settled order and not the one still in house.
        Assert.True(Listed(frm.ListView4, strOut))
        Assert.False(Listed(frm.ListView4, strIn))
        frm.TextBox1.Text = strBook
        ' The search for the booking is made while tab 3 is selected. Switching to tab 0 then
        ' shows it, since the search applies to both tabs.
        Handler(frm, "ButtonX1_Click")
        frm.SuperTabControl1.SelectedTabIndex = 0
        Assert.True(Listed(frm.ListView1, strBook))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Settled_order_opened_from_the_settled_tab_has_its_checkout_undone()
        Dim strNo As String = NewOrder(70)
        Checkout(strNo).Button1.PerformClick()
        ProgramSession.Pump()
        Dim frm As frmBillDoc = CType(ProgramSession.OpenFromMenu(GetType(frmBillDoc)), frmBillDoc)
        ProgramSession.Pump(Function() Not frm.TimerRF.Enabled)
        frm.ComboBox2.Text = "单号"
        frm.TextBox1.Text = strNo
        frm.SuperTabControl1.SelectedTabIndex = 3
        Handler(frm, "ButtonX1_Click")
        ' The settled order is found through tab 3, and its row is selected so that ButtonX5 opens
        ' its account.
        SelectRow(frm.ListView4, Function(x) x.Text.Trim() = strNo)
        Dim strState As String = ""
        ' 账务处理 → 结账返单 with its reason → the account shows the order in house again
        ProgramSession.MessageAnswer = DialogResult.Yes
        Try
            ' Ready once the account shows 完成 and ButtonF1 is visible and enabled.
            RunWhileModal(New List(Of Func(Of Boolean)) From {
                OnTop(Of frmOrderConsume)(Sub(f) f.ButtonF1.PerformClick(), Function(f) f.LabelA2.Text.Trim() = "完成" AndAlso f.ButtonF1.Visible AndAlso f.ButtonF1.Enabled),
                OnTop(Of frmOrderReckonBack)(Sub(f)
                                                 f.TextBox1.Text = "客人续住"
                                                 f.Button1.PerformClick()
                                             End Sub),
                OnTop(Of frmOrderConsume)(Sub(f)
                                              strState = f.LabelA2.Text.Trim()
                                              f.Button1.PerformClick()
                                          End Sub, Function(f) f.LabelA2.Text.Trim() <> "完成")}, Sub() Handler(frm, "ButtonX5_Click"), 40)
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        frm.Close()
        Assert.Equal("入住", strState)
        Assert.Equal(1, CInt(Scalar("SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & strNo & "'")))
    End Sub

    <Fact>
    Public Sub Settled_documents_tab_lists_a_checked_out_order_with_the_search_box_empty()
        Dim strOut As String = NewOrder(55)
        Checkout(strOut).Button1.PerformClick()
        ProgramSession.Pump()
        Dim frm As frmBillDoc = CType(ProgramSession.OpenFromMenu(GetType(frmBillDoc)), frmBillDoc)
        ProgramSession.Pump(Function() Not frm.TimerRF.Enabled)
        ' The list opens with an empty search box.
        Assert.Equal("", frm.TextBox1.Text)
        frm.SuperTabControl1.SelectedTabIndex = 3          ' 已结信息: loads when first shown
        ProgramSession.Pump()
        Assert.True(Listed(frm.ListView4, strOut))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Petty_cash_entered_through_the_list_is_stored_and_listed()
        ProgramSession.Start()
        Dim strType As String = NewNo("支出")
        ' A new 支出类型 entry named through NewNo, so the edit dialog's ComboBox1 offers it.
        Dim frmType As New frmBasicTypeEdit With {.m_blnNewFlag = True, .m_strItemType = "支出类型", .m_strChainNo = main_ParamList.m_strCurrentChainNo,
                                                  .m_strItemName = "", .m_strItemText = "", .m_strListNo = "", .m_blnReadOnly = False}
        ShowDialogOf(frmType)
        frmType.TextBoxX3.Text = strType
        frmType.Button1.PerformClick()
        ProgramSession.Pump()
        Dim strText As String = NewNo("买灯泡")
        ProgramSession.Messages.Clear()
        Dim frm As frmCashOutList = CType(ProgramSession.OpenFromMenu(GetType(frmCashOutList)), frmCashOutList)
        ' On failure, the assertion message carries the program's messages.
        Assert.True(frm IsNot Nothing, String.Join(" | ", ProgramSession.Messages))
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmCashOutEdit)(Sub(f)
                                         f.ComboBox1.SelectedItem = strType
                                         f.TextBoxX1.Text = "66.5"
                                         f.TextBoxX2.Text = strText
                                         f.Button1.PerformClick()
                                     End Sub)}, Sub() Handler(frm, "Button4_Click"), 30)
        ' Stored with ItemState 0 under the type and text typed.
        Assert.Equal(66.5, CDbl(Scalar("SELECT ItemValue FROM TR_CashOut_List WHERE ItemText='" & strText & "' AND ItemType='" & strType & "' AND ItemState=0")))
        Assert.True(Listed(frm.ListView1, strText))
        ' an entry made within the last minute of the default end time (23:59:24) is listed too
        Dim strLate As String = NewNo("夜班")
        ' Written straight into the table at 23:59:10 on DateTime2's day, inside the last minute
        ' before the default end time. Button1 then runs the query again.
        Assert.True(RunCommSql("INSERT INTO TR_CashOut_List(Chain_No,TradeTime,TradeMan,ItemType,ItemValue,ItemText,ItemState,BillDate) VALUES('" & main_ParamList.m_strCurrentChainNo & "','" &
            frm.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:10','admin','" & strType & "',12,'" & strLate & "',0,'" & frm.DateTime2.Value.ToString("yyyy-MM-dd") & "')", False))
        Handler(frm, "Button1_Click")
        Assert.True(Listed(frm.ListView1, strLate))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Invoice_written_from_the_account_is_listed_with_its_amount()
        Dim strNo As String = NewInHouseOrder(300)
        Dim strInv As String = NewNo("FP")
        ' m_strBListNo is the order's room line, read from the table.
        Dim frmEdit As New frmInvoiceEdit With {.m_blnCanShowOrder = False, .m_blnIsNewFlag = True, .m_strListNo = "0", .m_strOrderNo = strNo,
                                                .m_strBListNo = Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strNo & "'").ToString}
        ShowDialogOf(frmEdit)
        frmEdit.TextBoxX1.Text = "某某公司"
        frmEdit.TextBoxX2.Text = strInv
        frmEdit.TextBoxX3.Text = "300"
        ' Four fields: company, invoice number, 300 and 280. The list shows the 280.
        frmEdit.TextBoxX4.Text = "280"
        frmEdit.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(frmEdit.m_blnUpdateFlag)
        Dim frm As frmInvoiceList = CType(ProgramSession.OpenFromMenu(GetType(frmInvoiceList)), frmInvoiceList)
        frm.TextBox1.Text = strInv
        Handler(frm, "Button1_Click")
        ' Single throws on zero rows or on two. SubItems(8) holds the invoice number, SubItems(2)
        ' the order and SubItems(10) the amount of 280.
        Dim itm As ListViewItem = frm.ListView1.Items.Cast(Of ListViewItem).Single(Function(x) x.SubItems(8).Text.Trim() = strInv)
        Assert.Equal(strNo, itm.SubItems(2).Text.Trim())
        Assert.Equal(280.0, main_ParamList.StringToDouble(itm.SubItems(10).Text))
        ' an invoice of the last minute of the default end day is listed too
        Assert.True(RunCommSql("UPDATE TR_RoomInvoice_List SET TradeTime='" & frm.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:30' WHERE Inv_No='" & strInv & "'", False))
        Handler(frm, "Button1_Click")
        Assert.Single(frm.ListView1.Items.Cast(Of ListViewItem), Function(x) x.SubItems(8).Text.Trim() = strInv)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Hand_in_saved_marks_the_takings_and_shows_in_the_hand_in_list()
        Dim strNo As String = NewOrder(45)
        ' The deposit is the only line of this order with PayFor_Value 45 (the room charge line
        ' has 0), which the check below relies on.
        PayDeposit(strNo, 45)
        MoveEarlierHandInsBack()
        ' 收银账务 → 总台交款: a new hand-in (report kind 0, frmReportPayUpA) saved, then its printout closed
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmReportPayUpA)(Sub(f) f.Button0.PerformClick(), Function(f) f.ListView1.Items.Count > 0),
            OnTop(Of frmReportPayUpEdit)(Sub(f) f.Button1.PerformClick()),
            OnTop(Of frmListViewPrintSet)(Sub(f) f.Close())}, Sub() ClickMenu("收银账务", "总台交款"), 30)
        ' The deposit now carries the saved hand-in's number.
        Dim lngList As Long = CLng(Scalar("SELECT PayUpListNo FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND PayFor_Value=45"))
        Assert.True(lngList > 0, String.Join(" | ", ProgramSession.Messages))
        Dim frm As frmReportPayUpList = CType(ProgramSession.OpenFromMenu(GetType(frmReportPayUpList)), frmReportPayUpList)
        ' <所有> widens the list. The saved hand-in's row is found by its Tag, which holds the
        ' hand-in number.
        frm.ComboBox1.Text = "<所有>"
        Handler(frm, "ButtonX1_Click")
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem), Function(x) CStr(x.Tag) = lngList.ToString)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Hand_in_C_new_starts_where_the_last_hand_in_ended()
        ProgramSession.Start()
        ' where the new hand-in begins: the end of the branch's last one, or 1900-01-01 before any
        Dim objLast As Object = Scalar("SELECT EndTime FROM TR_PayUp_List WHERE ListNo=(SELECT MAX(ListNo) FROM TR_PayUp_List WHERE Chain_No='" & main_ParamList.m_strCurrentChainNo & "')")
        ' The expected start: that end time, or the fixed start text used when the branch has no
        ' hand-in.
        Dim strStart As String = If(objLast Is Nothing, "1900-01-01 00:00:00", CDate(objLast).ToString("yyyy-MM-dd HH:mm:ss"))
        ' the menu entry 总台交款 opens a new hand-in of the kind set in frmConfig, modally; its
        ' confirmation shows the period it saves (a second one within ten minutes is refused, so
        ' it is cancelled here)
        Dim strShown As String = ""
        ' 2 makes 总台交款 open frmReportPayUpC, which the steps wait for. It is set back to 0 in
        ' Finally.
        main_ParamList.m_intReportPayUpTypeID = 2
        Try
            RunWhileModal(New List(Of Func(Of Boolean)) From {
                OnTop(Of frmReportPayUpC)(Sub(f) f.Button0.PerformClick()),
                OnTop(Of frmReportPayUpEdit)(Sub(f)
                                                 strShown = f.LabelT2.Text
                                                 ' Button2 cancels the save after LabelT2 is read;
                                                 ' Button3 then closes frmReportPayUpC.
                                                 f.Button2.PerformClick()
                                             End Sub),
                OnTop(Of frmReportPayUpC)(Sub(f) f.Button3.PerformClick())}, Sub() ClickMenu("收银账务", "总台交款"), 60)
        Finally
            main_ParamList.m_intReportPayUpTypeID = 0
        End Try
        Assert.Equal(strStart, strShown)
    End Sub

    <Fact>
    Public Sub Hand_over_saved_marks_the_takings_and_shows_in_the_hand_over_list()
        Dim strNo As String = NewOrder(35)
        PayDeposit(strNo, 35)
        ' 收银账务 → 总台交班: a new hand-over saved, then its printout closed
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmReportPayOther)(Sub(f) f.Button0.PerformClick(), Function(f) f.ListView0.Items.Count > 0),
            OnTop(Of frmReportPayOtherEdit)(Sub(f) f.Button1.PerformClick()),
            OnTop(Of frmListViewPrintSet)(Sub(f) f.Close())}, Sub() ClickMenu("收银账务", "总台交班"), 30)
        ' The deposit now carries the saved hand-over's number in PayOtherListNo.
        Dim lngList As Long = CLng(Scalar("SELECT PayOtherListNo FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND PayFor_Value=35"))
        Assert.True(lngList > 0, String.Join(" | ", ProgramSession.Messages))
        Dim frm As frmReportPayOtherList = CType(ProgramSession.OpenFromMenu(GetType(frmReportPayOtherList)), frmReportPayOtherList)
        Handler(frm, "ButtonX1_Click")
        Assert.Contains(frm.ListView1.Items.Cast(Of ListViewItem), Function(x) CStr(x.Tag) = lngList.ToString)
        ' its review (记录审核) shows no shift: the record keeps none
        SelectRow(frm.ListView1, Function(x) CStr(x.Tag) = lngList.ToString)
        Dim strShift As String = Nothing
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmReportPayOtherEdit)(Sub(f)
                                                strShift = f.LabelT5.Text
                                                f.Close()
                                            End Sub)}, Sub() Handler(frm, "ButtonX4_Click"), 30)
        frm.Close()
        Assert.Equal("", strShift)
    End Sub

    <Fact>
    Public Sub Cash_report_shows_a_new_cash_deposit_in_the_days_cash_column()
        Dim frm As frmReportCashTJ = CType(ProgramSession.OpenFromMenu(GetType(frmReportCashTJ)), frmReportCashTJ)
        ' The report's days start at the night-audit time; a deposit made before that time is on yesterday's, which is asked for.
        If Now.TimeOfDay < main_ParamList.m_datNightCheckTime.TimeOfDay Then frm.DateTime1.Value = Today.AddDays(-1) : frm.DateTime2.Value = Today.AddDays(-1).AddHours(23.9999) : Handler(frm, "ButtonX1_Click")
        ' The Tag of column 1 holds that column's total as text.
        Dim fltBefore As Double = main_ParamList.StringToDouble(CStr(frm.ListView1.Columns(1).Tag))
        PayDeposit(NewOrder(0), 77)
        Handler(frm, "ButtonX1_Click")
        Assert.Equal("现金", frm.ListView1.Columns(1).Text)
        ' The 现金 column rises by exactly 77, the new deposit.
        Assert.Equal(fltBefore + 77, main_ParamList.StringToDouble(CStr(frm.ListView1.Columns(1).Tag)))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Cash_report_gives_a_column_to_a_pay_type_paid_before_the_day_boundary()
        ' With the day boundary at 23:59:59, a deposit made today by a new pay type belongs to
        ' yesterday's business day, so the report of yesterday lists it in a column of its own.
        ProgramSession.Start()
        Dim strWay As String = NewNo("转账")
        ' A new 付款方式 named through NewNo, so the report gives it a column of its own.
        Dim frmType As New frmBasicTypeEdit With {.m_blnNewFlag = True, .m_strItemType = "付款方式", .m_strChainNo = main_ParamList.m_strCurrentChainNo,
                                                  .m_strItemName = "", .m_strItemText = "", .m_strListNo = "", .m_blnReadOnly = False}
        ShowDialogOf(frmType)
        frmType.TextBoxX3.Text = strWay
        frmType.Button1.PerformClick()
        ProgramSession.Pump()
        Dim datKeep As Date = main_ParamList.m_datNightCheckTime
        ' The setting is kept above and restored in Finally. At 23:59:59 the business day turns at
        ' 23:59:59, so a deposit made today before that time falls on the day that began
        ' yesterday.
        main_ParamList.m_datNightCheckTime = CDate("2010-01-01 23:59:59")
        Try
            ' A deposit of 66 paid with the new type.
            PayDeposit(NewOrder(0), 66, strWay)
            Dim frm As frmReportCashTJ = CType(ProgramSession.OpenFromMenu(GetType(frmReportCashTJ)), frmReportCashTJ)
            frm.DateTime1.Value = Today.AddDays(-1)
            frm.DateTime2.Value = Today.AddDays(-1).AddHours(23.9999)
            Handler(frm, "ButtonX1_Click")
            ' FindIndex gives −1 when no column has the type's name, and the assertion then fails
            ' on intCol > 0.
            Dim intCol As Integer = frm.ListView1.Columns.Cast(Of ColumnHeader).ToList().FindIndex(Function(c) c.Text = strWay)
            ' The row whose first column is yesterday's date text.
            Dim row As ListViewItem = frm.ListView1.Items.Cast(Of ListViewItem).FirstOrDefault(Function(x) x.Text = Today.AddDays(-1).ToString("yyyy-MM-dd"))
            frm.Close()
            Assert.True(intCol > 0 AndAlso row IsNot Nothing)
            ' 66 stands in the type's column of yesterday's row.
            Assert.Equal("66", row.SubItems(intCol).Text)
        Finally
            main_ParamList.m_datNightCheckTime = datKeep
        End Try
    End Sub

    ' ---- the account's postings, splits, refunds and member top-ups
    ''' <summary>An item of a new type, entered through frmItemList as a person sets one up.</summary>
    Private Shared Sub AddItem(ByVal strType As String, ByVal strItem As String, ByVal fltPrice As Double)
        Dim frm As frmItemList = CType(ProgramSession.OpenFromMenu(GetType(frmItemList)), frmItemList)
        ' ButtonX1 opens frmItemTypeEdit modally, where the new type is saved.
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmItemTypeEdit)(Sub(f)
                                          f.TextBox1.Text = strType
                                          f.Button1.PerformClick()
                                      End Sub)}, Sub() Handler(frm, "ButtonX1_Click"), 30)
        ' The new type is selected so that ButtonT1 adds the item under it.
        SelectRow(frm.ListView2, Function(x) x.Text = strType)
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmItemListEdit)(Sub(f)
                                          ' The code is strItem without its first two characters.
                                          ' NewNo("果盘") gives 果盘 followed by the time and counter
                                          ' digits, so the code is those digits, for example
                                          ' "14030712"; the full string is the name.
                                          f.TextBoxX1.Text = strItem.Substring(2) : f.TextBoxX2.Text = strItem
                                          f.ComboBoxEx2.Text = "瓶" : f.TextBoxX6.Text = fltPrice.ToString
                                          f.Button1.PerformClick()
                                      End Sub)}, Sub() Handler(frm, "ButtonT1_Click"), 30)
        frm.Close()
    End Sub

    ''' <summary>Runs the account window of the order through the steps, then closes it (where it asks
    ''' about rooms not checked out, "close only").</summary>
    Private Shared Sub OnAccount(ByVal strNo As String, ByVal lstSteps As List(Of Func(Of Boolean)))
        ' The step that closes the account is appended to the caller's list, so every OnAccount
        ' run ends with Button1.
        lstSteps.Add(OnTop(Of frmOrderConsume)(Sub(f) f.Button1.PerformClick()))
        ' Answers each frmOrderConsumeClose with Button2 whenever one appears, 200 ms apart. The
        ' Tag marks those already answered, so a form whose click is still queued is not clicked a
        ' second time.
        Dim tmr As New Timer With {.Interval = 200}
        AddHandler tmr.Tick, Sub()
                                 Dim frm As frmOrderConsumeClose = Application.OpenForms.OfType(Of frmOrderConsumeClose)().FirstOrDefault(Function(f) f.Visible AndAlso f.Tag Is Nothing)
                                 If frm Is Nothing Then Exit Sub
                                 frm.Tag = "closed"
                                 frm.BeginInvoke(Sub() frm.Button2.PerformClick())
                             End Sub
        tmr.Start()
        ' Yes for the whole run, put back to OK in Finally.
        ProgramSession.MessageAnswer = DialogResult.Yes
        Try
            RunWhileModal(lstSteps, Sub() ShowOrderConsume(strNo, "0", True, False, Nothing, False))
        Finally
            ' Disposing the timer also stops it.
            tmr.Dispose()
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
    End Sub

    <Fact>
    Public Sub Group_posting_puts_each_picked_item_on_the_room_with_its_count()
        Dim strItem As String = NewNo("果盘")
        AddItem(NewNo("类"), strItem, 12.5)
        Dim strNo As String = NewInHouseOrder(100)
        OnAccount(strNo, New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderConsume)(Sub(f)
                                          SelectRow(f.ListView1, Function(x) x.Text = "8101")
                                          ' ButtonB0 opens group posting on room 8101.
                                          f.ButtonB0.PerformClick()
                                      End Sub, Function(f) f.ListView1.Items.Count > 0),
            OnTop(Of frmConsumeEditGroup)(Sub(f)
                                              ' The new item is picked, and ButtonX3 opens the
                                              ' edit that takes its count.
                                              SelectRow(f.ListView1, Function(x) x.Text = strItem)
                                              f.ButtonX3.PerformClick()
                                          End Sub, Function(f) f.ListView1.Items.Cast(Of ListViewItem).Any(Function(x) x.Text = strItem)),
            OnTop(Of frmConsumeEditGroupEdit)(Sub(f)
                                                  f.TextBox2.Text = "3"
                                                  f.Button1.PerformClick()
                                              End Sub),
            OnTop(Of frmConsumeEditGroup)(Sub(f) f.Button1.PerformClick(), Function(f) f.ListView2.Items.Count = 1)})
        ' 12.5 × 3 = 37.5, posted on room 8101 with count 3.
        Assert.Equal(37.5, CDbl(Scalar("SELECT Item_Value FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND Item_Name='" & strItem & "' AND Item_Count=3 AND Room_No='8101'")))
    End Sub

    <Fact>
    Public Sub Splitting_moves_the_checked_room_and_its_charges_to_a_new_order()
        Dim strNo As String = NewInHouseOrder(100)
        Dim strTime As String = Now.ToString("yyyy-MM-dd HH:mm:ss")
        ' A second room, 8102 at 80, not the main room (IsMainRoom 0).
        Assert.True(RunCommSql("INSERT INTO TR_Order_Room_List(Order_No,Room_No,Room_Type,RoomPrice,Room_BillState,SelectRoomTime,Into_Date,Sited_Days,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Man_Name,IsMainRoom) VALUES('" &
            strNo & "','8102','标准间',80,2,'" & strTime & "','" & strTime & "',1,0,0,0,'客人乙',0)", False))
        Dim strLine As String = Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strNo & "' AND Room_No='8102'").ToString
        ' Its own charge of 80 on its own line.
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Price,Item_Count,Item_Value,PayFor_Type,PayFor_Value," &
            "Credit_Flag,CheckOk,StrikeListNo,PayOtherListNo,PayUpListNo) VALUES('" & strNo & "'," & strLine & "," & strLine & ",'8102','" & strTime & "','admin','FF','房费','房费',80,1,80,'',0,0,0,0,0,0)", False))
        OnAccount(strNo, New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderConsume)(Sub(f)
                                          ' The room is checked rather than selected, and ButtonR4
                                          ' opens frmOrderSplit. The step waits until the room
                                          ' list has more than two rows.
                                          f.ListView1.Items.Cast(Of ListViewItem).First(Function(x) x.Text = "8102").Checked = True
                                          f.ButtonR4.PerformClick()
                                      End Sub, Function(f) f.ListView1.Items.Count > 2),
            OnTop(Of frmOrderSplit)(Sub(f) f.Button1.PerformClick())})
        ' After the split, the line's ListNo belongs to a different order.
        Dim strNew As String = Scalar("SELECT Order_No FROM TR_Order_Room_List WHERE ListNo=" & strLine).ToString
        Assert.NotEqual(strNo, strNew)
        ' The new order holds the 80; the old one keeps its 100.
        Assert.Equal(80.0, CDbl(Scalar("SELECT SUM(Item_Value) FROM TR_Consume_List WHERE Order_No='" & strNew & "'")))
        Assert.Equal(100.0, CDbl(Scalar("SELECT SUM(Item_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "'")))
    End Sub

    <Fact>
    Public Sub Preauthorisation_list_from_the_menu_and_the_accounts_display_show_the_open_amount()
        Dim strNo As String = NewOrder(0)
        ' A preauthorisation of 300 on the order, with a merchant number from NewNo.
        Dim frmEdit As New frmRoomCreditEdit With {.m_blnIsNewFlag = True, .m_fltDefValue = 300, .m_strBListNo = "1", .m_strListNo = "0", .m_strOrderNo = strNo, .m_strRoomNo = "8101"}
        ShowDialogOf(frmEdit)
        frmEdit.TextBox1.Text = NewNo("MCH")
        frmEdit.Button1.PerformClick()
        ProgramSession.Pump()
        Assert.True(frmEdit.m_blnUpdateFlag)
        ' The menu entry's handler is called directly. The list form it opens is then taken from
        ' the open forms.
        HotelRoomT6.My.MyProject.Forms.frmMain.RPS_MenuReckoneportSO9(Nothing, EventArgs.Empty)
        ProgramSession.Pump()
        Dim frm As frmRoomCreditPreList = Application.OpenForms.OfType(Of frmRoomCreditPreList)().First()
        frm.TextBox1.Text = strNo
        Handler(frm, "Button1_Click")
        ' Single finds the order's row: more than seven columns and the order number in
        ' SubItems(2).
        Dim itm As ListViewItem = frm.ListView1.Items.Cast(Of ListViewItem).Single(Function(x) x.SubItems.Count > 7 AndAlso x.SubItems(2).Text = strNo)
        ' The amount in SubItems(5) and 预授 in SubItems(7).
        Assert.Equal({"300", "预授"}, {itm.SubItems(5).Text, itm.SubItems(7).Text})
        frm.Close()
        Dim frmShow As frmRoomCreditDisplay = ShowDialogOf(New frmRoomCreditDisplay With {.m_strOrderNo = strNo})
        ' The account's preauthorisation display lists the 300 too.
        Assert.True(Listed(frmShow.ListView1, "300"))
        frmShow.Close()
    End Sub

    <Fact>
    Public Sub Refund_through_the_payment_interface_is_refused_when_the_service_does_not_confirm()
        Dim strNo As String = NewOrder(0)
        ' MCH, the current time stamp and 01; the refusal check below looks for this number.
        Dim strBill As String = "MCH" & Now.ToString("yyyyMMddHHmmss") & "01"
        ' The payment line: Item_Value 0, 扫码支付 88, with the merchant number set between [/ and /]
        ' in Remarks. The refund dialog shows that number.
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Price,Item_Count,Item_Value,PayFor_Type,PayFor_Value," &
            "Remarks,Credit_Flag,CheckOk,StrikeListNo,PayOtherListNo,PayUpListNo) VALUES('" & strNo & "',1,1,'8101','" & Now.ToString("yyyy-MM-dd HH:mm:ss") & "','admin','','预付款','付款',0,0,0,'扫码支付',88," &
            "'扫码付款,商户单号:[/" & strBill & "/]',0,0,0,0,0)", False))
        Dim strList As String = Scalar("SELECT ListNo FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND PayFor_Value=88").ToString
        ' The existing payment line opened for editing, not a new one.
        Dim frm As New frmConsumeEdit With {.m_blnIsNewFlag = False, .m_blnShowPayFor = False, .m_blnShowSocre = False, .m_strBListNo = "1",
                                            .m_strItemName = "预付款", .m_strListNo = strList, .m_strOrderNo = strNo, .m_strRoomNo = "8101"}
        Dim lstSeen As New List(Of String)
        ProgramSession.Messages.Clear()
        ProgramSession.MessageAnswer = DialogResult.Yes
        Try
            RunWhileModal(New List(Of Func(Of Boolean)) From {
                OnTop(Of frmConsumeEdit)(Sub(f) f.Button9.PerformClick(), Function(f) f.Button9.Visible),
                OnTop(Of frmPayForIFRetrun)(Sub(f)
                                                ' Records the merchant number in LabelT1 and the
                                                ' amount in TextBox1, then asks for the refund with
                                                ' Button1.
                                                lstSeen.Add(f.LabelT1.Text & " " & f.TextBox1.Text)
                                                f.Button1.PerformClick()
                                            End Sub),
                OnTop(Of frmPayForIFRetrun)(Sub(f) f.Button2.PerformClick(), Function(f) f.Button1.Enabled AndAlso ProgramSession.Messages.Count > 0),
                OnTop(Of frmConsumeEdit)(Sub(f) f.Close())}, Sub() frm.ShowDialog(), 60)
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        Assert.Equal({strBill & " 88"}, lstSeen.ToArray())
        Assert.Contains(ProgramSession.Messages, Function(x) x.Contains("退款失败"))
        ' The refusal left the 88 paid as it was.
        Assert.Equal(88.0, CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "'")))
    End Sub

    <Fact>
    Public Sub Payment_adjustment_of_a_settled_account_moves_the_amount_within_what_was_paid()
        ProgramSession.Start()
        Dim strWay As String = NewNo("转账")
        Dim frmType As New frmBasicTypeEdit With {.m_blnNewFlag = True, .m_strItemType = "付款方式", .m_strChainNo = main_ParamList.m_strCurrentChainNo,
                                                  .m_strItemName = "", .m_strItemText = "", .m_strListNo = "", .m_blnReadOnly = False}
        ShowDialogOf(frmType)
        frmType.TextBoxX3.Text = strWay
        frmType.Button1.PerformClick()
        ProgramSession.Pump()
        Dim strNo As String = NewOrder(100)
        ' The deposit pays the whole 100, so the checkout leaves no balance.
        PayDeposit(strNo, 100)
        Checkout(strNo).Button1.PerformClick()
        ProgramSession.Pump()
        ProgramSession.Messages.Clear()
        OnAccount(strNo, New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderConsume)(Sub(f) f.ButtonF2.PerformClick(), Function(f) f.LabelA2.Text.Trim() = "完成" AndAlso f.ButtonF2.Enabled),
            OnTop(Of frmConsumePayForSet)(Sub(f)
                                              f.ComboBox1.Text = "现金" : f.ComboBox2.Text = strWay
                                              f.TextBox2.Text = "付错方式"
                                              f.TextBox1.Text = "150"       ' more than the 100 paid in cash
                                              f.Button1.PerformClick()
                                              f.ComboBox1.Text = strWay : f.ComboBox2.Text = "现金"
                                              f.TextBox1.Text = "60"        ' from a way the account was never paid by
                                              f.Button1.PerformClick()
                                              ' The third try moves 60 of the cash to the new
                                              ' type.
                                              f.ComboBox1.Text = "现金" : f.ComboBox2.Text = strWay
                                              f.TextBox1.Text = "60"
                                              f.Button1.PerformClick()
                                          End Sub, Function(f) f.ListView1.Items.Count > 0)})
        Assert.Contains(ProgramSession.Messages, Function(x) x.Contains("不足"))
        Dim strSum As String = "SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "'"
        ' The total stays 100, 100 − 60 = 40 is left in cash, and 60 is on the new type.
        Assert.Equal({100.0, 40.0, 60.0}, {CDbl(Scalar(strSum)), CDbl(Scalar(strSum & " AND PayFor_Type='现金'")), CDbl(Scalar(strSum & " AND PayFor_Type='" & strWay & "'"))})
    End Sub

    <Fact>
    Public Sub Member_top_up_takes_the_amount_of_the_tier_picked_in_the_pay_type_dialog()
        ProgramSession.Start()
        Dim strVIP As String = NewNo("V")
        ' A new member type tied by name to its top-up case.
        Assert.True(RunCommSql("INSERT INTO VIP_Type(Type_Name,PayForCase) VALUES('类" & strVIP & "','案" & strVIP & "')", False))
        ' The case has CaseType '2'.
        Assert.True(RunCommSql("INSERT INTO VIP_PayForCase(CaseType,CaseName) VALUES('2','案" & strVIP & "')", False))
        Dim strCase As String = Scalar("SELECT ListNo FROM VIP_PayForCase WHERE CaseName='案" & strVIP & "'").ToString
        ' Two tiers on the case: 500 with 50 free, and 1000 with 150 free. The chain is left
        ' blank.
        Assert.True(RunCommSql("INSERT INTO VIP_PayForCaseItem(ItemPayVal,ItemFreeVal,Send_IntegVal,Chain_No,CListNo) VALUES(500,50,0,''," & strCase & ")", False))
        Assert.True(RunCommSql("INSERT INTO VIP_PayForCaseItem(ItemPayVal,ItemFreeVal,Send_IntegVal,Chain_No,CListNo) VALUES(1000,150,0,''," & strCase & ")", False))
        ' A member of that type with 0 on the card.
        Assert.True(RunCommSql("INSERT INTO VIP_Main(VIP_No,VIP_Name,VIP_Type,VIP_LiftSum,VIP_UsedSum,VIP_IntegVal,Chain_No) VALUES('" & strVIP & "','会员乙','类" & strVIP & "',0,0,0,'" & main_ParamList.m_strCurrentChainNo & "')", False))
        Assert.True(RunCommSql("INSERT INTO VIP_Item(VIP_No,Sub_No,Sub_Name,Sub_Pswd,Sub_State) VALUES('" & strVIP & "','S" & strVIP & "','会员乙','123','0')", False))
        ' Found through the sub-card number; VIP_No is left blank.
        Dim frm As New frmVIPInputCash With {.m_strVIPNo = "", .m_strVIPSubNo = "S" & strVIP, .m_strVIPName = "", .m_strVIPSubName = "会员乙", .m_strVIPChainNo = main_ParamList.m_strCurrentChainNo}
        Dim lstSeen As New List(Of String)
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmVIPInputCash)(Sub(f) f.ButtonX2.PerformClick(), Function(f) f.ButtonX2.Enabled),
            OnTop(Of frmSelectPayForCase)(Sub(f)
                                              ' Tiers listed by their first column: "500,1000".
                                              ' Picking 1000 and Button1 take it back.
                                              lstSeen.Add(String.Join(",", f.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.Text)))
                                              SelectRow(f.ListView1, Function(x) x.Text = "1000")
                                              f.Button1.PerformClick()
                                          End Sub, Function(f) f.ListView1.Items.Count > 0),
            OnTop(Of frmVIPInputCash)(Sub(f)
                                          ' TextBox1 then holds the picked tier's amount of 1000.
                                          lstSeen.Add(f.TextBox1.Text)
                                          f.Close()
                                      End Sub, Function(f) f.TextBox1.Text <> "")}, Sub() frm.ShowDialog(), 60)
        Assert.Equal({"500,1000", "1000"}, lstSeen.ToArray())
    End Sub

    <Fact>
    Public Sub Member_top_up_from_the_guest_account_shows_the_new_balance_on_its_receipt()
        Dim strNo As String = NewInHouseOrder(100)
        Dim strVIP As String = NewNo("W")
        ' The card has 80 on it.
        Assert.True(RunCommSql("INSERT INTO VIP_Main(VIP_No,VIP_Name,VIP_Type,VIP_LiftSum,VIP_UsedSum,VIP_IntegVal,Chain_No) VALUES('" & strVIP & "','会员丙','普通卡',80,0,0,'" & main_ParamList.m_strCurrentChainNo & "')", False))
        Assert.True(RunCommSql("INSERT INTO VIP_Item(VIP_No,Sub_No,Sub_Name,Sub_Pswd,Sub_State) VALUES('" & strVIP & "','S" & strVIP & "','会员丙','123','0')", False))
        ' The order gets the member's sub-card, and the step below waits for ButtonV1 to show.
        Assert.True(RunCommSql("UPDATE TR_Order_Inform SET Vip_SubNo='S" & strVIP & "' WHERE Order_No='" & strNo & "'", False))
        Dim strLeave As String = ""
        ProgramSession.Messages.Clear()
        ' 会员充值 in the account window: 500 in cash, then the receipt
        OnAccount(strNo, New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderConsume)(Sub(f) f.ButtonV1.PerformClick(), Function(f) f.ButtonV1.Visible),
            OnTop(Of frmVIPInputCash)(Sub(f)
                                          f.ComboBox1.Text = "现金"
                                          ' 500 in cash. The receipt's m_strVIPLeave then reads 80
                                          ' + 500 = 580.
                                          f.TextBox1.Text = "500"
                                          f.Button1.PerformClick()
                                      End Sub, Function(f) f.Button1.Enabled),
            OnTop(Of frmVIPPayForPrint)(Sub(f)
                                            strLeave = f.m_strVIPLeave
                                            f.Close()
                                        End Sub)})
        ' No network configuration message came up.
        Assert.DoesNotContain(ProgramSession.Messages, Function(x) x.Contains("网络配置错误"))
        Assert.Equal("580", strLeave)
    End Sub
End Class

' ---- reports
' The payment, checkout and receipt reports and the hand-in reports B and C, each opened as the
' program opens it and showing the figures of an account that the jobs above settled.
Partial Public Class BillingTests

    ''' <summary>
    ''' Takes the first row whose trimmed first column is strFirst and parses column intCol with
    ''' StringToDouble. First throws when the row is missing, so a caller that may lack the row
    ''' checks first, as objCash does.
    ''' </summary>
    Private Shared Function Cell(ByVal lv As ListView, ByVal strFirst As String, ByVal intCol As Integer) As Double
        Return main_ParamList.StringToDouble(lv.Items.Cast(Of ListViewItem).First(Function(x) x.Text.Trim() = strFirst).SubItems(intCol).Text)
    End Function

    Private Shared Function SettledOrder() As String
        Dim strNo As String = NewInHouseOrder(300)
        Dim strBList As String = Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strNo & "'").ToString
        ' The real room line number is used, not the "1" of PayDeposit.
        Dim frmPay As New frmConsumeEditB With {.m_strOrderNo = strNo, .m_strRoomNo = "8101", .m_strBListNo = strBList, .m_strListNo = "0", .m_strListNo2 = "0", .m_strItemName = "预付款"}
        ShowDialogOf(frmPay)
        frmPay.TextBox1.Text = "200"
        frmPay.ComboBox1.Text = "现金"
        frmPay.Button1.PerformClick()
        ProgramSession.Pump()
        Dim frmOut As frmOrderReckon = Checkout(strNo)
        ' Set after Checkout, because Checkout fills m_strBListNo with "1"; the click reads the
        ' value set here.
        frmOut.m_strBListNo = strBList
        frmOut.Button1.PerformClick()
        ProgramSession.Pump()
        ' Settled: 300 charged, a cash deposit of 200 and a cash balance of 100.
        Assert.Equal(3, CInt(Scalar("SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & strNo & "'")))
        Return strNo
    End Function

    <Fact>
    Public Sub Payments_report_takes_in_the_deposit_and_the_balance_of_a_checkout()
        ProgramSession.Start()
        Dim frm As frmReportPayMentList = CType(ProgramSession.OpenFromMenu(GetType(frmReportPayMentList)), frmReportPayMentList)
        ' From today to tomorrow.
        frm.DateTime3.Value = Today
        frm.DateTime1.Value = Today.AddDays(1)
        Handler(frm, "Button1_Click")
        ' The 1.收款合计 row's column 1, or 0 while that row is absent.
        Dim objCash As Func(Of Double) = Function() If(frm.ListView1.Items.Cast(Of ListViewItem).Any(Function(x) x.Text = "1.收款合计"), Cell(frm.ListView1, "1.收款合计", 1), 0)
        Dim fltBefore As Double = objCash()
        SettledOrder()
        Handler(frm, "Button1_Click")
        ' 200 deposit + 100 balance = 300 more.
        Assert.Equal(fltBefore + 300, objCash())
        frm.Close()
    End Sub

    <Fact>
    Public Sub Payments_report_shows_a_member_card_payment_at_checkout_in_its_card_line()
        Dim strNo As String = NewOrder(50)
        Dim strVIP As String = NewNo("V")
        ' The card has 200 on it.
        Assert.True(RunCommSql("INSERT INTO VIP_Main(VIP_No,VIP_Type,VIP_LiftSum,VIP_UsedSum,VIP_IntegVal,Chain_No) VALUES('" & strVIP & "','金卡',200,0,0,'" & main_ParamList.m_strCurrentChainNo & "')", False))
        Assert.True(RunCommSql("INSERT INTO VIP_Item(VIP_No,Sub_No,Sub_Name,Sub_Pswd,Sub_State) VALUES('" & strVIP & "','S" & strVIP & "','会员乙','123','0')", False))
        Dim frm As frmReportPayMentList = CType(ProgramSession.OpenFromMenu(GetType(frmReportPayMentList)), frmReportPayMentList)
        frm.DateTime3.Value = Today
        frm.DateTime1.Value = Today.AddDays(1)
        Handler(frm, "Button1_Click")
        ' Column 2 of the 4.会员卡 row before the checkout.
        Dim fltBefore As Double = Cell(frm.ListView1, "4.会员卡", 2)
        ' the checkout settles the balance of 50 with the guest's member card (frmVIPReadInform)
        Dim frmOut As New frmOrderReckon With {.m_strOrderNo = strNo, .m_strRoomNo = "8101", .m_strBListNo = "1", .m_strDefCustomNo = "", .m_strDefVipSubNo = "S" & strVIP}
        ShowDialogOf(frmOut)
        frmOut.ComboBox1.Text = "会员卡"
        ' Button1 opens frmVIPReadInform modally, so the click is the start; the password is typed
        ' there.
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmVIPReadInform)(Sub(f)
                                           f.TextBox2.Text = "123"
                                           f.Button1.PerformClick()
                                       End Sub)}, Sub() frmOut.Button1.PerformClick(), 30)
        ' 200 − 50 = 150 left on the card.
        Assert.Equal(150.0, CDbl(Scalar("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='" & strVIP & "'")))
        Handler(frm, "Button1_Click")
        ' The card line rises by 50.
        Assert.Equal(fltBefore + 50, Cell(frm.ListView1, "4.会员卡", 2))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Checkout_reports_list_the_settled_account_with_its_charges_and_payments()
        Dim strNo As String = SettledOrder()
        Dim datOut As Date = CDate(Scalar("SELECT ReckonTime FROM TR_Order_Inform WHERE Order_No='" & strNo & "'"))
        ' The three report types are opened in turn and checked each in its own way.
        For Each t As Type In {GetType(frmReportReckonList), GetType(frmReportReckonTJ), GetType(frmReportScoreTJList)}
            Dim frm As Form = ProgramSession.OpenFromMenu(t)
            ' The reports open on the business day that starts today at the night-audit time; a checkout before
            ' that time is on the day that started yesterday, which is asked for.
            Dim dtp1 As DateTimePicker = CType(frm.Controls.Find("DateTime1", True)(0), DateTimePicker), dtp2 As DateTimePicker = CType(frm.Controls.Find("DateTime2", True)(0), DateTimePicker)
            ' A checkout made before the first day's start moves both pickers back one day.
            If datOut < dtp1.Value Then dtp1.Value = dtp1.Value.AddDays(-1) : dtp2.Value = dtp2.Value.AddDays(-1)
            frm.Controls.Find("TextBox1", True)(0).Text = strNo
            Handler(frm, "Button1_Click")
            Dim lv As ListView = CType(frm.Controls.Find("ListView1", True)(0), ListView)
            ' Rows whose first column is the order.
            Dim rows As List(Of ListViewItem) = lv.Items.Cast(Of ListViewItem).Where(Function(x) x.Text = strNo).ToList()
            Select Case t.Name
                Case "frmReportReckonList"      ' item lines: the room charge, the deposit and the balance taken
                    ' Column 4 holds the item, 8 the charge and 9 the payment. Sorted by ordinal,
                    ' the rows are 总结账 0 100, 房费 300 0, 预付款 0 200.
                    Assert.Equal({"总结账 0 100", "房费 300 0", "预付款 0 200"}, rows.Select(Function(x) x.SubItems(4).Text & " " & main_ParamList.StringToDouble(x.SubItems(8).Text) & " " & main_ParamList.StringToDouble(x.SubItems(9).Text)).OrderBy(Function(x) x, StringComparer.Ordinal).ToArray())
                Case "frmReportReckonTJ"        ' one checkout: charged and paid
                    ' One row: 300 charged, 300 paid.
                    Assert.Equal({"300 300"}, rows.Select(Function(x) x.SubItems(5).Text & " " & x.SubItems(6).Text).ToArray())
                Case Else                       ' receipts: cash deposit, cash at checkout, the settled charges
                    ' Column 7 sums the deposit of 200, column 14 the checkout cash of 100, and
                    ' column 26 the 300 of settled charges.
                    Assert.Equal(200.0, rows.Sum(Function(x) main_ParamList.StringToDouble(x.SubItems(7).Text)))
                    Assert.Equal(100.0, rows.Sum(Function(x) main_ParamList.StringToDouble(x.SubItems(14).Text)))
                    Assert.Equal(300.0, rows.Sum(Function(x) main_ParamList.StringToDouble(x.SubItems(26).Text)))
            End Select
            frm.Close()
        Next
    End Sub

    <Fact>
    Public Sub Hand_in_reports_B_and_C_opened_from_the_list_show_the_takings_handed_in()
        Dim strNo As String = SettledOrder()
        MoveEarlierHandInsBack()
        Dim frmA As New frmReportPayUpA With {.m_blnIsNewFlag = True}
        ShowDialogOf(frmA)
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmReportPayUpEdit)(Sub(f) f.Button1.PerformClick())}, Sub() Handler(frmA, "Button0_Click"), 30)
        ' The hand-in number carried by the deposit; fltCash is the cash total of that hand-in.
        Dim strList As String = Scalar("SELECT PayUpListNo FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND PayFor_Value=200").ToString
        Dim fltCash As Double = CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE PayUpListNo=" & strList & " AND PayFor_Type='现金'"))
        Dim frm As frmReportPayUpList = CType(ProgramSession.OpenFromMenu(GetType(frmReportPayUpList)), frmReportPayUpList)
        frm.ComboBox1.Text = "<所有>"
        Handler(frm, "ButtonX1_Click")
        Dim lstSeen As New List(Of String)
        Try
            For Each intType As Integer In {1, 2}
                ' 1 makes the list's ButtonX5 open frmReportPayUpB, and 2 opens frmReportPayUpC.
                ' It goes back to 0 in Finally.
                main_ParamList.m_intReportPayUpTypeID = intType       ' the hand-in report kind set in frmConfig
                ' Reselected before each opening, so ButtonX5 works on this hand-in.
                SelectRow(frm.ListView1, Function(x) CStr(x.Tag) = strList)
                RunWhileModal(New List(Of Func(Of Boolean)) From {
                    Function()
                        Dim f As Form = TopForm()
                        If Not (TypeOf f Is frmReportPayUpB OrElse TypeOf f Is frmReportPayUpC) Then Return False
                        Dim lvPaid As ListView = CType(f.Controls.Find("ListView2", True)(0), ListView)
                        ' The order's rows in ListView2, with columns 4 and 5 joined and sorted:
                        ' 总结账100 and 预付款200.
                        lstSeen.Add(f.GetType().Name & " " & String.Join(",", lvPaid.Items.Cast(Of ListViewItem).Where(Function(x) x.SubItems(2).Text = strNo).Select(Function(x) x.SubItems(4).Text & x.SubItems(5).Text).OrderBy(Function(x) x, StringComparer.Ordinal)))
                        If TypeOf f Is frmReportPayUpB Then
                            ' B's 现金 row, column 2, equals the hand-in's cash.
                            lstSeen.Add("cash " & (Cell(CType(f, frmReportPayUpB).ListView1, "现金", 2) = fltCash))
                        Else
                            Dim lvOut As ListViewItem = CType(f, frmReportPayUpC).ListView4.Items.Cast(Of ListViewItem).First(Function(x) x.Text = strNo)
                            ' C's ListView4 shows the order's columns 4 and 5: 300/300.
                            lstSeen.Add("checkout " & lvOut.SubItems(4).Text & "/" & lvOut.SubItems(5).Text)
                        End If
                        ' The close is posted so the step returns True first.
                        f.BeginInvoke(Sub() f.Close())
                        Return True
                    End Function}, Sub() Handler(frm, "ButtonX5_Click"), 30)
            Next
        Finally
            main_ParamList.m_intReportPayUpTypeID = 0
        End Try
        frm.Close()
        Assert.Equal({"frmReportPayUpB 总结账100,预付款200", "cash True", "frmReportPayUpC 总结账100,预付款200", "checkout 300/300"}, lstSeen.ToArray())
    End Sub

    ' Hand-in C (settled orders only), opened new from 收银账务 › 总台交款: saving it tags the
    ' settled order's takings and leaves the deposit of a stay still in house to a later hand-in.
    <Fact>
    Public Sub Hand_in_C_leaves_an_unsettled_stays_deposit_to_a_later_hand_in()
        Dim strOpen As String = NewOrder(60)
        ' The deposit of 66 on an order still in house.
        PayDeposit(strOpen, 66)
        Dim strDone As String = SettledOrder()
        MoveEarlierHandInsBack()
        main_ParamList.m_intReportPayUpTypeID = 2
        Try
            RunWhileModal(New List(Of Func(Of Boolean)) From {
                OnTop(Of frmReportPayUpC)(Sub(f)
                                              ' CheckBox2 is unticked and the end is set a minute
                                              ' from now; Button1 reloads, then Button0 starts the
                                              ' new hand-in.
                                              f.CheckBox2.Checked = False
                                              f.DateTime1.Value = Now.AddMinutes(1)
                                              f.Button1.PerformClick()
                                              f.Button0.PerformClick()
                                          End Sub),
                OnTop(Of frmReportPayUpEdit)(Sub(f) f.Button1.PerformClick()),
                OnTop(Of frmListViewPrintSet)(Sub(f) f.Close())}, Sub() ClickMenu("收银账务", "总台交款"), 30)
        Finally
            main_ParamList.m_intReportPayUpTypeID = 0
        End Try
        ' The settled order's deposit is tagged by this hand-in.
        Assert.True(CLng(Scalar("SELECT PayUpListNo FROM TR_Consume_List WHERE Order_No='" & strDone & "' AND PayFor_Value=200")) > 0, String.Join(" | ", ProgramSession.Messages))
        ' the settled order is counted in this hand-in, not again in the next (its bill count)
        Assert.Equal(Scalar("SELECT PayUpListNo FROM TR_Consume_List WHERE Order_No='" & strDone & "' AND PayFor_Value=200").ToString, Scalar("SELECT PayUpListNo FROM TR_Order_Inform WHERE Order_No='" & strDone & "'").ToString)
        Dim frmA As New frmReportPayUpA With {.m_blnIsNewFlag = True}
        ShowDialogOf(frmA)
        Try
            ' A new hand-in A still lists the open order's deposit in ListView2.
            Assert.True(Listed(frmA.ListView2, strOpen), "the deposit is not in the next hand-in")
        Finally
            frmA.Close()
        End Try
    End Sub
End Class

' ---- the account's further windows
' The account's further windows: moving charges to another account and the list of what was moved,
' settling or splitting off single items, the temporary account, the room charge asked at a room's
' checkout, the charge flags, the invoice display, the receipt and slip prints and the receipt printers.
Partial Public Class BillingTests

    ''' <summary>A charge (or, with fltPaid, a payment) on the order's room line; returns its ListNo.</summary>
    Private Shared Function AddCharge(ByVal strNo As String, ByVal strItem As String, ByVal fltValue As Double, Optional ByVal fltPaid As Double = 0) As String
        ' The order's room line, found as its only one.
        Dim strBList As String = Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strNo & "'").ToString
        Assert.True(RunCommSql("INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Price,Item_Count,Item_Value,PayFor_Type,PayFor_Value," &
            "Remarks,Credit_Flag,CheckOk,StrikeListNo,PayOtherListNo,PayUpListNo,RoomBar,Stock_Flag,HavePrintTimes) VALUES('" & strNo & "'," & strBList & "," & strBList & ",'8101','" & Now.ToString("yyyy-MM-dd HH:mm:ss") &
            "','admin','SP','" & strItem & "','商品'," & fltValue & ",1," & fltValue & ",'" & If(fltPaid = 0, "", "现金") & "'," & fltPaid & ",'',0,0,0,0,0,0,0,0)", False))
        ' The highest ListNo under this name is the line just written.
        Return Scalar("SELECT MAX(ListNo) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND Item_Name='" & strItem & "'").ToString
    End Function

    <Fact>
    Public Sub Transfer_moves_the_checked_charge_to_the_picked_account_and_lists_it_as_moved()
        Dim strFrom As String = NewInHouseOrder(100)
        Dim strTo As String = NewInHouseOrder(80)
        Dim strList As String = AddCharge(strFrom, "洗衣", 30)
        Dim lstSeen As New List(Of String)
        OnAccount(strFrom, New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderConsume)(Sub(f)
                                          SelectRow(f.ListView1, Function(x) x.Text = "8101")
                                          ' CheckBox1 is ticked in its own step; the row is
                                          ' checked in the next, once the list has answered.
                                          f.CheckBox1.Checked = True
                                      End Sub, Function(f) f.ListView1.Items.Count > 0 AndAlso Rows(f.ListViewT1, "洗衣").Count = 1),
            OnTop(Of frmOrderConsume)(Sub(f)
                                          Rows(f.ListViewT1, "洗衣")(0).Checked = True
                                          ' ButtonB7 moves the checked charge and opens
                                          ' frmOrderRoomSelList.
                                          f.ButtonB7.PerformClick()
                                      End Sub, Function(f) Rows(f.ListViewT1, "洗衣").Count = 1),
            OnTop(Of frmOrderRoomSelList)(Sub(f)
                                              f.TextBox1.Text = strTo
                                              ' Button3's handler runs the search for the target
                                              ' order, which is then picked and taken with
                                              ' Button2.
                                              Handler(f, "Button3_Click")
                                              SelectRow(f.ListView1, Function(x) x.Text = strTo)
                                              f.Button2.PerformClick()
                                          End Sub),
            OnTop(Of frmConsumeSend)(Sub(f)
                                         ' frmConsumeSend shows the target order and room, then
                                         ' Button2.
                                         lstSeen.Add(f.LabelT4.Text & " " & f.LabelT5.Text)
                                         f.Button2.PerformClick()
                                     End Sub, Function(f) f.LabelT4.Text <> ""),
            OnTop(Of frmOrderConsume)(Sub(f) Handler(f, "ButtonItemZZ_Click")),
            OnTop(Of frmConsumeBillItemList)(Sub(f)
                                                 lstSeen.Add(f.Label2.Text)
                                                 ' Column 1 of the 洗衣 row: the target order.
                                                 lstSeen.Add(String.Join(",", f.ListViewT1.Items.Cast(Of ListViewItem).Where(Function(x) x.SubItems(3).Text = "洗衣").Select(Function(x) x.SubItems(1).Text)))
                                                 f.Close()
                                             End Sub)})
        Assert.Equal({strTo & " 8101", "说明:转账明细,目标单号:" & strTo, strTo}, lstSeen.ToArray())
        ' The charge now belongs to the target order.
        Assert.Equal(strTo, Scalar("SELECT Order_No FROM TR_Consume_List WHERE ListNo=" & strList).ToString)
        ' Its remarks begin with ★.
        Assert.StartsWith("★", Scalar("SELECT Remarks FROM TR_Consume_List WHERE ListNo=" & strList).ToString)
    End Sub

    Private Shared Function ItemReckon(ByVal strNo As String, ByVal strList As String, ByVal lstSteps As List(Of Func(Of Boolean))) As frmOrderItemReckon
        Dim frm As New frmOrderItemReckon With {.m_strCBListNos = strList, .m_strOrderNo = strNo, .m_strVIPSubNo = "", .m_strVIPSubName = "", .m_strCustomNo = "", .m_strCustomName = ""}
        ' Closes each bill print that comes up after a settlement, 200 ms apart.
        Dim tmr As New Timer With {.Interval = 200}      ' the bill print that follows a settlement
        AddHandler tmr.Tick, Sub()
                                 Dim frmPrint As frmConsumePrint = Application.OpenForms.OfType(Of frmConsumePrint)().FirstOrDefault(Function(f) f.Visible)
                                 If frmPrint IsNot Nothing Then frmPrint.BeginInvoke(Sub() frmPrint.Close())
                             End Sub
        tmr.Start()
        ' Yes for the run, put back to OK in Finally.
        ProgramSession.MessageAnswer = DialogResult.Yes
        Try
            RunWhileModal(lstSteps, Sub() frm.ShowDialog(), 60)
        Finally
            tmr.Dispose()
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        Return frm
    End Function

    <Fact>
    Public Sub Settling_a_checked_item_takes_its_amount_in_cash_and_marks_it_settled()
        Dim strNo As String = NewInHouseOrder(100)
        Dim strList As String = AddCharge(strNo, "早餐", 25)
        ' The new type is used in place of the default 现金.
        Dim strWay As String = NewNo("转账")       ' a pay type (sorting after 现金, the checkout default)
        Dim frmType As New frmBasicTypeEdit With {.m_blnNewFlag = True, .m_strItemType = "付款方式", .m_strChainNo = main_ParamList.m_strCurrentChainNo,
                                                  .m_strItemName = "", .m_strItemText = "", .m_strListNo = "", .m_blnReadOnly = False}
        ShowDialogOf(frmType)
        frmType.TextBoxX3.Text = strWay
        frmType.Button1.PerformClick()
        ProgramSession.Pump()
        Dim strDue As String = ""
        Dim frm As frmOrderItemReckon = ItemReckon(strNo, strList, New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderItemReckon)(Sub(f)
                                             ' LabelT5 shows the amount due, 25; then the pay type
                                             ' is set and Button4 settles.
                                             strDue = f.LabelT5.Text
                                             f.ComboBox1.Text = strWay
                                             f.Button4.PerformClick()
                                         End Sub, Function(f) f.ListView1.Items.Count > 0)})
        ' m_blnOnlyReckon is set along with the update flag.
        Assert.True(frm.m_blnUpdateFlag AndAlso frm.m_blnOnlyReckon)
        Assert.Equal("25", strDue)
        ' The charge is settled: CheckOk 1.
        Assert.Equal(1, CInt(Scalar("SELECT CheckOk FROM TR_Consume_List WHERE ListNo=" & strList)))
        ' 25 paid by the new type, settled.
        Assert.Equal(25.0, CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND PayFor_Type='" & strWay & "' AND CheckOk=1")))
    End Sub

    <Fact>
    Public Sub Items_split_to_a_temporary_account_stay_there_and_the_account_is_renamed_but_not_cancelled()
        Dim strNo As String = NewInHouseOrder(100)
        Dim strList As String = AddCharge(strNo, "午餐", 40)
        Dim frm As frmOrderItemReckon = ItemReckon(strNo, strList, New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderItemReckon)(Sub(f) f.Button2.PerformClick(), Function(f) f.ListView1.Items.Count > 0)})
        ' The temporary account's number, set by the form.
        Dim strTemp As String = frm.m_strNewOrderNo
        Assert.True(frm.m_blnUpdateFlag)
        ' TempFlag 1 marks it temporary.
        Assert.Equal(1, CInt(Scalar("SELECT TempFlag FROM TR_Order_Inform WHERE Order_No='" & strTemp & "'")))
        ' The charge now belongs to the temporary account.
        Assert.Equal(strTemp, Scalar("SELECT Order_No FROM TR_Consume_List WHERE ListNo=" & strList).ToString)
        ' The temporary account as the open-documents list opens it: cancelling is refused (it has
        ' charges); saving a new name goes on into its account window.
        Dim frmTemp As New frmOrderTemp With {.m_blnNewFlag = False, .m_strOrderNo = strTemp}
        ProgramSession.Messages.Clear()
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderTemp)(Sub(f)
                                       ' Button3 asks to cancel, refused with 已有账目产生. Then the new
                                       ' name is saved with Button1, which opens the account
                                       ' window.
                                       f.Button3.PerformClick()
                                       f.TextBoxMB1.Text = "团队午餐"
                                       f.Button1.PerformClick()
                                   End Sub),
            OnTop(Of frmOrderConsume)(Sub(f) f.Close())}, Sub() frmTemp.ShowDialog(), 60)
        Assert.Contains(ProgramSession.Messages, Function(x) x.Contains("已有账目产生"))
        ' Renamed, and still at state 1.
        Assert.Equal({"团队午餐", "1"}, {Scalar("SELECT Custom_Name FROM TR_Order_Inform WHERE Order_No='" & strTemp & "'").ToString, Scalar("SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & strTemp & "'").ToString})
    End Sub

    <Fact>
    Public Sub New_temporary_account_from_the_cashier_menu_is_saved_and_opens_its_account()
        Dim strName As String = NewNo("会议临时账")
        Dim strShown As String = ""
        ' 收银账务 → 临时账户: a new account saved under a name goes on into its account window
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmOrderTemp)(Sub(f)
                                       ' Saved under the name, which opens its account; the state
                                       ' label is read and Button1 closes the account.
                                       f.TextBoxMB1.Text = strName
                                       f.Button1.PerformClick()
                                   End Sub),
            OnTop(Of frmOrderConsume)(Sub(f)
                                          strShown = f.LabelA2.Text.Trim()
                                          f.Button1.PerformClick()
                                      End Sub, Function(f) f.LabelA2.Text.Trim().Length > 0)}, Sub() ClickMenu("收银账务", "临时账户"), 40)
        Assert.Equal("入住", strShown)
        ' TempFlag 1 and state 1 for the new account.
        Assert.Equal({"1", "1"}, {Scalar("SELECT TempFlag FROM TR_Order_Inform WHERE Custom_Name='" & strName & "'").ToString, Scalar("SELECT Order_State FROM TR_Order_Inform WHERE Custom_Name='" & strName & "'").ToString})
    End Sub

    <Fact>
    Public Sub Checking_out_a_room_without_room_charge_posts_the_amount_given_in_the_room_charge_dialog()
        Dim strNo As String = NewInHouseOrder(100)
        ' Every line of the order is removed, room charge included.
        Assert.True(RunCommSql("DELETE FROM TR_Consume_List WHERE Order_No='" & strNo & "'", False))
        ' The four settings are kept here and restored in Finally.
        Dim blnOld() As Boolean = {main_ParamList.m_blnCheckOutNoScoreAutoAdd, main_ParamList.m_blnCheckOutNoScoreShowMsg, main_ParamList.m_blnCheckOutNoScoreCanInput, main_ParamList.m_blnHalfDayAutoFlag}
        Dim strShown As String = ""
        main_ParamList.m_blnCheckOutNoScoreAutoAdd = True : main_ParamList.m_blnCheckOutNoScoreShowMsg = True
        main_ParamList.m_blnCheckOutNoScoreCanInput = True : main_ParamList.m_blnHalfDayAutoFlag = False
        Try
            OnAccount(strNo, New List(Of Func(Of Boolean)) From {
                OnTop(Of frmOrderConsume)(Sub(f)
                                              SelectRow(f.ListView1, Function(x) x.Text = "8101")
                                              ' ButtonR1 checks out room 8101, with no room charge
                                              ' on the account.
                                              f.ButtonR1.PerformClick()
                                          End Sub, Function(f) f.ListView1.Items.Count > 0),
                OnTop(Of frmConsumeAddRoomScore)(Sub(f)
                                                     ' The dialog offers the room price, 100; 66 is typed
                                                     ' in its place.
                                                     strShown = f.TextBox1.Text
                                                     f.TextBox1.Text = "66"
                                                     f.Button1.PerformClick()
                                                 End Sub),
                OnTop(Of frmOrderReckon)(Sub(f) f.Close())})
        Finally
            main_ParamList.m_blnCheckOutNoScoreAutoAdd = blnOld(0) : main_ParamList.m_blnCheckOutNoScoreShowMsg = blnOld(1)
            main_ParamList.m_blnCheckOutNoScoreCanInput = blnOld(2) : main_ParamList.m_blnHalfDayAutoFlag = blnOld(3)
        End Try
        Assert.Equal("100", strShown)
        ' 66 is posted as 房费.
        Assert.Equal(66.0, CDbl(Scalar("SELECT SUM(Item_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND Item_Name='房费'")))
    End Sub

    <Fact>
    Public Sub Marking_a_charge_as_room_bar_stores_the_flag_and_a_second_same_mark_is_refused()
        Dim strNo As String = NewInHouseOrder(100)
        Dim strList As String = AddCharge(strNo, "可乐", 8)
        Dim frm As New frmConsumeEdit With {.m_blnIsNewFlag = False, .m_blnShowPayFor = False, .m_blnShowSocre = False, .m_strBListNo = "0",
                                            .m_strItemName = "可乐", .m_strListNo = strList, .m_strOrderNo = strNo, .m_strRoomNo = "8101"}
        ' The same marking is run twice: 房吧标识 and 参与 in frmConsumeEditSub.
        Dim objMark As Action(Of frmConsumeEditSub) = Sub(f)
                                                          f.ComboBox1.Text = "房吧标识" : f.ComboBox2.Text = "参与"
                                                          f.Button1.PerformClick()
                                                      End Sub
        ProgramSession.Messages.Clear()
        ProgramSession.MessageAnswer = DialogResult.Yes
        Try
            RunWhileModal(New List(Of Func(Of Boolean)) From {
                OnTop(Of frmConsumeEdit)(Sub(f) Handler(f, "ButtonC_Click")),
                OnTop(objMark),
                OnTop(Of frmConsumeEdit)(Sub(f) Handler(f, "ButtonC_Click"), Function(f) f.CheckBox0.Checked),
                OnTop(Of frmConsumeEditSub)(Sub(f)
                                                ' The second, same marking is refused with 无需更改, and
                                                ' the dialog is closed.
                                                objMark(f)
                                                f.Close()
                                            End Sub),
                OnTop(Of frmConsumeEdit)(Sub(f) f.Close())}, Sub() frm.ShowDialog(), 60)
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        ' RoomBar is 1.
        Assert.Equal(1, CInt(Scalar("SELECT RoomBar FROM TR_Consume_List WHERE ListNo=" & strList)))
        Assert.Contains(ProgramSession.Messages, Function(x) x.Contains("无需更改"))
    End Sub

    <Fact>
    Public Sub Invoice_display_totals_the_accounts_invoices_and_deletes_the_one_picked()
        Dim strNo As String = NewInHouseOrder(300)
        ' Two invoices, 120 and 80.
        For Each fltVal As Double In {120, 80}
            Dim frmEdit As New frmInvoiceEdit With {.m_blnCanShowOrder = False, .m_blnIsNewFlag = True, .m_strListNo = "0", .m_strOrderNo = strNo,
                                                    .m_strBListNo = Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strNo & "'").ToString}
            ShowDialogOf(frmEdit)
            frmEdit.TextBoxX1.Text = "某某公司" : frmEdit.TextBoxX2.Text = NewNo("FP")
            frmEdit.TextBoxX3.Text = fltVal.ToString : frmEdit.TextBoxX4.Text = fltVal.ToString
            frmEdit.Button1.PerformClick()
            ProgramSession.Pump()
        Next
        Dim frm As frmInvoiceDisplay = ShowDialogOf(New frmInvoiceDisplay With {.m_strOrderNo = strNo})
        ' Column 9 holds 120, 80 and the total row's 200.
        Assert.Equal({"120", "80", "200"}, frm.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) x.SubItems(9).Text).ToArray())
        SelectRow(frm.ListView1, Function(x) x.SubItems(9).Text = "80")
        ProgramSession.MessageAnswer = DialogResult.Yes
        Try
            ' Yes confirms the delete of the 80 row.
            Handler(frm, "Button5_Click")
        Finally
            ProgramSession.MessageAnswer = DialogResult.OK
        End Try
        Assert.True(frm.m_blnUpdateFlag)
        ' m_fltNewSumVal is 200 − 80 = 120.
        Assert.Equal(120.0, frm.m_fltNewSumVal)
        ' One invoice left on the order.
        Assert.Equal(1L, CLng(Scalar("SELECT COUNT(*) FROM TR_RoomInvoice_List WHERE OrderNo='" & strNo & "'")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Invoice_display_query_lists_an_invoice_written_while_it_is_open()
        Dim strNo As String = NewInHouseOrder(300)
        ' Opened before the invoice is written.
        Dim frm As frmInvoiceDisplay = ShowDialogOf(New frmInvoiceDisplay With {.m_strOrderNo = strNo})
        Dim strInv As String = NewNo("FP")
        Dim frmEdit As New frmInvoiceEdit With {.m_blnCanShowOrder = False, .m_blnIsNewFlag = True, .m_strListNo = "0", .m_strOrderNo = strNo,
                                                .m_strBListNo = Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strNo & "'").ToString}
        ShowDialogOf(frmEdit)
        frmEdit.TextBoxX1.Text = "某某公司" : frmEdit.TextBoxX2.Text = strInv
        frmEdit.TextBoxX3.Text = "150" : frmEdit.TextBoxX4.Text = "150"
        frmEdit.Button1.PerformClick()
        ProgramSession.Pump()
        ' A fresh query lists the new invoice.
        frm.Button1.PerformClick()          ' 查 询
        ' The row's number and 150, then the total row 合计: with 150.
        Assert.Equal({strInv & " 150", "合计: 150"}, frm.ListView1.Items.Cast(Of ListViewItem).Select(Function(x) If(x.Text = "合计:", x.Text, x.SubItems(7).Text) & " " & x.SubItems(9).Text).ToArray())
        frm.Close()
    End Sub

    <Fact>
    Public Sub Prepayment_receipt_and_charge_slip_show_the_posted_line_with_its_figures()
        Dim strNo As String = NewInHouseOrder(100)
        Dim strBList As String = Scalar("SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & strNo & "'").ToString
        ' The payment line: value 0, paid 200 in cash.
        Dim strPay As String = AddCharge(strNo, "预付款", 0, 200)
        Dim strItem As String = AddCharge(strNo, "水果", 18)
        Dim lstSeen As New List(Of String)
        ' The two prints are built with their fields and checked in turn.
        For Each frm As Form In New Form() {New frmPrepayPrint With {.m_strOrderNo = strNo, .m_fltPayForValue = 200, .m_strItemListNo = strPay, .m_strBListNo = strBList},
                                            New frmRPTConsumePrint With {.m_strBillNo = "NO1", .m_strItemListNo = strItem, .m_strOrderNo = strNo, .m_strRoomNo = "8101"}}
            ShowDialogOf(frm)
            ' Found by name, since the forms are of different types.
            Dim viewer As Control = frm.Controls.Find("CrystalReportViewer1", True)(0)
            Dim grids As List(Of DataGridView) = viewer.Controls.OfType(Of DataGridView)().ToList()
            ' Parameters in the grid without headers, rows in the one with headers.
            Dim grdParams As DataGridView = grids.First(Function(g) Not g.ColumnHeadersVisible)
            Dim grdRows As DataGridView = grids.First(Function(g) g.ColumnHeadersVisible)
            Dim objParam As Func(Of String, String) = Function(n) grdParams.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = n).Cells(1).Value.ToString
            ' Single over the rows, leaving out the grid's new row.
            Dim objRow As DataGridViewRow = grdRows.Rows.Cast(Of DataGridViewRow).Single(Function(r) Not r.IsNewRow)
            If TypeOf frm Is frmPrepayPrint Then
                ' Rooms, the amount as NumToDaXie gives it, paid 200, and the room.
                lstSeen.Add(objParam("mpRoomNos") & " " & objParam("mpPayValDX") & " " & CDbl(objRow.Cells("PayFor_Value").Value) & " " & CStr(objRow.Cells("Room_No").Value).Trim())
            Else
                ' The order, bill number, item and value 18.
                lstSeen.Add(objParam("strOrderNo") & " " & objParam("strBillNo") & " " & CStr(objRow.Cells("Item_Name").Value).Trim() & " " & CDbl(objRow.Cells("Item_Value").Value))
            End If
            frm.Close()
        Next
        Assert.Equal({"8101 " & NumToDaXie(200) & " 200 8101", strNo & " NO1 水果 18"}, lstSeen.ToArray())
    End Sub

    <Fact>
    Public Sub Receipt_printers_lay_out_the_report_lines_on_one_page_under_its_title()
        ProgramSession.Start()
        Dim lstSeen As New List(Of String)
        Dim objCheck As Action(Of Form) = Sub(f)
                                              ' The page as PrintPage draws it (no printer here): the title, then a line for each row.
                                              Dim bmp As New Drawing.Bitmap(320, 2000)
                                              Dim g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
                                              g.Clear(Drawing.Color.White)
                                              Dim e As New Drawing.Printing.PrintPageEventArgs(g, New Drawing.Rectangle(0, 0, 320, 2000), New Drawing.Rectangle(0, 0, 320, 2000), Nothing)
                                              ' Set True so the check sees PrintPage set it to
                                              ' False.
                                              e.HasMorePages = True
                                              ' PrintPage is run by reflection with these
                                              ' arguments.
                                              f.GetType().GetMethod("PrintDocument1_PrintPage", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f, {Nothing, e})
                                              ' The lowest row with a dark pixel (red below 128),
                                              ' or −1 when nothing is drawn.
                                              Dim intLast As Integer = Enumerable.Range(0, 2000).Where(Function(y) Enumerable.Range(0, 320).Any(Function(x) bmp.GetPixel(x, y).R < 128)).DefaultIfEmpty(-1).Max()
                                              Dim lv As ListView = CType(f.GetType().GetField("m_objListView").GetValue(f), ListView)
                                              ' Ink must reach below 40 + 10 per row; with 5 rows,
                                              ' past row 90.
                                              lstSeen.Add(f.GetType().Name & " " & f.Controls.Find("LabelReport1", True)(0).Text & " " & e.HasMorePages & " " & (intLast > 40 + 10 * lv.Items.Count))
                                              g.Dispose() : bmp.Dispose()
                                              f.Close()
                                          End Sub
        Dim frmA As New frmReportPayUpA With {.m_blnIsNewFlag = True}
        ShowDialogOf(frmA)
        ' CheckBox2 makes Button2 open frmPOSPrinter.
        frmA.CheckBox2.Checked = True
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmPOSPrinter)(objCheck, Function(f) f.LabelReport1.Text.StartsWith("["))}, Sub() Handler(frmA, "Button2_Click"), 30)
        Assert.True(frmA.ListViewP.Items.Count > 0)
        ' the window keeps the receipt choice for the next hand-in when it closes: put it back
        frmA.CheckBox2.Checked = False
        frmA.Close()
        Dim frmV As frmReportVIPPayForList = CType(ProgramSession.OpenFromMenu(GetType(frmReportVIPPayForList)), frmReportVIPPayForList)
        ' frmPOSPrinter2 is given the report's list and title.
        Dim frmP As New frmPOSPrinter2 With {.m_objListView = frmV.ListViewT, .m_strReportTitle = frmV.Text}
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmPOSPrinter2)(objCheck, Function(f) f.LabelReport1.Text.StartsWith("["))}, Sub() frmP.ShowDialog(), 30)
        frmV.Close()
        ' Each title is in brackets, one page, and ink past the bound.
        Assert.Equal({"frmPOSPrinter [总台交款报表]打印选项... False True", "frmPOSPrinter2 [" & frmV.Text & "]打印选项... False True"}, lstSeen.ToArray())
    End Sub
    ''' <summary>支付退款 of a 微信支付 line from the account: an amount above the payment is refused by the
    ''' dialog; the WeChat pay stand-in as it starts refuses (nothing posted); started approving, the
    ''' refund is posted as a negative line with its new number, and logged.</summary>
    <Fact>
    Public Sub WeChat_payment_refund_goes_to_the_WeChat_pay_service_and_posts_its_new_number_once_approved()
        Dim strNo As String = NewInHouseOrder(100)
        ' 4200, the current time stamp and 01.
        Dim strBill As String = "4200" & Now.ToString("yyyyMMddHHmmss") & "01"
        ' the WeChat booking service's payment line
        Dim strList As String = AddCharge(strNo, "预付款", 0, 88)
        Assert.True(RunCommSql("UPDATE TR_Consume_List SET PayFor_Type='微信支付',Remarks='微信订房,单号:[/*" & strBill & "*/]' WHERE ListNo=" & strList, False))
        ' Kept to restore after the second run.
        Dim strOld As String = main_ParamList.m_strWeiXinPayUrl
        RunWhileModal(New List(Of Func(Of Boolean)) From {
            OnTop(Of frmConfig)(Sub(f)
                                    f.TextBoxD1.Text = "http://127.0.0.1:8755/"     ' 系统参数配置's WeChat address: the stand-in
                                    f.ButtonX1.PerformClick()
                                End Sub)}, Sub() ProgramSession.OpenFromMenu(GetType(frmConfig), True), 60)
        Dim lstSeen As New List(Of String)
        ' the stand-in as it starts (refuses), then started approving
        For Each strSwitch As String In {"", " approve"}
            ' WXPayServer.exe on port 8755, started from the test assembly's folder, with its
            ' output read here.
            Dim prc As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("mono", "WXPayServer.exe 8755" & strSwitch) With {
                .WorkingDirectory = IO.Path.GetDirectoryName(GetType(BillingTests).Assembly.Location), .UseShellExecute = False, .RedirectStandardOutput = True})
            ' Waits for the process's first output line before starting.
            prc.StandardOutput.ReadLine()
            ProgramSession.Messages.Clear()
            Dim lstSteps As New List(Of Func(Of Boolean)) From {
                OnTop(Of frmOrderConsume)(Sub(f)
                                              SelectRow(f.ListViewT1, Function(x) Trim(CStr(x.Tag)) = strList)
                                              f.ButtonB8.PerformClick()
                                          End Sub, Function(f) f.ListViewT1.Items.Cast(Of ListViewItem).Any(Function(x) Trim(CStr(x.Tag)) = strList)),
                OnTop(Of frmConsumeEdit)(Sub(f) f.Button9.PerformClick(), Function(f) f.Button9.Visible),
                OnTop(Of frmPayForIFRetrun)(Sub(f)
                                                f.TextBox1.Text = "100"       ' more than the 88 paid
                                                f.Button1.PerformClick()
                                                ' LabelT1 and the refusal of 100.
                                                lstSeen.Add(f.LabelT1.Text & " " & f.Controls.OfType(Of Label).Any(Function(l) l.Text.Contains("不能超过支付金额")))
                                                f.TextBox1.Text = "30"
                                                ' A refund of 30 is asked.
                                                f.Button1.PerformClick()
                                            End Sub)}
            ' When refused, Button2 closes the dialog and the edit form is closed.
            If strSwitch = "" Then lstSteps.AddRange({OnTop(Of frmPayForIFRetrun)(Sub(f) f.Button2.PerformClick(), Function(f) f.Button1.Enabled AndAlso ProgramSession.Messages.Count > 1),
                                                      OnTop(Of frmConsumeEdit)(Sub(f) f.Close())})
            Try
                OnAccount(strNo, lstSteps)
            Finally
                ' Killed and awaited in Finally.
                prc.Kill()
                prc.WaitForExit()
                ' The address is restored only after the approving run, so both runs use the same
                ' address.
                If strSwitch <> "" Then main_ParamList.m_strWeiXinPayUrl = strOld : main_ParamList.SaveOneConfigItemToFile("strWeiXinPayUrl", strOld)
            End Try
            ' The request and answer printed by the process, the order's sum, and the 微信支付
            ' messages.
            lstSeen.Add(prc.StandardOutput.ReadToEnd().Trim() & "|" & CDbl(Scalar("SELECT SUM(PayFor_Value) FROM TR_Consume_List WHERE Order_No='" & strNo & "'")) & "|" & String.Join(",", ProgramSession.Messages.Where(Function(x) x.Contains("微信支付"))))
        Next
        Dim r As DataRow = GetDateSet("SELECT PayFor_Type,PayFor_Value,Remarks FROM TR_Consume_List WHERE Order_No='" & strNo & "' AND PayFor_Value<0", False, False).Tables(0).Rows(0)
        ' WXR followed by digits, from the remarks.
        Dim strNew As String = Text.RegularExpressions.Regex.Match(CStr(r("Remarks")), "WXR\d+").Value
        ' freeT=8800 is 88 × 100 and freeR=3000 is 30 × 100.
        Dim strAsked As String = "POST /wxbooksk/refund.php?mchid=" & strBill & "&freeT=8800&freeR=3000 HTTP/1.1 -> "
        ' The first run is refused (answer 2) and the sum stays 88; the second approves (1 and the
        ' new number), leaving 88 − 30 = 58.
        Assert.Equal({"*" & strBill & " True", strAsked & "2|88|提示: 微信支付退款失败！退款失败！", "*" & strBill & " True", strAsked & "1" & strNew & "|58|"}, lstSeen)
        ' The −30 line and its Used_Record entry carry the new number.
        Assert.Equal("微信支付 -30 微信退款,商户单号:[/*" & strNew & "*/] 微信退款," & strNo & ",金额:30,商户号:*" & strNew & "*",
                     r("PayFor_Type") & " " & CDbl(r("PayFor_Value")) & " " & r("Remarks") & " " & Scalar("SELECT Remarks FROM Used_Record WHERE Remarks LIKE '微信退款," & strNo & ",%'"))
    End Sub
End Class
