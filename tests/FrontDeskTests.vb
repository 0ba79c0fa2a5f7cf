' Front desk: room-status board, walk-in check-in, bookings, in-house orders, guest search.
' Each test starts behind the licence check (ProgramSession) and opens the job's form as the program
' does: root forms from frmMain's menu, the check-in through mdlPublic.ShowCheckInEdit.
Imports System.Reflection

''' <summary>
''' Drives the hotel program's front-desk forms end to end against its database: each xUnit fact
''' fills and clicks the real dialogs, then reads the tables back with SQL. Modal dialogs are
''' answered by WhenShown, which must be registered before the call that opens them, because that
''' call blocks until the dialog closes; nested dialogs are registered inside the outer handler the
''' same way. Private handlers are invoked by name through CallMember, and MessageAnswer is set to
''' Yes around handlers that ask for confirmation and put back to OK after. The Ensure helpers
''' create rooms once per database, and facts take rooms from separate sets, since a room left
''' occupied, booked or locked stays so in the database. Room_State values are read back together
''' with the board's labels: 0 with 空房, 2 with 在住房, 5 after 设置为脏房 (shown as 退客房), 7 after 临时锁房
''' (shown as 锁房).
''' </summary>
Public Class FrontDeskTests

    ''' <summary>Each test begins behind the program's start and login, whichever test ran first.</summary>
    Public Sub New()
        ' xUnit runs the constructor for every fact, and the Ensure helpers call
        ' ProgramSession.Start again, so it is called many times in one process and has to cope
        ' with that.
        ProgramSession.Start()
    End Sub

    ''' <summary>Runs p_act on the first shown form of type T (a dialog the program opens modally).</summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal p_act As Action(Of T), Optional ByVal p_except As Form = Nothing)
        ' A Windows Forms timer ticks on the UI thread, and it keeps ticking inside the modal
        ' message loop of a dialog opened afterwards. That is how the action reaches a dialog
        ' whose ShowDialog call is still blocking in the fact.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                ' On each 50 ms tick every open form is scanned for a visible one of type T.
                ' frmMain never counts as a match, and p_except lets a caller skip a form of the
                ' same type that is already showing.
                For Each frm As Form In Application.OpenForms
                    If TypeOf frm Is T AndAlso frm.Visible AndAlso frm IsNot p_except AndAlso TypeOf frm IsNot frmMain Then
                        ' The timer is stopped and disposed before the action runs. Without that,
                        ' an action that opens another modal dialog would let this same tick fire
                        ' again inside that dialog's loop and handle the form a second time.
                        tmr.Stop()
                        tmr.Dispose()
                        Try
                            p_act(CType(frm, T))
                        Catch ex As Exception
                            Messages.Add("test: " & ex.Message)
                            frm.Close()
                        End Try
                        ' Only the first matching form is handled; leaving the loop also avoids
                        ' going on with OpenForms after the action may have closed a form and
                        ' changed the collection.
                        Exit For
                    End If
                Next
            End Sub
        ' Only the timer starts here; nothing happens until the caller's next blocking call runs a
        ' message loop.
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Calls a form's private handler or method by name with p_args as its parameters, typically
    ''' (sender, EventArgs.Empty). This runs the button's logic directly, so it works whether or not
    ''' the button is visible or enabled.
    ''' </summary>
    Private Shared Function CallMember(ByVal p_obj As Object, ByVal p_name As String, ByVal ParamArray p_args() As Object) As Object
        ' The lookup uses the exact name on the object's runtime type, public or not, instance
        ' only. Two overloads of one name make GetMethod throw AmbiguousMatchException, and an
        ' exception inside the handler comes back wrapped in TargetInvocationException.
        Dim mi As MethodInfo = p_obj.GetType().GetMethod(p_name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return mi.Invoke(p_obj, p_args)
    End Function

    ''' <summary>
    ''' Runs a query through the program's GetDateSet and returns the first table's rows. A Nothing
    ''' data set fails the fact here rather than later as a null reference.
    ''' </summary>
    Private Shared Function Rows(ByVal p_sql As String) As DataRowCollection
        Dim ds As DataSet = GetDateSet(p_sql, True, False)
        Assert.NotNull(ds)
        Return ds.Tables(0).Rows
    End Function

    ''' <summary>
    ''' The current chain number, trimmed, with each ' doubled so it can be pasted into a SQL string
    ''' literal; room queries are scoped to it through TR_Room_Type.Chain_No.
    ''' </summary>
    Private Shared Function Chain() As String
        Return Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
    End Function

    ''' <summary>
    ''' A building (frmBuildEdit), the room type 标准间 at 200 (frmRoomTypeEdit) and the rooms A101-A106
    ''' (frmRoomInfromAdd), each entered through the program's setup dialog, once.
    ''' </summary>
    Private Shared Sub EnsureRooms()
        ProgramSession.Start()
        ' A101 in this chain marks the whole set as made, so after the first run the helper
        ' returns at once.
        If Rows("SELECT a.ListNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Chain() & "' AND a.Room_No='A101'").Count > 0 Then Exit Sub
        ' A building is added only when the chain has none at all.
        If Rows("SELECT ListNo FROM TR_Build WHERE Chain_No='" & Chain() & "'").Count = 0 Then
            Dim frmB As New frmBuildEdit
            frmB.m_blnNewFlag = True
            ' The dialog is shown non-modally and pumped so that its Load runs before its controls
            ' are filled; its save handler is then called directly with the form as sender.
            frmB.Show()
            Pump()
            frmB.TextBoxItem1.Text = "一号楼"
            CallMember(frmB, "ButtonItem1_Click", frmB, EventArgs.Empty)
            frmB.Dispose()
        End If
        ' The room type is looked up by name. 220 in TextBoxV1 and 200 in V3/V4 are the two prices
        ' the walk-in fact tells apart: the walk-in price 200 against the rack price 220.
        If Rows("SELECT ListNo FROM TR_Room_Type WHERE Chain_No='" & Chain() & "' AND Room_Type='标准间'").Count = 0 Then
            Dim frmT As New frmRoomTypeEdit
            frmT.m_blnNewFlag = True
            frmT.m_strListNo = "0"
            frmT.Show()
            Pump()
            frmT.TextBoxX1.Text = "标准间"
            frmT.TextBoxX2.Text = "BZ"
            frmT.TextBoxV1.Text = "220"
            frmT.TextBoxV3.Text = "200"
            frmT.TextBoxV4.Text = "200"
            frmT.TextBoxV9.Text = "2"
            ' PerformClick goes through the button itself, so it acts only while Button1 can be
            ' selected; the Pump afterwards lets the save finish before the form is disposed.
            frmT.Button1.PerformClick()
            Pump()
            frmT.Dispose()
        End If
        Dim frmR As New frmRoomInfromAdd
        frmR.Show()
        Pump()
        ' ComboBox2 is matched by an item text ending in "|标准间", so the type is found whatever its
        ' position; ComboBox1 takes the item at index 1.
        frmR.ComboBox1.SelectedIndex = 1
        frmR.ComboBox2.SelectedIndex = frmR.ComboBox2.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString.EndsWith("|标准间"))
        frmR.TextBox1.Text = "A"
        frmR.TextBox5.Text = "1"
        frmR.TextBox6.Text = "6"
        frmR.TextBox7.Text = "2"
        ' ButtonX1 fills ListView1 with the rooms these entries generate, which must be six
        ' (A101-A106) before ButtonX3 writes them to the table.
        CallMember(frmR, "ButtonX1_Click", frmR.ButtonX1, EventArgs.Empty)
        Assert.Equal(6, frmR.ListView1.Items.Count)
        CallMember(frmR, "ButtonX3_Click", frmR.ButtonX3, EventArgs.Empty)
        Pump()
        frmR.Dispose()
        ' Rooms are counted through their type and chain, so A1 numbers of another chain or type
        ' do not add to the six.
        Assert.Equal(6, Rows("SELECT a.ListNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Chain() & "' AND b.Room_Type='标准间' AND a.Room_No LIKE 'A1%'").Count)
    End Sub

    ''' <summary>Checks guest p_name into room p_room through frmCheckInEdit as a walk-in, p_nights nights; returns ShowCheckInEdit's result.</summary>
    Private Shared Function WalkIn(ByVal p_room As String, ByVal p_name As String, ByVal p_nights As Integer) As Boolean
        ' The handler is registered before ShowCheckInEdit, because that call shows frmCheckInEdit
        ' modally and returns only after the handler has closed it.
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                ' The handler waits, bounded by 5000, until LabelR1 names the room before typing
                ' anything into the form.
                Pump(Function() f.LabelR1.Text.Contains(p_room), 5000)
                f.TextBoxM1.Text = p_name
                f.TextBoxM4.Text = "13800000000"
                f.TextBox1.Text = p_nights.ToString
                ' Button1 saves. When it refuses, its prompt ends up in Messages and the form
                ' stays open, which is why Close follows either way.
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                Pump()
                f.Close()
            End Sub)
        ' Empty order and list numbers with True open a new walk-in registration for p_room. False
        ' comes back when the check-in is stopped, as the reminder fact expects.
        Return ShowCheckInEdit("", "", p_room, True, "", False)
    End Function

    ''' <summary>
    ''' Messages are cleared first so that the assert text shows only what this check-in reported.
    ''' </summary>
    <Fact>
    Public Sub CheckIn_WalkInIsSavedAndRoomBecomesOccupied()
        EnsureRooms()
        Messages.Clear()
        Assert.True(WalkIn("A101", "张三", 2), String.Join(" | ", Messages))
        ' The stay is found by room number alone, so a count of 1 requires A101 to hold no other
        ' stay row.
        Dim r As DataRowCollection = Rows("SELECT Order_No,Man_Name,RoomPrice,Sited_Days,Man_TelNo FROM TR_Order_Room_List WHERE Room_No='A101'")
        Assert.Equal(1, r.Count)
        Assert.Equal("张三", r(0)("Man_Name").ToString)
        ' no default rate code: the room type's walk-in price (200), not its rack price (220)
        Assert.Equal(200.0, CDbl(r(0)("RoomPrice")))
        Assert.Equal("13800000000", r(0)("Man_TelNo").ToString)
        ' State 2 is the one the board shows as 在住房.
        Assert.Equal(2, CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='A101'")(0)("Room_State")))
        ' the first price of the stay is logged (TR_AddRoomPriceList)
        Assert.Equal(1, Rows("SELECT BListNo FROM TR_RoomPrice_List WHERE Room_No='A101'").Count)
    End Sub

    ''' <summary>
    ''' No other fact uses A106, so the empty name is the only reason for the save to refuse.
    ''' </summary>
    <Fact>
    Public Sub CheckIn_NoNameIsRefusedAndNothingIsWritten()
        EnsureRooms()
        Messages.Clear()
        WalkIn("A106", "", 1)
        ' The refusal prompt arrives in Messages, not as a visible box; the room must keep state 0
        ' and have no stay row.
        Assert.Contains(Messages, Function(s) s.Contains("请输入宾客名称"))
        Assert.Equal(0, Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Room_No='A106'").Count)
        Assert.Equal(0, CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='A106'")(0)("Room_State")))
    End Sub

#Region "Bookings, room change, in-house orders"

    ''' <summary>
    ''' The counter is shared by every fact in the process, so two names made within the same second
    ''' still differ.
    ''' </summary>
    Private Shared m_intGuestSeq As Integer

    ''' <summary>A guest name no other test uses.</summary>
    Private Shared Function NewGuest(ByVal p_prefix As String) As String
        m_intGuestSeq += 1
        ' The name is the prefix, the time as HHmmss and the counter: at 14:05:09 with the counter
        ' at 3, NewGuest("订") gives 订1405093.
        Return p_prefix & Now.ToString("HHmmss") & m_intGuestSeq.ToString
    End Function

    ''' <summary>The rooms B101-B106 of 标准间 (frmRoomInfromAdd), once, for the bookings and room changes.</summary>
    Private Shared Sub EnsureMoreRooms()
        EnsureRooms()
        ' B101 marks the set of rooms B101-B106, which the booking facts use.
        If Rows("SELECT ListNo FROM TR_Room_Inform WHERE Room_No='B101'").Count > 0 Then Exit Sub
        Dim frmR As New frmRoomInfromAdd
        frmR.Show()
        Pump()
        frmR.ComboBox1.SelectedIndex = 1
        frmR.ComboBox2.SelectedIndex = frmR.ComboBox2.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString.EndsWith("|标准间"))
        ' These are the same entries as EnsureRooms, with prefix B.
        frmR.TextBox1.Text = "B"
        frmR.TextBox5.Text = "1"
        frmR.TextBox6.Text = "6"
        frmR.TextBox7.Text = "2"
        CallMember(frmR, "ButtonX1_Click", frmR.ButtonX1, EventArgs.Empty)
        CallMember(frmR, "ButtonX3_Click", frmR.ButtonX3, EventArgs.Empty)
        Pump()
        frmR.Dispose()
        Assert.Equal(1, Rows("SELECT ListNo FROM TR_Room_Inform WHERE Room_No='B101'").Count)
    End Sub

    ''' <summary>
    ''' From the booking list (frmBookManage, 新建): a booking for p_name, saved, one 标准间
    ''' (frmBookSetRoomCount) and the room p_room put on it (frmBookSelRoomList); p_act then runs on
    ''' the still open frmBookEdit. Returns the order number.
    ''' </summary>
    Private Shared Function NewBooking(ByVal p_name As String, ByVal p_room As String, Optional ByVal p_act As Action(Of frmBookEdit) = Nothing) As String
        ' The editor's handler fills this value, and it is read after ButtonX6_Click returns,
        ' which happens only once the modal editor has closed; if the handler fails it stays "".
        Dim strOrderNo As String = ""
        Dim frmM As Form = OpenFromMenu(GetType(frmBookManage))
        WhenShown(Of frmBookEdit)(
            Sub(f)
                ' The editor loads its room-type list after it shows; more than one row means the
                ' types are in, so 标准间 can be found below.
                Pump(Function() f.ListView1.Items.Count > 1, 5000)
                f.TextBoxMB1.Text = p_name
                f.TextBoxMB2.Text = p_name
                f.TextBoxMB3.Text = "13900000000"
                ' Button1 saves the booking first. Only a saved booking has an m_strOrderNo, and
                ' the room steps below add to that order.
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                strOrderNo = f.m_strOrderNo
                f.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = "标准间").Selected = True
                ' The count dialog is registered before Button3 opens it; 1 in TextBox4 books one
                ' room of the selected type.
                WhenShown(Of frmBookSetRoomCount)(
                    Sub(d)
                        d.TextBox4.Text = "1"
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                CallMember(f, "Button3_Click", f.Button3, EventArgs.Empty)
                ' The room picker lists rooms of the type, and the row whose text is p_room is
                ' checked and confirmed. First throws when p_room is not offered, which the inner
                ' WhenShown logs before closing the picker.
                WhenShown(Of frmBookSelRoomList)(
                    Sub(d)
                        d.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = p_room).Checked = True
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                ' ButtonR0 opens the picker registered above; the Pump lets the booking's room
                ' list refresh before p_act works on it.
                CallMember(f, "ButtonR0_Click", f.ButtonR0, EventArgs.Empty)
                Pump()
                ' p_act runs with the editor still open and the room already on the booking, so a
                ' caller can edit, cancel or check in the same order.
                If p_act IsNot Nothing Then p_act(f)
                f.Close()
            End Sub)
        ' ButtonX6 on the booking list opens the new-booking editor modally; the list is closed
        ' after the editor has gone.
        CallMember(frmM, "ButtonX6_Click", frmM, EventArgs.Empty)
        frmM.Close()
        Return strOrderNo
    End Function

    ''' <summary>
    ''' A booking made from the list gets order state 0, guest type 散客 and one room booked, and its
    ''' room row carries the 标准间 walk-in price 200.
    ''' </summary>
    <Fact>
    Public Sub Booking_NewWithARoomFromTheBookingList()
        EnsureMoreRooms()
        Messages.Clear()
        Dim strName As String = NewGuest("订")
        Dim strOrderNo As String = NewBooking(strName, "B101")
        ' An empty order number means the editor's handler failed, and Messages then says why.
        Assert.True(strOrderNo.Length > 0, String.Join(" | ", Messages))
        Dim o As DataRowCollection = Rows("SELECT Order_State,Custom_Name,Custom_Type,BookCount FROM TR_Order_Inform WHERE Order_No='" & strOrderNo & "'")
        Assert.Equal(0, CInt(o(0)("Order_State")))
        Assert.Equal("散客", o(0)("Custom_Type").ToString)
        Assert.Equal(1, CInt(o(0)("BookCount")))
        Dim r As DataRowCollection = Rows("SELECT Room_No,Room_BillState,RoomPrice FROM TR_Order_Room_List WHERE Order_No='" & strOrderNo & "'")
        Assert.Equal(1, r.Count)
        Assert.Equal("B101", r(0)("Room_No").ToString)
        Assert.Equal(200.0, CDbl(r(0)("RoomPrice")))
    End Sub

    ''' <summary>
    ''' While the booking holds B102 the room reads state 1. After the phone is changed and saved
    ''' again and the booking is cancelled (Button5, answered Yes), the order has state 2 and the
    ''' room is back to 0.
    ''' </summary>
    <Fact>
    Public Sub Booking_EditedAndCancelledInItsEditor()
        EnsureMoreRooms()
        Dim intRoomState As Integer = -1
        Dim strOrderNo As String = NewBooking(NewGuest("改"), "B102",
            Sub(f)
                ' The state is read inside p_act, while the booking is still open and before it is
                ' cancelled.
                intRoomState = CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='B102'")(0)("Room_State"))
                f.TextBoxMB3.Text = "13911112222"
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                MessageAnswer = DialogResult.Yes
                CallMember(f, "Button5_Click", f.Button5, EventArgs.Empty)
                ' OK is put back at once, so the editor's Close and any later prompt get the usual
                ' answer.
                MessageAnswer = DialogResult.OK
            End Sub)
        Assert.Equal(1, intRoomState)
        Dim o As DataRowCollection = Rows("SELECT Order_State,Book_LinkTel FROM TR_Order_Inform WHERE Order_No='" & strOrderNo & "'")
        Assert.Equal("13911112222", o(0)("Book_LinkTel").ToString)
        Assert.Equal(2, CInt(o(0)("Order_State")))
        Assert.Equal(0, CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='B102'")(0)("Room_State")))
    End Sub

    ''' <summary>
    ''' The booking's rooms are checked in from the second room tab: the order goes to 1, its room
    ''' row to 2 and the room to 2.
    ''' </summary>
    <Fact>
    Public Sub Booking_ItsRoomIsCheckedIn()
        EnsureMoreRooms()
        Dim strOrderNo As String = NewBooking(NewGuest("接"), "B103",
            Sub(f)
                ' Tab index 1 holds ListViewA2, which is filled only after the tab is selected,
                ' hence the wait before the rooms are checked.
                f.SuperTabControl1.SelectedTabIndex = 1
                Pump(Function() f.ListViewA2.Items.Count > 0, 3000)
                For Each i As ListViewItem In f.ListViewA2.Items
                    i.Checked = True
                Next
                ' the room's registration opens after the check-in; it is closed as it stands
                WhenShown(Of frmCheckInEdit)(Sub(c) c.Close())
                ' ButtonR6 asks for confirmation before checking in the checked rooms; the answer
                ' is Yes for that prompt only.
                MessageAnswer = DialogResult.Yes
                CallMember(f, "ButtonR6_Click", f.ButtonR6, EventArgs.Empty)
                MessageAnswer = DialogResult.OK
            End Sub)
        Assert.Equal(1, CInt(Rows("SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & strOrderNo & "'")(0)("Order_State")))
        Assert.Equal(2, CInt(Rows("SELECT Room_BillState FROM TR_Order_Room_List WHERE Order_No='" & strOrderNo & "'")(0)("Room_BillState")))
        Assert.Equal(2, CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='B103'")(0)("Room_State")))
    End Sub

    ''' <summary>
    ''' A walk-in under the name of a booked guest raises frmRoomDisplayBook listing the booking,
    ''' and its Button1 stops the walk-in.
    ''' </summary>
    <Fact>
    Public Sub Booking_ReminderAtAWalkInOfTheSameGuestCanStopIt()
        EnsureMoreRooms()
        Dim strName As String = NewGuest("醒")
        Dim strOrderNo As String = NewBooking(strName, "B104")
        Dim blnShown As Boolean = False
        ' This is registered before WalkIn, so both this handler and WalkIn's frmCheckInEdit
        ' handler are polling when the walk-in starts.
        WhenShown(Of frmRoomDisplayBook)(
            Sub(d)
                blnShown = d.ListView1.Items.Cast(Of ListViewItem).Any(Function(i) i.Text.Trim = strOrderNo)
                CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
            End Sub)
        ' False from WalkIn and no stay row for B105 together show that the check-in was stopped.
        Assert.False(WalkIn("B105", strName, 1))
        Assert.True(blnShown)
        Assert.Equal(0, Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Room_No='B105'").Count)
    End Sub

#End Region

    <Fact>
    Public Sub GuestSearch_FindsTheStayByNameAndByPhone()
        EnsureRooms()
        ' The stay under the fixed name in A103 is made only when it is missing, so later runs
        ' search the same stay.
        If Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Man_Name='王五'").Count = 0 Then Assert.True(WalkIn("A103", "王五", 1))
        Dim intByName As Integer = -1, intByPhone As Integer = -1, intShort As Integer = -1
        WhenShown(Of frmOrderFindMan)(
            Sub(f)
                f.TextBoxX1.Text = "王五"
                f.ButtonX1.PerformClick()
                ' The count covers listed stays in which any column shows A103, so the column
                ' layout of ListView2 does not matter.
                intByName = f.ListView2.Items.Cast(Of ListViewItem).Count(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text.Trim = "A103"))
                ' This is a prefix of the phone WalkIn enters for every guest, so at least the
                ' stay above matches.
                f.TextBoxX1.Text = "1380000"
                f.ButtonX1.PerformClick()
                intByPhone = f.ListView2.Items.Count
                ' fewer than two characters do not search
                f.TextBoxX1.Text = "王"
                f.ButtonX1.PerformClick()
                ' A one-character search leaves ListView2 as the phone search left it, so the two
                ' counts must be equal.
                intShort = f.ListView2.Items.Count
                f.Close()
            End Sub)
        ' The asserts below read values the handler sets, so this call has to return only after
        ' frmOrderFindMan is closed.
        OpenFromMenu(GetType(frmOrderFindMan), True)
        Assert.Equal(1, intByName)
        Assert.True(intByPhone >= 1)
        Assert.Equal(intByPhone, intShort)
    End Sub

#Region "Room-status board (frmRoomStateView) and its jobs"

    ''' <summary>The rooms C301-C312 (floor 3), entered once through frmRoomInfromAdd like EnsureRooms; each board test uses its own.</summary>
    Private Shared Sub EnsureBoardRooms()
        EnsureRooms()
        ' C301 in this chain marks the set C301-C312, out of which the board facts take their
        ' rooms.
        If Rows("SELECT a.ListNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Chain() & "' AND a.Room_No='C301'").Count > 0 Then Exit Sub
        Dim frmR As New frmRoomInfromAdd
        frmR.Show()
        Pump()
        frmR.ComboBox1.SelectedIndex = 1
        ' Here ComboBox2 takes index 1 directly instead of the lookup by type name used by the
        ' other room helpers.
        frmR.ComboBox2.SelectedIndex = 1
        frmR.TextBox1.Text = "C"
        ' TextBox2 and TextBox3 at 3, which EnsureRooms leaves unset, together with 12 in TextBox6
        ' must give twelve generated rooms, asserted below.
        frmR.TextBox2.Text = "3"
        frmR.TextBox3.Text = "3"
        frmR.TextBox4.Text = "1"
        frmR.TextBox5.Text = "1"
        frmR.TextBox6.Text = "12"
        frmR.TextBox7.Text = "2"
        CallMember(frmR, "ButtonX1_Click", frmR.ButtonX1, EventArgs.Empty)
        Assert.Equal(12, frmR.ListView1.Items.Count)
        CallMember(frmR, "ButtonX3_Click", frmR.ButtonX3, EventArgs.Empty)
        Pump()
        frmR.Dispose()
    End Sub

    ''' <summary>Opens the board from the menu (or takes the open one) and refreshes it.</summary>
    Private Shared Function Board() As frmRoomStateView
        ' Any board left open is closed first. The loop runs over a copy, since closing an MDI
        ' child removes it from MdiChildren.
        For Each frmOld As frmRoomStateView In main_Form.MdiChildren.OfType(Of frmRoomStateView)().ToList()
            frmOld.Close()
        Next
        Dim frm As frmRoomStateView = CType(OpenFromMenu(GetType(frmRoomStateView)), frmRoomStateView)
        Assert.NotNull(frm)
        ' The board has loaded as it opened; its Deactivate stops its timers (their background
        ' refresh) as the program does whenever the board is not the active window. Each test
        ' closes its board at the end.
        CallMember(frm, "frmRoomStateView_Deactivate", frm, EventArgs.Empty)
        ' The refresh reloads the tiles, so the board shows rows written since it opened, such as
        ' a walk-in made just before.
        CallMember(frm, "刷新房态MenuItem_Click", frm, EventArgs.Empty)
        Return frm
    End Function

    ''' <summary>Selects p_room on the board and returns the state the board shows for it.</summary>
    Private Shared Function BoardState(ByVal frm As frmRoomStateView, ByVal p_room As String, Optional ByRef p_listNo As String = "", Optional ByRef p_orderNo As String = "") As String
        Dim strState As String = ""
        ' FindRoomNo selects the room's tile and returns False when the board has no such room.
        ' GetSelectRoomNo then returns the selected room's number and fills the state text, and
        ' through ByRef its stay list number and order number.
        Assert.True(frm.RoomView1.FindRoomNo(p_room), p_room & " is not on the board")
        Assert.Equal(p_room, frm.RoomView1.GetSelectRoomNo(strState, p_listNo, p_orderNo))
        Return strState
    End Function

    Private Shared Function RoomState(ByVal p_room As String) As Integer
        ' The state is read from the table by room number alone, without the chain scope used for
        ' counting.
        Return CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='" & p_room & "'")(0)("Room_State"))
    End Function

    Private Shared Function Tile(ByVal frm As frmRoomStateView, ByVal p_room As String) As RoomSuit
        ' Only tiles that carry a Tag are searched; First throws when none has the number.
        Return frm.RoomView1.Controls.OfType(Of RoomSuit)().First(Function(s) s.Tag IsNot Nothing AndAlso s.m_strRoomNo = p_room)
    End Function

    ''' <summary>Checks p_name into p_room unless the room is already occupied.</summary>
    Private Shared Sub EnsureInHouse(ByVal p_room As String, ByVal p_name As String)
        ' A room already in state 2 is left with whoever is in it, so p_name is the guest only
        ' when this call did the check-in.
        If RoomState(p_room) <> 2 Then Assert.True(WalkIn(p_room, p_name, 1), String.Join(" | ", Messages))
    End Sub

    Private Shared Sub ClickAnsweringYes(ByVal frm As Form, ByVal p_handler As String)
        ' Yes answers the handler's confirmation. Finally restores OK even when the handler
        ' throws, so later facts never inherit the Yes.
        MessageAnswer = DialogResult.Yes
        Try
            CallMember(frm, p_handler, frm, EventArgs.Empty)
        Finally
            MessageAnswer = DialogResult.OK
        End Try
    End Sub

    <Fact>
    Public Sub Board_ShowsEveryRoomByStateWithItsColours()
        EnsureBoardRooms()
        EnsureInHouse("C301", "钱二")
        Dim frm As frmRoomStateView = Board()
        ' Every room of the chain is counted, and the board's room count must equal that number.
        Dim intRooms As Integer = Rows("SELECT a.ListNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Chain() & "'").Count
        Assert.Equal(intRooms, frm.RoomView1.GetCurrentRoomCount())
        Dim strListNo As String = "", strOrderNo As String = ""
        Assert.Equal("在住房", BoardState(frm, "C301", strListNo, strOrderNo))
        ' The occupied stay is the row with Room_BillState 2, and its list and order numbers must
        ' be the ones the board hands back.
        Dim r As DataRowCollection = Rows("SELECT ListNo,Order_No FROM TR_Order_Room_List WHERE Room_No='C301' AND Room_BillState=2")
        Assert.Equal(r(0)("ListNo").ToString, strListNo)
        ' Order_No from the table is trimmed before the compare; the board's value is compared as
        ' it comes.
        Assert.Equal(r(0)("Order_No").ToString.Trim, strOrderNo)
        Assert.Equal("空房", BoardState(frm, "C302"))
        ' each tile takes its state's colour as it paints itself, and the states differ
        Tile(frm, "C301").RefreshSuit()
        Tile(frm, "C302").RefreshSuit()
        ' GetStateColor gives the colour configured for a state text; a tile takes it on when
        ' RefreshSuit repaints it.
        Assert.Equal(main_ParamList.m_RoomColor.GetStateColor("在住房"), Tile(frm, "C301").BackColor)
        Assert.Equal(main_ParamList.m_RoomColor.GetStateColor("空房"), Tile(frm, "C302").BackColor)
        Assert.NotEqual(Tile(frm, "C301").BackColor, Tile(frm, "C302").BackColor)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_CountsTheOccupiedRoomsOnOpening()
        EnsureBoardRooms()
        EnsureInHouse("C304", "孙五")
        ' Boards left open are closed, so OpenFromMenu makes a new one whose only load is its own
        ' Load.
        For Each frmOld As frmRoomStateView In main_Form.MdiChildren.OfType(Of frmRoomStateView)().ToList()
            frmOld.Close()
        Next
        ' opened from the menu, with no refresh after its Load
        Dim frm As frmRoomStateView = CType(OpenFromMenu(GetType(frmRoomStateView)), frmRoomStateView)
        ' A board whose handle has not been created has not run Load yet, so Load is called
        ' directly in that case only.
        If Not frm.IsHandleCreated Then CallMember(frm, "frmRoomStateView_Load", frm, EventArgs.Empty)
        CallMember(frm, "frmRoomStateView_Deactivate", frm, EventArgs.Empty)
        ' Rooms of the chain in state 2 or 3; UctLableA3 must show that number as its text.
        Dim intIn As Integer = Rows("SELECT a.ListNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Chain() & "' AND (a.Room_State=2 OR a.Room_State=3)").Count
        Assert.True(intIn > 0)
        Assert.Equal(intIn.ToString, frm.UctLableA3.m_strNumText)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_SetDirtyThenCleanWritesTheRoomState()
        EnsureBoardRooms()
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("空房", BoardState(frm, "C303"))
        ' 设置为脏房 on the selected room, confirmed with Yes, gives state 5, which the board shows as
        ' 退客房 and reports as dirty.
        ClickAnsweringYes(frm, "设置为脏房MenuItem_Click")
        Assert.Equal(5, RoomState("C303"))
        Assert.Equal("退客房", BoardState(frm, "C303"))
        Assert.True(frm.RoomView1.GetRoomIsDirty())
        ' frmRoomSetOk is the dialog 清扫完成 opens; Button1 confirms it, and the dialog is closed if
        ' it did not close itself.
        WhenShown(Of frmRoomSetOk)(
            Sub(f)
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                If f.Visible Then f.Close()
            End Sub)
        CallMember(frm, "清扫完成MenuItem_Click", frm, EventArgs.Empty)
        Assert.Equal(0, RoomState("C303"))
        Assert.Equal("空房", BoardState(frm, "C303"))
        Assert.False(frm.RoomView1.GetRoomIsDirty())
        ' At least one 5→0 log row is required, since reruns on the same database add further
        ' rows.
        Assert.True(Rows("SELECT ListNo FROM TR_Room_State_List WHERE Room_No='C303' AND StateOld=5 AND StateNew=0").Count >= 1)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_GroupCleanCleansTheCheckedRooms()
        EnsureBoardRooms()
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("空房", BoardState(frm, "C304"))
        ClickAnsweringYes(frm, "设置为脏房MenuItem_Click")
        Assert.Equal(5, RoomState("C304"))
        Dim intListed As Integer = 0
        WhenShown(Of frmRoomSetOkGroup)(
            Sub(f)
                For Each i As ListViewItem In f.ListView1.Items
                    ' Only C304 is checked, whatever else is dirty; intListed shows that C304 was
                    ' listed exactly once.
                    i.Checked = (i.Text.Trim = "C304")
                    If i.Checked Then intListed += 1
                Next
                ' Button2 cleans the checked rooms; C304 must be back at 0 and shown as 空房.
                CallMember(f, "Button2_Click", f.Button2, EventArgs.Empty)
                If f.Visible Then f.Close()
            End Sub)
        CallMember(frm, "批量清扫MenuItem_Click", frm, EventArgs.Empty)
        Assert.Equal(1, intListed)
        Assert.Equal(0, RoomState("C304"))
        Assert.Equal("空房", BoardState(frm, "C304"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_LockThenUnlockTheRoom()
        EnsureBoardRooms()
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("空房", BoardState(frm, "C305"))
        WhenShown(Of frmRoomSetLock)(
            Sub(f)
                ' The reason typed here ends up in Keep_Mark, and Button2 locks the room.
                f.TextBoxX3.Text = "等客人看房"
                CallMember(f, "Button2_Click", f.Button2, EventArgs.Empty)
                If f.Visible Then f.Close()
            End Sub)
        CallMember(frm, "临时锁房MenuItem_Click", frm, EventArgs.Empty)
        Dim r As DataRow = Rows("SELECT Room_State,Keep_Flag,Keep_Mark FROM TR_Room_Inform WHERE Room_No='C305'")(0)
        ' A locked room has state 7, Keep_Flag 1 and the typed mark.
        Assert.Equal(7, CInt(r("Room_State")))
        Assert.Equal(1, CInt(r("Keep_Flag")))
        Assert.Equal("等客人看房", r("Keep_Mark").ToString)
        Assert.Equal("锁房", BoardState(frm, "C305"))
        Dim blnCanUnlock As Boolean = False
        WhenShown(Of frmRoomSetLock)(
            Sub(f)
                ' On a locked room the same dialog opens with unlocking (Button3) enabled and
                ' locking (Button2) disabled.
                blnCanUnlock = f.Button3.Enabled AndAlso Not f.Button2.Enabled
                CallMember(f, "Button3_Click", f.Button3, EventArgs.Empty)
                If f.Visible Then f.Close()
            End Sub)
        CallMember(frm, "临时锁房MenuItem_Click", frm, EventArgs.Empty)
        Assert.True(blnCanUnlock)
        Assert.Equal(0, RoomState("C305"))
        Assert.Equal("空房", BoardState(frm, "C305"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_F1OnAHeldRoomLeavesItsOldStateForTheRelease()
        EnsureBoardRooms()
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("空房", BoardState(frm, "C311"))
        WhenShown(Of frmRoomSetLock)(
            Sub(f)
                ' The room is locked with no reason typed.
                CallMember(f, "Button2_Click", f.Button2, EventArgs.Empty)
                If f.Visible Then f.Close()
            End Sub)
        CallMember(frm, "临时锁房MenuItem_Click", frm, EventArgs.Empty)
        Assert.Equal("锁房", BoardState(frm, "C311"))
        WhenShown(Of frmRoomSetLock)(
            Sub(f)
                ' F1 reaches the dialog's KeyDown before the release, and the release must still
                ' bring the room back to 0.
                CallMember(f, "frmRoomSetLock_KeyDown", f, New KeyEventArgs(Keys.F1))
                CallMember(f, "Button3_Click", f.Button3, EventArgs.Empty)
                If f.Visible Then f.Close()
            End Sub)
        CallMember(frm, "临时锁房MenuItem_Click", frm, EventArgs.Empty)
        Assert.Equal(0, RoomState("C311"))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_SendsACheckOutRequestForAnOccupiedRoom()
        EnsureBoardRooms()
        EnsureInHouse("C306", "孙三")
        Dim frm As frmRoomStateView = Board()
        Dim strListNo As String = ""
        Assert.Equal("在住房", BoardState(frm, "C306", strListNo))
        Dim strShown As String = ""
        WhenShown(Of frmRoomSendCancel)(
            Sub(f)
                ' LabelT1 and LabelT2 show the selected stay's room and guest, joined here as
                ' room|guest.
                strShown = f.LabelT1.Text & "|" & f.LabelT2.Text
                f.ComboBox1.Text = "房间清扫"
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                If f.Visible Then f.Close()
            End Sub)
        CallMember(frm, "发送退房请求MenuItem_Click", frm, EventArgs.Empty)
        Assert.Equal("C306|孙三", strShown)
        ' The request row is keyed by the stay's list number, written unquoted as a number. A new
        ' request has SendID 1 and ViewFlag 0.
        Dim r As DataRowCollection = Rows("SELECT RoomNo,SendID,ViewFlag,SubNo FROM TR_RoomCancelList WHERE BListNo=" & strListNo)
        Assert.Equal(1, r.Count)
        Assert.Equal("C306", r(0)("RoomNo").ToString.Trim)
        Assert.Equal(1, CInt(r(0)("SendID")))
        Assert.Equal(0, CInt(r(0)("ViewFlag")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_LinksAnotherStayIntoTheSelectedRoom()
        EnsureBoardRooms()
        EnsureInHouse("C307", "周四")
        EnsureInHouse("C308", "吴五")
        Dim frm As frmRoomStateView = Board()
        Dim strOrderNo As String = ""
        Assert.Equal("在住房", BoardState(frm, "C307", "", strOrderNo))
        Dim intOffered As Integer = 0
        WhenShown(Of frmRomLinkToMe)(
            Sub(f)
                For Each i As ListViewItem In f.ListView1.Items
                    ' Only C308 is checked; intOffered shows it was offered exactly once.
                    i.Checked = (i.Text.Trim = "C308")
                    If i.Checked Then intOffered += 1
                Next
                ' ButtonR1 and then Button1 of frmRomLinkToMe link the checked stay; the board's
                ' 宾客联房 confirmation is answered by ClickAnsweringYes.
                CallMember(f, "ButtonR1_Click", f.ButtonR1, EventArgs.Empty)
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                If f.Visible Then f.Close()
            End Sub)
        ClickAnsweringYes(frm, "宾客联房MenuItem_Click")
        Assert.Equal(1, intOffered)
        ' C308's stay must now carry C307's order number, both in the table and on the board.
        Assert.Equal(strOrderNo, Rows("SELECT Order_No FROM TR_Order_Room_List WHERE Room_No='C308' AND Room_BillState=2")(0)("Order_No").ToString.Trim)
        Dim strOrder8 As String = ""
        Assert.Equal("在住房", BoardState(frm, "C308", "", strOrder8))
        Assert.Equal(strOrderNo, strOrder8)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_StateCountsMatchTheRooms()
        EnsureBoardRooms()
        Dim frm As frmRoomStateView = Board()
        Dim dicCounts As New Collections.Generic.Dictionary(Of String, Integer)
        WhenShown(Of frmRoomStateViewTJ)(
            Sub(f)
                For Each i As ListViewItem In f.ListView1.Items
                    ' SubItems(1) holds the count for the state named in the first column; a state
                    ' listed twice keeps its last count.
                    dicCounts(i.Text.Trim) = CInt(i.SubItems(1).Text)
                Next
                f.Close()
            End Sub)
        CallMember(frm, "ButtonT5_Click", frm, EventArgs.Empty)
        ' The scope matches the board's: 所有状态 is every room, 空房 is state 0 and 在住房 is states 2 or
        ' 3.
        Dim strFrom As String = " FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Chain() & "'"
        Assert.Equal(Rows("SELECT a.ListNo" & strFrom).Count, dicCounts("所有状态"))
        Assert.Equal(Rows("SELECT a.ListNo" & strFrom & " AND a.Room_State=0").Count, dicCounts("空房"))
        Assert.Equal(Rows("SELECT a.ListNo" & strFrom & " AND (a.Room_State=2 OR a.Room_State=3)").Count, dicCounts("在住房"))
        ' At least one free room is required, so the compare is never between two zeros.
        Assert.True(dicCounts("空房") > 0)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_RegistersAMemberCardForTheGuest()
        EnsureBoardRooms()
        EnsureInHouse("C309", "郑六")
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("在住房", BoardState(frm, "C309"))
        ' M plus HHmmssfff gives a card number that changes every millisecond, e.g. M093015123 at
        ' 09:30:15.123.
        Dim strCard As String = "M" & Now.ToString("HHmmssfff")
        Dim strGuest As String = ""
        WhenShown(Of frmVIPNewEdit)(
            Sub(f)
                ' The dialog arrives with the selected stay's guest in TextBoxX2.
                strGuest = f.TextBoxX2.Text
                f.TextBoxX1.Text = strCard
                ' A card type is set only when the dialog left the box empty.
                If f.ComboBoxEx1.Text.Trim = "" Then f.ComboBoxEx1.Text = "普通卡"
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                If f.Visible Then f.Close()
            End Sub)
        CallMember(frm, "登记会员卡ToolStripMenuItem_Click", frm, EventArgs.Empty)
        Assert.Equal("郑六", strGuest)
        ' The main row is joined to its item row by card number; the item's phone is the one the
        ' stay was registered with.
        Dim r As DataRowCollection = Rows("SELECT a.VIP_Name,b.Sub_TelNo FROM VIP_Main a,VIP_Item b WHERE a.VIP_No=b.VIP_No AND a.VIP_No='" & strCard & "'")
        Assert.Equal(1, r.Count)
        Assert.Equal("郑六", r(0)("VIP_Name").ToString)
        Assert.Equal("13800000000", r(0)("Sub_TelNo").ToString)
        frm.Close()
    End Sub

    <Fact>
    Public Sub Board_MemberCheckInFindsACardRegisteredOnTheBoard()
        EnsureMoreStayRooms()
        InStay("K803", NewGuest("员"), Nothing, Nothing)
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("在住房", BoardState(frm, "K803"))
        ' 登记会员卡 for the guest, of the member type the installation lists
        Dim strCard As String = "N" & Now.ToString("HHmmssfff")
        Dim strType As String = ""
        WhenShown(Of frmVIPNewEdit)(
            Sub(f)
                f.TextBoxX1.Text = strCard
                f.ComboBoxEx1.Text = "普通卡"
                strType = f.ComboBoxEx1.Text
                ' PerformClick saves through the real button, so the save happens only while
                ' Button1 can be selected.
                f.Button1.PerformClick()
                If f.Visible Then f.Close()
            End Sub)
        CallMember(frm, "登记会员卡ToolStripMenuItem_Click", frm, EventArgs.Empty)
        ' 会员入住 on a free room: the card is read by its number (the reader's manual entry)
        Assert.Equal("空房", BoardState(frm, "K804"))
        Dim strShown As String = ""
        ' The no-card setting is switched on for this call only and restored in Finally, so other
        ' facts see its old value.
        Dim blnOld As Boolean = main_ParamList.m_blnVIPCheckInNoCard
        main_ParamList.m_blnVIPCheckInNoCard = True
        ' Three handlers poll at the same time: the card reader, the member information dialog it
        ' opens (registered inside, before Button1), and the check-in that follows.
        WhenShown(Of frmVIPReadCard)(
            Sub(d)
                WhenShown(Of frmVIPReadInform)(Sub(v) v.Button1.PerformClick())
                ' TextBox1 takes the card number the way a reader's manual entry would.
                d.TextBox1.Text = strCard
                CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                If d.Visible Then d.Close()
            End Sub)
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                Pump(Function() f.LabelR1.Text.Contains("K804"), 5000)
                ' LabelV1 shows the member card the check-in was opened with.
                strShown = f.LabelV1.Text
                f.Close()
            End Sub)
        Try
            CallMember(frm, "会员入住MenuItem_Click", frm, EventArgs.Empty)
        Finally
            main_ParamList.m_blnVIPCheckInNoCard = blnOld
        End Try
        frm.Close()
        Assert.Equal("普通卡", strType)
        Assert.Equal(strCard, strShown.Trim)
    End Sub

    <Fact>
    Public Sub Board_MemberCheckInByAPhoneTwoMembersShareOffersBothToPick()
        EnsureMoreStayRooms()
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("空房", BoardState(frm, "K804"))
        ' 139 plus HHmmssff gives an eleven-digit phone that changes every hundredth of a second,
        ' e.g. 13909301512 at 09:30:15.12.
        Dim strTel As String = "139" & Now.ToString("HHmmssff")
        For Each strNo As String In {"P1" & strTel, "P2" & strTel}
            ' Both members are written straight with SQL, with the same phone and the current
            ' chain.
            Assert.True(RunCommSql("INSERT INTO VIP_Main(VIP_No,VIP_Name,VIP_Type,VIP_LiftSum,VIP_UsedSum,VIP_IntegVal,Chain_No) VALUES('" & strNo & "','同号','普通卡',0,0,0,'" & Chain() & "')", False))
            Assert.True(RunCommSql("INSERT INTO VIP_Item(VIP_No,Sub_No,Sub_Name,Sub_TelNo,Sub_Pswd,Sub_State) VALUES('" & strNo & "','" & strNo & "','同号','" & strTel & "','123','0')", False))
        Next
        ' 会员入住 with the phone number typed into the reader: both members must be offered
        Dim intListed As Integer = -1
        ' This uses a timer of its own rather than WhenShown: it goes on polling after a hit and
        ' keeps the last frmVIPReadSel count, and it stops only in Finally.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                For Each f As frmVIPReadSel In Application.OpenForms.OfType(Of frmVIPReadSel)().Where(Function(x) x.Visible).ToList()
                    intListed = f.ListView2.Items.Count
                    f.Close()
                Next
            End Sub
        WhenShown(Of frmVIPReadCard)(
            Sub(d)
                ' TextBox3 takes the phone instead of a card number.
                d.TextBox3.Text = strTel
                CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                ' If the reader closed itself a member was taken, and the information dialog that
                ' follows gets its own handler.
                If d.Visible Then d.Close() Else WhenShown(Of frmVIPReadInform)(Sub(v) v.Button1.PerformClick())
            End Sub)
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                Pump(Function() f.LabelR1.Text.Contains("K804"), 5000)
                f.Close()
            End Sub)
        Dim blnOld As Boolean = main_ParamList.m_blnVIPCheckInNoCard
        main_ParamList.m_blnVIPCheckInNoCard = True
        ' The timer is started just before the menu handler, so it sees only the picker this call
        ' raises.
        tmr.Start()
        Try
            CallMember(frm, "会员入住MenuItem_Click", frm, EventArgs.Empty)
        Finally
            tmr.Stop()
            tmr.Dispose()
            main_ParamList.m_blnVIPCheckInNoCard = blnOld
        End Try
        frm.Close()
        ' Two rows mean both members with that phone were offered.
        Assert.Equal(2, intListed)
    End Sub

    <Fact>
    Public Sub Board_DoubleClickOnAFreeRoomStartsItsCheckIn()
        EnsureBoardRooms()
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("空房", BoardState(frm, "C310"))
        Dim strRoomShown As String = ""
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                Pump(Function() f.LabelR1.Text.Contains("C310"), 5000)
                strRoomShown = f.LabelR1.Text
                f.TextBoxM1.Text = "王七"
                f.TextBoxM4.Text = "13900000000"
                f.TextBox1.Text = "1"
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                Pump()
                f.Close()
            End Sub)
        ' OnDoubleClick is protected on Control, so it is invoked by reflection on the tile; this
        ' raises the tile's DoubleClick as a mouse double-click would.
        GetType(Control).GetMethod("OnDoubleClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Tile(frm, "C310"), New Object() {EventArgs.Empty})
        Assert.Contains("C310", strRoomShown)
        Assert.Equal(2, RoomState("C310"))
        Assert.Equal("在住房", BoardState(frm, "C310"))
        frm.Close()
    End Sub

#End Region

    ' ---- bookings
#Region "Bookings"

    ''' <summary>From the booking list (新建): p_act runs on the new booking's editor, which is then closed.</summary>
    Private Shared Sub InNewBookingEditor(ByVal p_act As Action(Of frmBookEdit))
        ' This is the same path as NewBooking without any saving; p_act decides what is entered
        ' and saved.
        Dim frmM As Form = OpenFromMenu(GetType(frmBookManage))
        WhenShown(Of frmBookEdit)(
            Sub(f)
                Pump(Function() f.ListView1.Items.Count > 1, 5000)
                p_act(f)
                f.Close()
            End Sub)
        CallMember(frmM, "ButtonX6_Click", frmM, EventArgs.Empty)
        frmM.Close()
    End Sub

    ''' <summary>The booking's guest and contact entered and saved (保存); returns its order number.</summary>
    Private Shared Function SaveGuest(ByVal f As frmBookEdit, ByVal p_name As String) As String
        f.TextBoxMB1.Text = p_name
        f.TextBoxMB2.Text = p_name
        f.TextBoxMB3.Text = "13700000000"
        CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
        ' The save sets m_strOrderNo, which stays empty when the save refused.
        Return f.m_strOrderNo
    End Function

    <Fact>
    Public Sub Booking_IsListedInTheBookingListsFirstTab()
        EnsureRooms()
        Dim strName As String = NewGuest("列")
        Dim strOrderNo As String = ""
        InNewBookingEditor(Sub(f) strOrderNo = SaveGuest(f, strName))
        Dim frmM As frmBookManage = CType(OpenFromMenu(GetType(frmBookManage)), frmBookManage)
        ' The new booking must appear in the list's first tab as the list opens.
        Dim blnListed As Boolean = frmM.ListView1.Items.Cast(Of ListViewItem).Any(Function(i) i.Text.Trim = strOrderNo)
        ' searching by the guest's name leaves its booking alone
        frmM.TextBox1.Text = strName
        ' ButtonX1 searches by TextBox1; since the name is unique, only this booking may remain.
        CallMember(frmM, "ButtonX1_Click", frmM.ButtonX1, EventArgs.Empty)
        Dim lstFound As List(Of String) = frmM.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.Trim).ToList
        frmM.Close()
        Assert.True(blnListed)
        Assert.Equal({strOrderNo}, lstFound)
    End Sub

    ''' <summary>The rooms C101-C106 of 标准间 (frmRoomInfromAdd), once, for these bookings alone.</summary>
    Private Shared Sub EnsureBookingRooms()
        EnsureRooms()
        ' C101 marks the floor-1 C rooms, apart from the board's C3xx set.
        If Rows("SELECT ListNo FROM TR_Room_Inform WHERE Room_No='C101'").Count > 0 Then Exit Sub
        Dim frmR As New frmRoomInfromAdd
        frmR.Show()
        Pump()
        frmR.ComboBox1.SelectedIndex = 1
        frmR.ComboBox2.SelectedIndex = frmR.ComboBox2.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString.EndsWith("|标准间"))
        frmR.TextBox1.Text = "C"
        frmR.TextBox5.Text = "1"
        frmR.TextBox6.Text = "6"
        frmR.TextBox7.Text = "2"
        CallMember(frmR, "ButtonX1_Click", frmR.ButtonX1, EventArgs.Empty)
        CallMember(frmR, "ButtonX3_Click", frmR.ButtonX3, EventArgs.Empty)
        Pump()
        frmR.Dispose()
    End Sub

    <Fact>
    Public Sub Booking_TentativeRoomsGuestIsEnteredInItsRoomEditor()
        EnsureBookingRooms()
        Dim strName As String = NewGuest("排")
        Dim strOrderNo As String = ""
        Dim blnEditorShown As Boolean = False
        InNewBookingEditor(
            Sub(f)
                strOrderNo = SaveGuest(f, NewGuest("订"))
                ' These are the same count and picker steps as in NewBooking, here for C101.
                f.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = "标准间").Selected = True
                WhenShown(Of frmBookSetRoomCount)(
                    Sub(d)
                        d.TextBox4.Text = "1"
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                CallMember(f, "Button3_Click", f.Button3, EventArgs.Empty)
                WhenShown(Of frmBookSelRoomList)(
                    Sub(d)
                        d.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = "C101").Checked = True
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                ' 预排: a tentative room, listed on the first room tab
                CallMember(f, "ButtonR1_Click", f.ButtonR1, EventArgs.Empty)
                ' Tab 0 holds ListViewA1, which lists the tentative room once it loads.
                f.SuperTabControl1.SelectedTabIndex = 0
                Pump(Function() f.ListViewA1.Items.Count > 0, 3000)
                ' The first row is selected so that ButtonR2 edits that room.
                f.ListViewA1.Items(0).Selected = True
                WhenShown(Of frmBookRoomEdit)(
                    Sub(d)
                        blnEditorShown = True
                        d.TextBoxM1.Text = strName
                        d.TextBoxM4.Text = "13600000000"
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                ' ButtonR2 opens frmBookRoomEdit for the selected room, where the room's own guest
                ' and phone are saved.
                CallMember(f, "ButtonR2_Click", f.ButtonR2, EventArgs.Empty)
            End Sub)
        Assert.True(blnEditorShown)
        Dim r As DataRowCollection = Rows("SELECT Room_No,Room_BillState,Man_Name,Man_TelNo FROM TR_Order_Room_List WHERE Order_No='" & strOrderNo & "'")
        Assert.Equal(1, r.Count)
        Assert.Equal("C101", r(0)("Room_No").ToString)
        ' Bill state 0 marks the tentative room, and its guest is the one typed in the room
        ' editor, not the booking's.
        Assert.Equal(0, CInt(r(0)("Room_BillState")))
        Assert.Equal(strName, r(0)("Man_Name").ToString)
        Assert.Equal("13600000000", r(0)("Man_TelNo").ToString)
    End Sub

    ''' <summary>An order as the agency's back office shows it, pasted into the OTA input.</summary>
    Private Shared Function AgencyOrderText(ByVal p_billNo As String, ByVal p_name As String, ByVal p_in As Date) As String
        ' Each label and value sits on its own line, as pasted. Dates are yyyy-MM-dd with
        ' departure two days after arrival, ",2间" is the room count and 折后底价 the price: arriving
        ' tomorrow gives departure three days from today, two rooms at 180.
        Return "飞猪商家工作台 订单详情" & vbCrLf & "当前订单状态:" & vbCrLf & "已确认" & vbCrLf & "订单号:" & vbCrLf & p_billNo & vbCrLf &
            "订单来源:" & vbCrLf & "飞猪" & vbCrLf & "订单类型:" & vbCrLf & "预付" & vbCrLf & "客人姓名:" & vbCrLf & p_name & vbCrLf &
            "房型产品:" & vbCrLf & "标准间-含早" & vbCrLf & "入离日期:" & vbCrLf & p_in.ToString("yyyy-MM-dd") & "~" & p_in.AddDays(2).ToString("yyyy-MM-dd") & ",2间" & vbCrLf &
            "折后底价:180CNY" & vbCrLf
    End Function

    <Fact>
    Public Sub Booking_AnAgencyOrderIsReadIntoTheBooking()
        EnsureRooms()
        Dim strName As String = NewGuest("网")
        Dim strBillNo As String = "FZ" & Now.ToString("MMddHHmmss") & "7"
        Dim strOrderNo As String = ""
        InNewBookingEditor(
            Sub(f)
                WhenShown(Of frmOTAOrderInput)(
                    Sub(d)
                        ' TextBox1 takes the pasted text, ComboBox1 maps the agency's product to
                        ' the local 标准间, and Button1 takes the order into the editor.
                        d.TextBox1.Text = AgencyOrderText(strBillNo, strName, Today.AddDays(1))
                        d.ComboBox1.Text = "标准间"
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                ' ButtonX3 opens frmOTAOrderInput; the order number is read right after it
                ' returns, so the booking is saved by then.
                CallMember(f, "ButtonX3_Click", f.ButtonX3, EventArgs.Empty)
                strOrderNo = f.m_strOrderNo
            End Sub)
        Dim o As DataRowCollection = Rows("SELECT Custom_Name,CheckInTime,BookCount FROM TR_Order_Inform WHERE Order_No='" & strOrderNo & "'")
        Assert.Equal(strName, o(0)("Custom_Name").ToString)
        ' The arrival date comes from the text, BookCount is 2, and the 标准间 line carries 2 rooms
        ' at 180.
        Assert.Equal(Today.AddDays(1), CDate(o(0)("CheckInTime")).Date)
        Assert.Equal(2, CInt(o(0)("BookCount")))
        Dim t As DataRowCollection = Rows("SELECT Room_Count,RoomPrice FROM TR_Book_RoomType WHERE Order_No='" & strOrderNo & "' AND Room_Type='标准间'")
        Assert.Equal(2, CInt(t(0)("Room_Count")))
        Assert.Equal(180.0, CDbl(t(0)("RoomPrice")))
    End Sub

    <Fact>
    Public Sub Booking_AnAgencyOrderArrivingInThePastIsRefused()
        EnsureRooms()
        Dim strBillNo As String = "FZ" & Now.ToString("MMddHHmmss") & "8", strRead As String = ""
        Dim blnTaken As Boolean = True
        ' The "?" start value means an action that never ran fails the empty-number assert.
        Dim strOrderNo As String = "?"
        InNewBookingEditor(
            Sub(f)
                WhenShown(Of frmOTAOrderInput)(
                    Sub(d)
                        d.TextBox1.Text = AgencyOrderText(strBillNo, NewGuest("旧"), Today.AddDays(-3))
                        ' This is read before any button, so the order number must be taken from
                        ' the text as soon as it is set.
                        strRead = d.TextBoxX0.Text
                        d.ComboBox1.Text = "标准间"
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                        ' and one leaving before it arrives (in three days, out tomorrow)
                        d.TextBox1.Text = AgencyOrderText(strBillNo, NewGuest("旧"), Today.AddDays(3)).Replace("~" & Today.AddDays(5).ToString("yyyy-MM-dd"), "~" & Today.AddDays(1).ToString("yyyy-MM-dd"))
                        CallMember(d, "ButtonX2_Click", d.ButtonX2, EventArgs.Empty)
                        d.ComboBox1.Text = "标准间"
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                        ' Taken means the dialog set its update flag or closed itself; neither may
                        ' happen for either text.
                        blnTaken = d.m_blnUpdateFlag OrElse Not d.Visible
                        d.Close()
                    End Sub)
                CallMember(f, "ButtonX3_Click", f.ButtonX3, EventArgs.Empty)
                strOrderNo = f.m_strOrderNo
            End Sub)
        Assert.Equal(strBillNo, strRead)
        Assert.False(blnTaken)
        ' Nothing was saved, so the editor ends with an empty order number.
        Assert.Equal("", strOrderNo)
    End Sub

    <Fact>
    Public Sub Booking_ItsSlipIsPreviewedAndPrinted()
        EnsureRooms()
        Dim strName As String = NewGuest("印")
        Dim strOrderNo As String = ""
        Dim lstShown As New List(Of String)
        Dim blnClosed As Boolean = False
        InNewBookingEditor(
            Sub(f)
                strOrderNo = SaveGuest(f, strName)
                WhenShown(Of frmRPTBook)(
                    Sub(p)
                        ' what the preview shows: the slip's values and its room-type lines
                        lstShown = p.CrystalReportViewer1.Controls.OfType(Of DataGridView).SelectMany(Function(g) g.Rows.Cast(Of DataGridViewRow)).SelectMany(Function(r) r.Cells.Cast(Of DataGridViewCell)).Select(Function(c) Convert.ToString(c.Value)).ToList
                        ' Button1 prints, and the viewer must no longer be visible afterwards.
                        CallMember(p, "Button1_Click", p.Button1, EventArgs.Empty)
                        blnClosed = Not p.Visible
                    End Sub)
                ' Button9 opens the slip of the booking saved above.
                CallMember(f, "Button9_Click", f.Button9, EventArgs.Empty)
            End Sub)
        Assert.Contains(strOrderNo, lstShown)
        Assert.Contains(strName, lstShown)
        Assert.True(blnClosed, String.Join(" | ", Messages))
    End Sub


    ''' <summary>The guests of order p_orderNo leave (全退房 in frmOrderConsume) and the bill is kept for later (离店未结).</summary>
    Private Shared Sub LeaveUnsettled(ByVal p_orderNo As String)
        WhenShown(Of frmOrderConsume)(
            Sub(c)
                ' The handler waits until the stay rows are listed and ButtonR2 (全退房) is enabled.
                Pump(Function() c.ListView1.Items.Count > 0 AndAlso c.ButtonR2.Enabled, 5000)
                MessageAnswer = DialogResult.Yes
                ' The settlement frmOrderReckon is registered before the checkout. Button3 (离店未结)
                ' keeps the bill open and must close the dialog; if it stays open, that is logged.
                WhenShown(Of frmOrderReckon)(Sub(r)
                                                 MessageAnswer = DialogResult.Yes
                                                 CallMember(r, "Button3_Click", r.Button3, EventArgs.Empty)
                                                 If r.Visible Then Messages.Add("test: frmOrderReckon stayed open") : r.Close()
                                             End Sub)
                CallMember(c, "ButtonR2_Click", c.ButtonR2, EventArgs.Empty)
                ' where checking out the last room did not open the settlement itself, the account's button does
                If CInt(Rows("SELECT SelRoomState FROM TR_Order_Inform WHERE Order_No='" & p_orderNo & "'")(0)(0)) <> 2 Then CallMember(c, "Button2_Click", c.Button2, EventArgs.Empty)
                ' OK is put back before the window closes, so its closing prompts get the usual
                ' answer.
                MessageAnswer = DialogResult.OK
                c.Close()
            End Sub)
        ' The handler is registered first, since this call returns only after frmOrderConsume has
        ' been closed.
        ShowOrderConsume(p_orderNo, "0", True)
    End Sub

    <Fact>
    Public Sub Booking_AGuestWhoLeftWithoutSettlingIsShownWhenBookedAgain()
        EnsureBookingRooms()
        Dim strName As String = NewGuest("欠")
        Assert.True(WalkIn("C102", strName, 1))
        ' The stay's order is found by the unique guest name.
        Dim strStay As String = Rows("SELECT Order_No FROM TR_Order_Room_List WHERE Man_Name='" & strName & "'")(0)(0).ToString
        Messages.Clear()
        LeaveUnsettled(strStay)
        ' A connection error while leaving would make the later asserts fail for an unclear
        ' reason, so it is checked here.
        Assert.DoesNotContain(Messages, Function(m) m.StartsWith("连接错误"))
        Dim lstListed As New List(Of String)
        InNewBookingEditor(
            Sub(f)
                ' A guest already in the history raises frmHisCustomSelOne first; it is closed so
                ' that the unsettled list follows.
                If Rows("SELECT ListNo FROM TR_His_Custom_Inform WHERE His_Name='" & strName & "'").Count > 0 Then WhenShown(Of frmHisCustomSelOne)(Sub(h) h.Close())
                WhenShown(Of frmCustomNoReckList)(
                    Sub(d)
                        lstListed = d.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.Trim).ToList
                        d.Close()
                    End Sub)
                f.TextBoxMB1.Text = strName
                ' Enter in the name box runs the lookup that raises both dialogs.
                CallMember(f, "TextBoxMB1_KeyDown", f.TextBoxMB1, New KeyEventArgs(Keys.Enter))
            End Sub)
        ' Exactly this stay is expected, since the name is unique.
        Assert.Equal({strStay}, lstListed)
    End Sub

    <Fact>
    Public Sub Booking_TheListsOtherTabsShowTheirBookings()
        EnsureBookingRooms()
        Dim strComing As String = NewBooking(NewGuest("到"), "C103"), strLate As String = "", strCancelled As String = ""
        InNewBookingEditor(
            Sub(f)
                ' An arrival time 30 minutes ago makes this booking one whose arrival time has
                ' passed.
                f.DateTimeMB1.Value = Now.AddMinutes(-30)
                strLate = SaveGuest(f, NewGuest("迟"))
            End Sub)
        InNewBookingEditor(
            Sub(f)
                strCancelled = SaveGuest(f, NewGuest("消"))
                MessageAnswer = DialogResult.Yes
                CallMember(f, "Button5_Click", f.Button5, EventArgs.Empty)
                MessageAnswer = DialogResult.OK
            End Sub)
        Dim strArrived As String = NewBooking(NewGuest("住"), "C104",
            Sub(f)
                f.SuperTabControl1.SelectedTabIndex = 1
                Pump(Function() f.ListViewA2.Items.Count > 0, 3000)
                f.ListViewA2.Items(0).Checked = True
                WhenShown(Of frmCheckInEdit)(Sub(c) c.Close())
                MessageAnswer = DialogResult.Yes
                CallMember(f, "ButtonR6_Click", f.ButtonR6, EventArgs.Empty)
                MessageAnswer = DialogResult.OK
            End Sub)
        Dim frmM As frmBookManage = CType(OpenFromMenu(GetType(frmBookManage)), frmBookManage)
        Dim lstTabs As New List(Of List(Of String))
        Dim strRoomsPut As String = ""
        ' Tabs 1-4 hold ListView2-ListView5; each tab is selected and pumped so its list loads
        ' before its order numbers are kept.
        For Each t In {Tuple.Create(1, frmM.ListView2), Tuple.Create(2, frmM.ListView3), Tuple.Create(3, frmM.ListView4), Tuple.Create(4, frmM.ListView5)}
            frmM.SuperTabControl1.SelectedTabIndex = t.Item1
            Pump()
            lstTabs.Add(t.Item2.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.Trim).ToList)
        Next
        ' the arrival's rooms already put on the booking (C103)
        strRoomsPut = frmM.ListView2.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = strComing).SubItems(6).Text
        frmM.Close()
        ' arriving today: both; arrival time passed (未到): the late one alone; cancelled; checked in
        Assert.Contains(strComing, lstTabs(0))
        Assert.Contains(strLate, lstTabs(0))
        Assert.Contains(strLate, lstTabs(1))
        Assert.DoesNotContain(strComing, lstTabs(1))
        ' SubItems(6) of the arriving booking shows "1", the one room put on it.
        Assert.Equal("1", strRoomsPut)
        Assert.Contains(strCancelled, lstTabs(2))
        Assert.Contains(strArrived, lstTabs(3))
    End Sub

#End Region

    ' ---- stays
#Region "Stay jobs in the check-in: rooms, rates, nights, slip, continued stay, room change, in-house orders"

    ''' <summary>The rooms G501-G514 (标准间) and H501-H504 (豪华间, 300), entered once through frmRoomInfromAdd (and frmRoomTypeEdit through SetupTests' helper).</summary>
    Private Shared Sub EnsureStayRooms()
        EnsureRooms()
        If Rows("SELECT ListNo FROM TR_Room_Inform WHERE Room_No='G501'").Count > 0 Then Exit Sub
        ' 豪华间 at 300 is added once, through SetupTests.
        If Rows("SELECT ListNo FROM TR_Room_Type WHERE Chain_No='" & Chain() & "' AND Room_Type='豪华间'").Count = 0 Then SetupTests.AddRoomType("豪华间", 300)
        ' G gets fourteen 标准间 rooms and H four 豪华间, both with 5 in TextBox2 and TextBox3, which
        ' gives G501-G514 and H501-H504.
        For Each t As Tuple(Of String, String, Integer) In {Tuple.Create("G", "标准间", 14), Tuple.Create("H", "豪华间", 4)}
            Dim frmR As New frmRoomInfromAdd
            frmR.Show()
            Pump()
            frmR.ComboBox1.SelectedIndex = 1
            frmR.ComboBox2.SelectedIndex = frmR.ComboBox2.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString.EndsWith("|" & t.Item2))
            frmR.TextBox1.Text = t.Item1
            frmR.TextBox2.Text = "5"
            frmR.TextBox3.Text = "5"
            frmR.TextBox4.Text = "1"
            frmR.TextBox5.Text = "1"
            frmR.TextBox6.Text = t.Item3.ToString
            frmR.TextBox7.Text = "2"
            CallMember(frmR, "ButtonX1_Click", frmR.ButtonX1, EventArgs.Empty)
            CallMember(frmR, "ButtonX3_Click", frmR.ButtonX3, EventArgs.Empty)
            Pump()
            frmR.Dispose()
        Next
        ' H504 being present shows that both passes of the loop saved.
        Assert.Equal(1, Rows("SELECT ListNo FROM TR_Room_Inform WHERE Room_No='H504'").Count)
    End Sub

    ''' <summary>The rooms K801-K804 (标准间) and L801-L802 (豪华间), entered once through frmRoomInfromAdd (SetupTests' helper).</summary>
    Private Shared Sub EnsureMoreStayRooms()
        EnsureStayRooms()
        If Rows("SELECT ListNo FROM TR_Room_Inform WHERE Room_No='K801'").Count > 0 Then Exit Sub
        ' The chain's first building by ListNo, trimmed, is the building AddRooms puts the rooms
        ' in.
        Dim strBuild As String = Rows("SELECT BuildName FROM TR_Build WHERE Chain_No='" & Chain() & "' ORDER BY ListNo")(0)(0).ToString.Trim
        ' The two 8s go with the floor-8 numbers K801-K804 and L801-L802.
        SetupTests.AddRooms(strBuild, "标准间", "K", 8, 8, 4)
        SetupTests.AddRooms(strBuild, "豪华间", "L", 8, 8, 2)
    End Sub

    ''' <summary>
    ''' The walk-in check-in of p_room for p_name (frmCheckInEdit through ShowCheckInEdit): p_before
    ''' runs on the filled form, then it is saved (F1) and p_after runs on the saved stay.
    ''' </summary>
    Private Shared Sub InStay(ByVal p_room As String, ByVal p_name As String, ByVal p_before As Action(Of frmCheckInEdit), ByVal p_after As Action(Of frmCheckInEdit))
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                ' The handler waits for LabelR1 to name the room, as WalkIn does, and enters one
                ' night.
                Pump(Function() f.LabelR1.Text.Contains(p_room), 5000)
                f.TextBoxM1.Text = p_name
                f.TextBoxM4.Text = "13800000000"
                f.TextBox1.Text = "1"
                ' p_before runs on the filled form before the save, so changes it makes are saved
                ' with the stay.
                If p_before IsNot Nothing Then p_before(f)
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                Pump()
                ' p_after runs after the save with the form still open, so it can use buttons that
                ' need a saved stay.
                If p_after IsNot Nothing Then p_after(f)
                f.Close()
            End Sub)
        ' Messages are cleared after registering and before the form opens, so they hold only what
        ' this check-in reports.
        Messages.Clear()
        ' The result is not returned; callers check the stay through StayRow.
        ShowCheckInEdit("", "", p_room, True, "", False)
    End Sub

    Private Shared Function StayRow(ByVal p_room As String) As DataRow
        ' Billed state 2 marks the in-house stay, and exactly one is required: the assert fails
        ' when the room has none or several.
        Dim r As DataRowCollection = Rows("SELECT ListNo,Order_No,RoomPrice,Sited_Days,Cancel_Date,AddNextFlag,Room_Type FROM TR_Order_Room_List WHERE Room_No='" & p_room & "' AND Room_BillState=2")
        Assert.Equal(1, r.Count)
        Return r(0)
    End Function

    ''' <summary>Selects p_rooms in the open room picker (frmSelRoomView) and presses OK.</summary>
    Private Shared Sub PickRooms(ByVal d As frmSelRoomView, ByVal ParamArray p_rooms() As String)
        ' Tiles are marked as selected directly rather than clicked. RefreshSelRoomCount then
        ' brings the dialog's own count in line before Button2 confirms.
        For Each s As RoomSuit In d.RoomView.Controls.OfType(Of RoomSuit)()
            If p_rooms.Contains(Trim(s.m_strRoomNo)) Then s.m_blnIsSelected = True
        Next
        CallMember(d, "RefreshSelRoomCount")
        CallMember(d, "Button2_Click", d.Button2, EventArgs.Empty)
        If d.Visible Then d.Close()
    End Sub

    <Fact>
    Public Sub Stay_MoreRoomsArePickedIntoTheStay()
        EnsureStayRooms()
        InStay("G501", NewGuest("排"), Nothing,
            Sub(f)
                ' ButtonR1 on a saved stay opens frmSelRoomView, where G502 is picked.
                WhenShown(Of frmSelRoomView)(Sub(d) PickRooms(d, "G502"))
                CallMember(f, "ButtonR1_Click", f.ButtonR1, EventArgs.Empty)
            End Sub)
        ' G502 must end up in G501's order, with billed state 1 or 2.
        Assert.Equal(StayRow("G501")("Order_No").ToString, Rows("SELECT Order_No FROM TR_Order_Room_List WHERE Room_No='G502' AND Room_BillState IN (1,2)")(0)("Order_No").ToString)
    End Sub

    <Fact>
    Public Sub Stay_RateCodeChosenFromTheRateList()
        EnsureStayRooms()
        ' The unique name serves as the rate code.
        Dim strRate As String = NewGuest("R")
        Dim frmL As Form = OpenFromMenu(GetType(frmRoomRateList))
        WhenShown(Of frmRoomRateEdit)(
            Sub(d)
                ' The 标准间 node is selected by the text of its first cell.
                For i As Integer = 0 To d.ComboTree1.Nodes.Count - 1
                    If d.ComboTree1.Nodes(i).Cells(0).Text = "标准间" Then d.ComboTree1.SelectedIndex = i
                Next
                d.TextBox1.Text = strRate
                d.TextBox2.Text = "协议价"
                d.TextBox3.Text = "210"
                d.Button1.PerformClick()
            End Sub)
        ' ButtonX1 of the rate list opens frmRoomRateEdit for a new rate at 210.
        CallMember(frmL, "ButtonX1_Click", frmL, EventArgs.Empty)
        frmL.Close()
        Dim strShown As String = ""
        InStay("G503", NewGuest("价"),
            Sub(f)
                WhenShown(Of frmRoomRateSelList)(
                    Sub(d)
                        d.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = strRate).Selected = True
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                ' ButtonX2 opens the rate list; LabelR5 then shows the chosen code and TextBox2
                ' its price.
                CallMember(f, "ButtonX2_Click", f.ButtonX2, EventArgs.Empty)
                strShown = f.LabelR5.Text & "|" & f.TextBox2.Text
            End Sub, Nothing)
        Assert.Equal(strRate & "|210", strShown)
        ' The saved stay keeps the rate's 210.
        Assert.Equal(210.0, CDbl(StayRow("G503")("RoomPrice")))
    End Sub

    <Fact>
    Public Sub Stay_PriceChangedWithAManagersPasswordWithinHisGroupsRange()
        EnsureStayRooms()
        Dim strShown As String = ""
        Dim blnRefused As Boolean = False
        InStay("G504", NewGuest("改"),
            Sub(f)
                WhenShown(Of frmRoomPriceSet)(
                    Sub(d)
                        ' The administrator's login is what authorises the price change.
                        d.ComboBox2.Text = AdminUser
                        d.TextBox1.Text = AdminPassword
                        d.TextBox2.Text = "190"
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                        ' Refused means the dialog stayed open without setting its update flag.
                        blnRefused = d.Visible AndAlso Not d.m_blnUpdateFlag
                        d.TextBox2.Text = "220"
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                        If d.Visible Then d.Close()
                    End Sub)
                ' Button13 opens frmRoomPriceSet, and TextBox2 afterwards shows the price the
                ' dialog set.
                CallMember(f, "Button13_Click", f.Button13, EventArgs.Empty)
                strShown = f.TextBox2.Text
            End Sub, Nothing)
        ' the administrators' group may go from 100% to 100% of the rack price (220)
        Assert.True(blnRefused)
        Assert.Equal("220", strShown)
        Assert.Equal(220.0, CDbl(StayRow("G504")("RoomPrice")))
    End Sub

    <Fact>
    Public Sub Stay_NightsSetInTheDaysDialogMoveTheDeparture()
        EnsureStayRooms()
        Dim datBefore, datAfter As Date
        InStay("G505", NewGuest("天"),
            Sub(f)
                ' This is the departure with the one night InStay entered.
                datBefore = f.DateTime4.Value
                WhenShown(Of frmCheckInEditDays)(
                    Sub(d)
                        d.IntegerInput1.Value = 3
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                ' LabelX5 opens the days dialog. Going from 1 to 3 nights moves the departure two
                ' days further: arrival+1 becomes arrival+3.
                CallMember(f, "LabelX5_Click", f.LabelX5, EventArgs.Empty)
                datAfter = f.DateTime4.Value
            End Sub, Nothing)
        Assert.Equal(datBefore.AddDays(2), datAfter)
        Dim r As DataRow = StayRow("G505")
        Assert.Equal(3, CInt(r("Sited_Days")))
        ' Sited_Days and Cancel_Date must follow the dialog's value.
        Assert.Equal(datAfter.Date, CDate(r("Cancel_Date")).Date)
    End Sub

    <Fact>
    Public Sub Stay_DayPriceAndLongStayInThePricePlan()
        EnsureStayRooms()
        Dim datDay As Date
        Dim dblDay As Double
        Dim strTotal As String = ""
        InStay("G506", NewGuest("长"), Nothing,
            Sub(f)
                WhenShown(Of frmCheckInEditPriceList)(
                    Sub(d)
                        WhenShown(Of frmCheckInEditPriceEdit)(
                            Sub(e)
                                ' The next day's price is set to 150, and that day is kept for the
                                ' query below.
                                e.DateTime1.Value = e.DateTime1.Value.AddDays(1)
                                e.TextBox2.Text = "150"
                                datDay = e.DateTime1.Value.Date
                                CallMember(e, "Button1_Click", e.Button1, EventArgs.Empty)
                                If e.Visible Then e.Close()
                            End Sub)
                        ' Button1 of the price list opens the day-price editor registered just
                        ' above.
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                        ' The day's row is found by the stay's list number and the hotel day
                        ' written as yyyy-MM-dd.
                        dblDay = CDbl(Rows("SELECT RoomPrice FROM TR_Order_RoomPrice_List WHERE BListNo=" & d.m_strBListNo & " AND HotelDay='" & datDay.ToString("yyyy-MM-dd") & "'")(0)("RoomPrice"))
                        WhenShown(Of frmCheckInEditRoomLong)(
                            Sub(e)
                                ' Five days from the start at 1000 in total; LabelT2 shows the
                                ' split before Button1, answered Yes, saves it.
                                e.DateTime2.Value = e.DateTime1.Value.AddDays(5)
                                e.TextBox4.Text = "1000"
                                strTotal = e.LabelT2.Text
                                MessageAnswer = DialogResult.Yes
                                CallMember(e, "Button1_Click", e.Button1, EventArgs.Empty)
                                MessageAnswer = DialogResult.OK
                                If e.Visible Then e.Close()
                            End Sub)
                        ' ButtonX11 opens the long-stay dialog registered above.
                        CallMember(d, "ButtonX11_Click", d.ButtonX11, EventArgs.Empty)
                        If d.Visible Then d.Close()
                    End Sub)
                ' ButtonX9 of the saved stay opens its price list.
                CallMember(f, "ButtonX9_Click", f.ButtonX9, EventArgs.Empty)
            End Sub)
        Dim r As DataRow = StayRow("G506")
        Assert.Equal(150.0, dblDay)
        ' 1000 over 5 nights: 200 a night, the first night takes the remainder
        Assert.Equal("首日房租：200 以后 200/天", strTotal)
        Assert.Equal(200.0, CDbl(r("RoomPrice")))
        ' The departure must lie five days from today, as the long stay set it.
        Assert.Equal(Now.Date.AddDays(5), CDate(r("Cancel_Date")).Date)
    End Sub

    <Fact>
    Public Sub Stay_RegistrationSlipShowsTheGuestAndRoom()
        EnsureStayRooms()
        Dim strName As String = NewGuest("单")
        Dim strText As String = ""
        InStay("G507", strName, Nothing,
            Sub(f)
                WhenShown(Of frmRPTCheckIn)(
                    Sub(d)
                        ' The handler waits until the viewer has a report before reading it.
                        Pump(Function() d.CrystalReportViewer1.ReportSource IsNot Nothing, 3000)
                        ' GetTextLines is reached by reflection on the report source, and its
                        ' lines are joined with line feeds for the Contains checks.
                        strText = String.Join(vbLf, CType(CallMember(d.CrystalReportViewer1.ReportSource, "GetTextLines"), IEnumerable(Of String)))
                        d.Close()
                    End Sub)
                ' Button11 prints the registration slip.
                CallMember(f, "Button11_Click", f.Button11, EventArgs.Empty)
            End Sub)
        Assert.Contains(strName, strText)
        Assert.Contains("G507", strText)
    End Sub

    <Fact>
    Public Sub Stay_ContinuedFromTheCheckInByTwoNights()
        EnsureStayRooms()
        Dim datOld As Date
        InStay("G508", NewGuest("续"), Nothing,
            Sub(f)
                ' The old departure is read after the save, from the stay row.
                datOld = CDate(StayRow("G508")("Cancel_Date"))
                WhenShown(Of frmOrderRoomNext)(
                    Sub(d)
                        d.IntegerInput1.Value = 2
                        MessageAnswer = DialogResult.Yes
                        ' Button1, answered Yes, continues the stay by the 2 nights entered.
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                        MessageAnswer = DialogResult.OK
                        If d.Visible Then d.Close()
                    End Sub)
                ' Button10 of the saved stay opens frmOrderRoomNext.
                CallMember(f, "Button10_Click", f.Button10, EventArgs.Empty)
            End Sub)
        Dim r As DataRow = StayRow("G508")
        ' 1 night plus 2 gives 3; AddNextFlag 1 marks the continuation, and the departure moves by
        ' 2 days.
        Assert.Equal(3, CInt(r("Sited_Days")))
        Assert.Equal(1, CInt(r("AddNextFlag")))
        Assert.Equal(datOld.Date.AddDays(2), CDate(r("Cancel_Date")).Date)
    End Sub

    <Fact>
    Public Sub Stay_GuestChangedInItsDocumentFromTheBoardIsSaved()
        EnsureMoreStayRooms()
        InStay("K801", NewGuest("档"), Nothing, Nothing)
        Dim strName As String = NewGuest("改")
        Dim strTitle As String = ""
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("在住房", BoardState(frm, "K801"))
        ' 单据资料: the stay's registration, the guest's name and phone changed and saved (F1)
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                Pump(Function() f.LabelR1.Text.Contains("K801"), 5000)
                ' The title 单据资料 shows that the menu opened the stay's document view.
                strTitle = f.Text
                f.TextBoxM1.Text = strName
                f.TextBoxM4.Text = "13700000001"
                ' PerformClick saves through the real button, as F1 would.
                f.Button1.PerformClick()
                Pump()
                f.Close()
            End Sub)
        Messages.Clear()
        ' 单据资料 opens the registration of the stay in the selected room.
        CallMember(frm, "单据资料MenuItem_Click", frm, EventArgs.Empty)
        frm.Close()
        Assert.Equal("单据资料", strTitle)
        ' No save failure may be reported, and the table must hold the new name and phone.
        Assert.DoesNotContain(Messages, Function(s) s.Contains("保存数据失败"))
        Dim r As DataRowCollection = Rows("SELECT Man_Name,Man_TelNo FROM TR_Order_Room_List WHERE Room_No='K801' AND Room_BillState=2")
        Assert.Equal(strName & "|13700000001", r(0)("Man_Name").ToString & "|" & r(0)("Man_TelNo").ToString)
    End Sub

    ''' <summary>On the board, selects p_from's stay and changes it to p_to through frmRoomChange (宾客换房).</summary>
    Private Shared Sub ChangeRoomOnBoard(ByVal p_from As String, ByVal p_to As String)
        Dim frm As frmRoomStateView = Board()
        Assert.Equal("在住房", BoardState(frm, p_from))
        WhenShown(Of frmRoomChange)(
            Sub(d)
                d.TextBox1.Text = p_to
                ' Enter in TextBox1 looks the target room up; ComboBox1 gives the reason, and
                ' Button1 makes the change.
                CallMember(d, "TextBox1_KeyDown", d.TextBox1, New KeyEventArgs(Keys.Enter))
                d.ComboBox1.Text = "客人要求"
                CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                If d.Visible Then d.Close()
            End Sub)
        ' 宾客换房 opens frmRoomChange for the selected stay.
        CallMember(frm, "宾客换房MenuItem_Click", frm, EventArgs.Empty)
        frm.Close()
    End Sub

    <Fact>
    Public Sub RoomChange_FromTheBoardMovesTheStay()
        EnsureStayRooms()
        InStay("G509", NewGuest("换"), Nothing, Nothing)
        Dim strListNo As String = StayRow("G509")("ListNo").ToString
        ChangeRoomOnBoard("G509", "G510")
        ' The same list number follows the guest to G510.
        Assert.Equal(strListNo, StayRow("G510")("ListNo").ToString)
        ' The old room becomes 5, the state 设置为脏房 also gives, and the new one 2; one change log
        ' row links them.
        Assert.Equal(5, RoomState("G509"))
        Assert.Equal(2, RoomState("G510"))
        Assert.Equal(1, Rows("SELECT ListNo FROM TR_RoomChange_List WHERE BListNo=" & strListNo & " AND OldRoomNo='G509' AND NewRoomNo='G510'").Count)
    End Sub

    <Fact>
    Public Sub RoomChange_ToAnOccupiedRoomIsRefused()
        EnsureStayRooms()
        InStay("G511", NewGuest("甲"), Nothing, Nothing)
        InStay("G512", NewGuest("乙"), Nothing, Nothing)
        Dim strListNo As String = StayRow("G511")("ListNo").ToString
        Messages.Clear()
        ChangeRoomOnBoard("G511", "G512")
        ' The refusal names the target's state; the stay keeps G511 and no change row is written.
        Assert.Contains(Messages, Function(s) s.Contains("在住房 不能换房"))
        Assert.Equal(strListNo, StayRow("G511")("ListNo").ToString)
        Assert.Equal(0, Rows("SELECT ListNo FROM TR_RoomChange_List WHERE BListNo=" & strListNo).Count)
    End Sub

    <Fact>
    Public Sub RoomChange_ToAnotherTypeTakesTheNewPriceAndPrintsTheSlip()
        EnsureStayRooms()
        Dim blnSlip As Boolean = False
        Dim blnAutoShow As Boolean = main_ParamList.m_blnChangeRoomAutoShowFlag
        ' The flag is switched on so that the change-room slip shows, and it is restored in
        ' Finally.
        main_ParamList.m_blnChangeRoomAutoShowFlag = True
        Try
            InStay("G513", NewGuest("升"), Nothing,
                Sub(f)
                    WhenShown(Of frmRoomChange)(
                        Sub(d)
                            ' H502 is typed without Enter. The price editor is registered inside,
                            ' before Button1, and the slip handler inside that.
                            d.TextBox1.Text = "H502"
                            WhenShown(Of frmRoomChangeEdit)(
                                Sub(e)
                                    e.TextBox1.Text = "280"
                                    WhenShown(Of frmRPTChangeRoom)(
                                        Sub(p)
                                            blnSlip = True
                                            p.Close()
                                        End Sub)
                                    CallMember(e, "Button1_Click", e.Button1, EventArgs.Empty)
                                    If e.Visible Then e.Close()
                                End Sub)
                            CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                            If d.Visible Then d.Close()
                        End Sub)
                    ' ButtonR4 of the saved stay opens frmRoomChange for it.
                    CallMember(f, "ButtonR4_Click", f.ButtonR4, EventArgs.Empty)
                End Sub)
        Finally
            main_ParamList.m_blnChangeRoomAutoShowFlag = blnAutoShow
        End Try
        Dim r As DataRow = StayRow("H502")
        Assert.Equal("豪华间", r("Room_Type").ToString.Trim)
        ' The stay takes the new type and the price typed in the price editor.
        Assert.Equal(280.0, CDbl(r("RoomPrice")))
        Assert.True(blnSlip)
    End Sub

    ' The new room typed and saved at once (no Enter, no leaving the box), the price dialog left
    ' without confirming: the stay takes the new room's price, not 0.
    <Fact>
    Public Sub RoomChange_SavedRightAfterTypingTheRoomTakesItsPrice()
        EnsureMoreStayRooms()
        ' M801 is added on demand for this fact alone.
        If Rows("SELECT ListNo FROM TR_Room_Inform WHERE Room_No='M801'").Count = 0 Then
            SetupTests.AddRooms(Rows("SELECT BuildName FROM TR_Build WHERE Chain_No='" & Chain() & "' ORDER BY ListNo")(0)(0).ToString.Trim, "标准间", "M", 8, 8, 1)
        End If
        InStay("M801", NewGuest("留"), Nothing,
            Sub(f)
                WhenShown(Of frmRoomChange)(
                    Sub(d)
                        d.TextBox1.Text = "L802"
                        d.ComboBox1.Text = "客人要求"
                        ' The price dialog is closed without confirming, which is the case this
                        ' fact covers.
                        WhenShown(Of frmRoomChangeEdit)(Sub(e) e.Close())
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                        If d.Visible Then d.Close()
                    End Sub)
                CallMember(f, "ButtonR4_Click", f.ButtonR4, EventArgs.Empty)
            End Sub)
        ' L802 is a 豪华间, whose price is 300.
        Assert.Equal(300.0, CDbl(StayRow("L802")("RoomPrice")))
    End Sub

    <Fact>
    Public Sub RoomChange_AtAnotherPriceIsInThePriceChangeReportAndTheStayTakesTheTypesRackPrice()
        EnsureMoreStayRooms()
        InStay("K802", NewGuest("调"), Nothing, Nothing)
        Dim strOrderNo As String = StayRow("K802")("Order_No").ToString.Trim
        ' 豪华间 (rack price 300) at 280 instead of the 标准间's 200
        WhenShown(Of frmRoomChangeEdit)(
            Sub(e)
                e.TextBox1.Text = "280"
                CallMember(e, "Button1_Click", e.Button1, EventArgs.Empty)
                If e.Visible Then e.Close()
            End Sub)
        ChangeRoomOnBoard("K802", "L801")
        ' 房价更改记录表 from the menu, for the new room
        Dim frm As Form = OpenFromMenu(GetType(frmReportRoomPriceList))
        ' OnLoad is protected on Form and is found through CallMember; it is called only when the
        ' form has no handle yet.
        If Not frm.IsHandleCreated Then CallMember(frm, "OnLoad", EventArgs.Empty)
        CType(frm, frmReportRoomPriceList).TextBox1.Text = "L801"
        CallMember(frm, "Button1_Click", frm, EventArgs.Empty)
        ' Only rows of this order are kept, with SubItems(4) and (5) as old and new price, written
        ' as old->new.
        Dim lstRows As List(Of String) = CType(frm, frmReportRoomPriceList).ListView1.Items.Cast(Of ListViewItem).Where(Function(i) i.SubItems(2).Text.Trim = strOrderNo).Select(Function(i) i.SubItems(4).Text & "->" & i.SubItems(5).Text).ToList
        frm.Close()
        Assert.Equal({"200->280"}, lstRows.ToArray)
        Dim r As DataRow = StayRow("L801")
        Assert.Equal(strOrderNo, r("Order_No").ToString.Trim)
        ' Room_Price of the stay row, not RoomPrice, must hold the type's 300.
        Assert.Equal(300.0, CDbl(Rows("SELECT Room_Price FROM TR_Order_Room_List WHERE ListNo=" & r("ListNo").ToString)(0)(0)))
    End Sub

    <Fact>
    Public Sub RoomUsePopup_ShowsTheBookingAndItsCancelKeepsTheRoomOff()
        EnsureStayRooms()
        Dim strOrderNo As String = NewBooking(NewGuest("订"), "G514")
        Dim blnListed As Boolean = False
        ' Yes holds for the whole check-in, so the cancel in the popup is confirmed; it is
        ' restored in Finally.
        MessageAnswer = DialogResult.Yes
        Try
            InStay("H501", NewGuest("丙"), Nothing,
                Sub(f)
                    WhenShown(Of frmSelRoomView)(
                        Sub(d)
                            ' frmRoomDisplayUsed appears when G514, held by the booking, is
                            ' picked; it must list that booking, and its Button1 cancels the pick.
                            WhenShown(Of frmRoomDisplayUsed)(
                                Sub(u)
                                    blnListed = u.ListView1.Items.Cast(Of ListViewItem).Any(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text.Trim = strOrderNo))
                                    CallMember(u, "Button1_Click", u.Button1, EventArgs.Empty)
                                End Sub)
                            PickRooms(d, "G514")
                        End Sub)
                    CallMember(f, "ButtonR1_Click", f.ButtonR1, EventArgs.Empty)
                End Sub)
        Finally
            MessageAnswer = DialogResult.OK
        End Try
        Assert.True(blnListed)
        ' G514 must not have joined H501's order.
        Assert.Equal(0, Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Room_No='G514' AND Order_No='" & StayRow("H501")("Order_No").ToString & "'").Count)
    End Sub

    <Fact>
    Public Sub InHouseOrders_ListTheStayAndOpenIt()
        EnsureStayRooms()
        InStay("H504", NewGuest("住"), Nothing, Nothing)
        Dim strOrderNo As String = StayRow("H504")("Order_No").ToString.Trim
        Dim frm As frmSitedManage = CType(OpenFromMenu(GetType(frmSitedManage)), frmSitedManage)
        Assert.NotNull(frm)
        ' Tab 1 and ButtonX1 load the in-house orders into ListView2.
        frm.SuperTabControl1.SelectedTabIndex = 1
        CallMember(frm, "ButtonX1_Click", frm.ButtonX1, EventArgs.Empty)
        Pump()
        Dim itm As ListViewItem = frm.ListView2.Items.Cast(Of ListViewItem).FirstOrDefault(Function(i) i.Text.Trim = strOrderNo)
        Assert.NotNull(itm)
        ' Only the stay's row is selected, so ButtonX4 opens that stay.
        For Each i As ListViewItem In frm.ListView2.Items
            i.Selected = (i Is itm)
        Next
        Dim strShown As String = ""
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                Pump(Function() f.LabelR1.Text.Contains("H504"), 5000)
                strShown = f.LabelR1.Text
                f.Close()
            End Sub)
        ' ButtonX4 opens the registration registered above.
        CallMember(frm, "ButtonX4_Click", frm.ButtonX4, EventArgs.Empty)
        frm.Close()
        Assert.Contains("H504", strShown)
    End Sub

    <Fact>
    Public Sub InHouseOrders_ListsFollowAResizeOnEveryTab()
        Dim frm As frmSitedManage = CType(OpenFromMenu(GetType(frmSitedManage)), frmSitedManage)
        ' Normal state is set so that the Size set below takes effect.
        frm.WindowState = FormWindowState.Normal
        ' each tab's panel, its group box and its list: the box fills the panel, the list the box less 3
        Dim objTabs As Control()() = {New Control() {frm.SuperTabControlPanel1, frm.GroupBox2, frm.ListView1},
                                      New Control() {frm.SuperTabControlPanel2, frm.GroupBox3, frm.ListView2},
                                      New Control() {frm.SuperTabControlPanel3, frm.GroupBox4, frm.ListView3},
                                      New Control() {frm.SuperTabControlPanel4, frm.GroupBox5, frm.ListView4},
                                      New Control() {frm.SuperTabControlPanel5, frm.GroupBox7, frm.ListView5}}
        Dim lstFit As New List(Of String)
        For i As Integer = 0 To 4
            frm.SuperTabControl1.SelectedTabIndex = i
            Pump()
            ' the window resized while the tab is shown
            frm.Size = New Drawing.Size(1000 + 40 * i, 520 + 20 * i)
            Pump()
            Dim p As Control = objTabs(i)(0), g As Control = objTabs(i)(1), lv As Control = objTabs(i)(2)
            ' The right and bottom gaps are recorded as panel to box and box to list.
            lstFit.Add(i & ": " & (p.Width - g.Right) & "," & (p.Height - g.Bottom) & "," & (g.Width - lv.Right) & "," & (g.Height - lv.Bottom))
        Next
        frm.Close()
        Assert.Equal({"0: 0,0,3,3", "1: 0,0,3,3", "2: 0,0,3,3", "3: 0,0,3,3", "4: 0,0,3,3"}, lstFit.ToArray())
    End Sub

    ' The ID card of the stay's first co-resident (同住1), read from the room list's menu, goes to
    ' the 同住1 columns and leaves the main guest's ID type as it was.
    <Fact>
    Public Sub Stay_CoResidentIDCardIsReadIntoItsOwnColumns()
        EnsureStayRooms()
        InStay("H503", NewGuest("证"), Nothing, Nothing)
        Dim strBListNo As String = StayRow("H503")("ListNo").ToString
        ' The main guest's ID type is set to 护照 and 同住1's cleared directly, so a reading that
        ' wrote the main columns would show.
        Assert.True(RunCommSql("UPDATE TR_Order_Room_List SET Man_IDType='护照',Man_IDTypeA='' WHERE ListNo=" & strBListNo, False))
        ' The card data sits in the program folder, one key=value per line, in UTF-8.
        Dim strFile As String = IO.Path.Combine(main_ParamList.m_strAppPath, "IDCard.txt")
        IO.File.WriteAllLines(strFile, {"Name=李四", "Sex=女", "Nation=汉", "Address=某市某路2号", "IDNo=110101198502031234", "Issuer=某市公安局", "Birth=1985-02-03", "ValidFrom=2016-01-01", "ValidTo=2036-01-01"}, Text.Encoding.UTF8)
        Dim strKeepType As String = main_ParamList.m_strManIDCardType
        ' The reader type is switched for this check-in only; the setting is restored and the file
        ' deleted in Finally.
        main_ParamList.m_strManIDCardType = "华视CVR100UD"
        Try
            WhenShown(Of frmCheckInEdit)(
                Sub(f)
                    Pump(Function() f.LabelR1.Text.Contains("H503"), 5000)
                    ' Tab 2's ListView1 row whose Tag is the stay's list number is selected.
                    f.SuperTabControl1.SelectedTabIndex = 2
                    Pump()
                    f.ListView1.Items.Cast(Of ListViewItem).First(Function(i) CStr(i.Tag) = strBListNo).Selected = True
                    WhenShown(Of frmManIDReader)(
                        Sub(d)
                            ' The handler waits until the reader has shown data in LabelT4, then
                            ' Button1 accepts it.
                            Pump(Function() d.LabelT4.Text.Length > 0, 5000)
                            d.Button1.PerformClick()
                            If d.Visible Then d.Close()
                        End Sub)
                    ' This menu item reads the card for 同住1.
                    CallMember(f, "读身份证同住1ToolStripMenuItem_Click", f, EventArgs.Empty)
                    f.Close()
                End Sub)
            ' The existing stay is opened by its order and list number, with False, instead of as
            ' a new walk-in.
            ShowCheckInEdit(StayRow("H503")("Order_No").ToString, strBListNo, "H503", False, "", False)
        Finally
            main_ParamList.m_strManIDCardType = strKeepType
            IO.File.Delete(strFile)
        End Try
        Dim r As DataRow = Rows("SELECT Man_IDType,Man_IDTypeA,Man_NameA FROM TR_Order_Room_List WHERE ListNo=" & strBListNo)(0)
        Assert.Equal({"护照", "身份证", "李四"}, {r("Man_IDType").ToString, r("Man_IDTypeA").ToString, r("Man_NameA").ToString})
    End Sub

#End Region

    ' ---- guest history
    <Fact>
    Public Sub GuestHistory_EachCheckOutGoesIntoTheGuestsRecord()
        EnsureBookingRooms()
        ' The ID is 14 fixed characters plus minutes and seconds, 18 in all, so it changes every
        ' second within an hour.
        Dim strName As String = NewGuest("史"), strID As String = "11010119850101" & Now.ToString("mmss")
        Dim lstStays As New List(Of String)
        For Each strRoom As String In {"C105", "C106"}
            ' Each stay is registered with the same name and ID and then left unsettled.
            InStay(strRoom, strName, Sub(f) f.TextBoxM2.Text = strID, Nothing)
            ' Inserting at 0 keeps the newest order first.
            lstStays.Insert(0, StayRow(strRoom)("Order_No").ToString.Trim)
            LeaveUnsettled(lstStays(0))
            ' the first checkout adds the guest's record from the stay, the second finds it
            Assert.Equal(1, Rows("SELECT ListNo FROM TR_His_Custom_Inform WHERE His_IDNo='" & strID & "' AND His_Name='" & strName & "'").Count)
        Next
        ' 客史档案管理: the record's stays (修改 → 3.消费记录) and its count, with no 刷新统计
        Dim frm As frmHisCustom = CType(OpenFromMenu(GetType(frmHisCustom)), frmHisCustom)
        ' The record's ListNo finds its row in the list through the row's Tag.
        Dim strH As String = Rows("SELECT ListNo FROM TR_His_Custom_Inform WHERE His_IDNo='" & strID & "'")(0)(0).ToString
        frm.ListView1.Items.Cast(Of ListViewItem)().First(Function(x) Trim(CStr(x.Tag)) = strH).Selected = True
        Dim lstListed As New List(Of String), strCount As String = ""
        WhenShown(Of frmHisCustomEdit)(
            Sub(f)
                ' The handler waits for more than one row, so both stays are loaded.
                Pump(Function() f.ListView1.Items.Count > 1, 3000)
                lstListed = f.ListView1.Items.Cast(Of ListViewItem).Select(Function(i) i.Text.Trim).ToList
                strCount = f.LabelT3.Text.Trim
                f.Close()
            End Sub)
        ' ButtonX4 (修改) opens frmHisCustomEdit for the selected record.
        CallMember(frm, "ButtonX4_Click", frm, EventArgs.Empty)
        frm.Close()
        Assert.Equal(lstStays, lstListed)
        ' The editor's count must read 2 without 刷新统计 having been run.
        Assert.Equal("2", strCount)
    End Sub

End Class
