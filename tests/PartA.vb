' Part A — front desk: room-status board, walk-in check-in, bookings, in-house orders, guest search.
' Each test starts behind the licence check (ProgramSession) and opens the job's form as the program
' does: root forms from frmMain's menu, the check-in through mdlPublic.ShowCheckInEdit.
Imports System.Reflection

Public Class PartATests

    ''' <summary>Runs p_act on the first shown form of type T (a dialog the program opens modally).</summary>
    Private Shared Sub WhenShown(Of T As Form)(ByVal p_act As Action(Of T), Optional ByVal p_except As Form = Nothing)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick,
            Sub()
                For Each frm As Form In Application.OpenForms
                    If TypeOf frm Is T AndAlso frm.Visible AndAlso frm IsNot p_except AndAlso TypeOf frm IsNot frmMain Then
                        tmr.Stop()
                        tmr.Dispose()
                        Try
                            p_act(CType(frm, T))
                        Catch ex As Exception
                            Messages.Add("test: " & ex.Message)
                            frm.Close()
                        End Try
                        Exit For
                    End If
                Next
            End Sub
        tmr.Start()
    End Sub

    Private Shared Function CallMember(ByVal p_obj As Object, ByVal p_name As String, ByVal ParamArray p_args() As Object) As Object
        Dim mi As MethodInfo = p_obj.GetType().GetMethod(p_name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        Return mi.Invoke(p_obj, p_args)
    End Function

    Private Shared Function Rows(ByVal p_sql As String) As DataRowCollection
        Dim ds As DataSet = GetDateSet(p_sql, True, False)
        Assert.NotNull(ds)
        Return ds.Tables(0).Rows
    End Function

    Private Shared Function Chain() As String
        Return Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
    End Function

    ''' <summary>
    ''' A building (frmBuildEdit), the room type 标准间 at 200 (frmRoomTypeEdit) and the rooms A101-A106
    ''' (frmRoomInfromAdd), each entered through the program's setup dialog, once.
    ''' </summary>
    Private Shared Sub EnsureRooms()
        ProgramSession.Start()
        If Rows("SELECT a.ListNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Chain() & "' AND a.Room_No='A101'").Count > 0 Then Exit Sub
        If Rows("SELECT ListNo FROM TR_Build WHERE Chain_No='" & Chain() & "'").Count = 0 Then
            Dim frmB As New frmBuildEdit
            frmB.m_blnNewFlag = True
            frmB.Show()
            Pump()
            frmB.TextBoxItem1.Text = "一号楼"
            CallMember(frmB, "ButtonItem1_Click", frmB, EventArgs.Empty)
            frmB.Dispose()
        End If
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
            frmT.Button1.PerformClick()
            Pump()
            frmT.Dispose()
        End If
        Dim frmR As New frmRoomInfromAdd
        frmR.Show()
        Pump()
        frmR.ComboBox1.SelectedIndex = 1
        frmR.ComboBox2.SelectedIndex = frmR.ComboBox2.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString.EndsWith("|标准间"))
        frmR.TextBox1.Text = "A"
        frmR.TextBox5.Text = "1"
        frmR.TextBox6.Text = "6"
        frmR.TextBox7.Text = "2"
        CallMember(frmR, "ButtonX1_Click", frmR.ButtonX1, EventArgs.Empty)
        Assert.Equal(6, frmR.ListView1.Items.Count)
        CallMember(frmR, "ButtonX3_Click", frmR.ButtonX3, EventArgs.Empty)
        Pump()
        frmR.Dispose()
        Assert.Equal(6, Rows("SELECT a.ListNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Chain() & "' AND b.Room_Type='标准间' AND a.Room_No LIKE 'A1%'").Count)
    End Sub

    ''' <summary>Checks guest p_name into room p_room through frmCheckInEdit as a walk-in, p_nights nights; returns ShowCheckInEdit's result.</summary>
    Private Shared Function WalkIn(ByVal p_room As String, ByVal p_name As String, ByVal p_nights As Integer) As Boolean
        WhenShown(Of frmCheckInEdit)(
            Sub(f)
                Pump(Function() f.LabelR1.Text.Contains(p_room), 5000)
                f.TextBoxM1.Text = p_name
                f.TextBoxM4.Text = "13800000000"
                f.TextBox1.Text = p_nights.ToString
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                Pump()
                f.Close()
            End Sub)
        Return ShowCheckInEdit("", "", p_room, True, "", False)
    End Function

    <Fact>
    Public Sub CheckIn_WalkInIsSavedAndRoomBecomesOccupied()
        EnsureRooms()
        Messages.Clear()
        Assert.True(WalkIn("A101", "张三", 2), String.Join(" | ", Messages))
        Dim r As DataRowCollection = Rows("SELECT Order_No,Man_Name,RoomPrice,Sited_Days,Man_TelNo FROM TR_Order_Room_List WHERE Room_No='A101'")
        Assert.Equal(1, r.Count)
        Assert.Equal("张三", r(0)("Man_Name").ToString)
        ' no default rate code: the room type's walk-in price (200), not its rack price (220)
        Assert.Equal(200.0, CDbl(r(0)("RoomPrice")))
        Assert.Equal("13800000000", r(0)("Man_TelNo").ToString)
        Assert.Equal(2, CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='A101'")(0)("Room_State")))
        ' the first price of the stay is logged (TR_AddRoomPriceList)
        Assert.Equal(1, Rows("SELECT BListNo FROM TR_RoomPrice_List WHERE Room_No='A101'").Count)
    End Sub

    <Fact>
    Public Sub CheckIn_NoNameIsRefusedAndNothingIsWritten()
        EnsureRooms()
        Messages.Clear()
        WalkIn("A106", "", 1)
        Assert.Contains(Messages, Function(s) s.Contains("请输入宾客名称"))
        Assert.Equal(0, Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Room_No='A106'").Count)
        Assert.Equal(0, CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='A106'")(0)("Room_State")))
    End Sub

#Region "Bookings, room change, in-house orders"

    Private Shared m_intSeqA5 As Integer

    ''' <summary>A guest name no other test uses.</summary>
    Private Shared Function NewGuest(ByVal p_prefix As String) As String
        m_intSeqA5 += 1
        Return p_prefix & Now.ToString("HHmmss") & m_intSeqA5.ToString
    End Function

    ''' <summary>The rooms B101-B106 of 标准间 (frmRoomInfromAdd), once, for the bookings and room changes.</summary>
    Private Shared Sub EnsureMoreRooms()
        EnsureRooms()
        If Rows("SELECT ListNo FROM TR_Room_Inform WHERE Room_No='B101'").Count > 0 Then Exit Sub
        Dim frmR As New frmRoomInfromAdd
        frmR.Show()
        Pump()
        frmR.ComboBox1.SelectedIndex = 1
        frmR.ComboBox2.SelectedIndex = frmR.ComboBox2.Items.Cast(Of Object).ToList.FindIndex(Function(o) o.ToString.EndsWith("|标准间"))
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
        Dim strOrderNo As String = ""
        Dim frmM As Form = OpenFromMenu(GetType(frmBookManage))
        WhenShown(Of frmBookEdit)(
            Sub(f)
                Pump(Function() f.ListView1.Items.Count > 1, 5000)
                f.TextBoxMB1.Text = p_name
                f.TextBoxMB2.Text = p_name
                f.TextBoxMB3.Text = "13900000000"
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                strOrderNo = f.m_strOrderNo
                f.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = "标准间").Selected = True
                WhenShown(Of frmBookSetRoomCount)(
                    Sub(d)
                        d.TextBox4.Text = "1"
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                CallMember(f, "Button3_Click", f.Button3, EventArgs.Empty)
                WhenShown(Of frmBookSelRoomList)(
                    Sub(d)
                        d.ListView1.Items.Cast(Of ListViewItem).First(Function(i) i.Text.Trim = p_room).Checked = True
                        CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
                    End Sub)
                CallMember(f, "ButtonR0_Click", f.ButtonR0, EventArgs.Empty)
                Pump()
                If p_act IsNot Nothing Then p_act(f)
                f.Close()
            End Sub)
        CallMember(frmM, "ButtonX6_Click", frmM, EventArgs.Empty)
        frmM.Close()
        Return strOrderNo
    End Function

    <Fact>
    Public Sub Booking_NewWithARoomFromTheBookingList()
        EnsureMoreRooms()
        Messages.Clear()
        Dim strName As String = NewGuest("订")
        Dim strOrderNo As String = NewBooking(strName, "B101")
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

    <Fact>
    Public Sub Booking_EditedAndCancelledInItsEditor()
        EnsureMoreRooms()
        Dim intRoomState As Integer = -1
        Dim strOrderNo As String = NewBooking(NewGuest("改"), "B102",
            Sub(f)
                intRoomState = CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='B102'")(0)("Room_State"))
                f.TextBoxMB3.Text = "13911112222"
                CallMember(f, "Button1_Click", f.Button1, EventArgs.Empty)
                MessageAnswer = DialogResult.Yes
                CallMember(f, "Button5_Click", f.Button5, EventArgs.Empty)
                MessageAnswer = DialogResult.OK
            End Sub)
        Assert.Equal(1, intRoomState)
        Dim o As DataRowCollection = Rows("SELECT Order_State,Book_LinkTel FROM TR_Order_Inform WHERE Order_No='" & strOrderNo & "'")
        Assert.Equal("13911112222", o(0)("Book_LinkTel").ToString)
        Assert.Equal(2, CInt(o(0)("Order_State")))
        Assert.Equal(0, CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='B102'")(0)("Room_State")))
    End Sub

    <Fact>
    Public Sub Booking_ItsRoomIsCheckedIn()
        EnsureMoreRooms()
        Dim strOrderNo As String = NewBooking(NewGuest("接"), "B103",
            Sub(f)
                f.SuperTabControl1.SelectedTabIndex = 1
                Pump(Function() f.ListViewA2.Items.Count > 0, 3000)
                For Each i As ListViewItem In f.ListViewA2.Items
                    i.Checked = True
                Next
                ' the room's registration opens after the check-in; it is closed as it stands
                WhenShown(Of frmCheckInEdit)(Sub(c) c.Close())
                MessageAnswer = DialogResult.Yes
                CallMember(f, "ButtonR6_Click", f.ButtonR6, EventArgs.Empty)
                MessageAnswer = DialogResult.OK
            End Sub)
        Assert.Equal(1, CInt(Rows("SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & strOrderNo & "'")(0)("Order_State")))
        Assert.Equal(2, CInt(Rows("SELECT Room_BillState FROM TR_Order_Room_List WHERE Order_No='" & strOrderNo & "'")(0)("Room_BillState")))
        Assert.Equal(2, CInt(Rows("SELECT Room_State FROM TR_Room_Inform WHERE Room_No='B103'")(0)("Room_State")))
    End Sub

    <Fact>
    Public Sub Booking_ReminderAtAWalkInOfTheSameGuestCanStopIt()
        EnsureMoreRooms()
        Dim strName As String = NewGuest("醒")
        Dim strOrderNo As String = NewBooking(strName, "B104")
        Dim blnShown As Boolean = False
        WhenShown(Of frmRoomDisplayBook)(
            Sub(d)
                blnShown = d.ListView1.Items.Cast(Of ListViewItem).Any(Function(i) i.Text.Trim = strOrderNo)
                CallMember(d, "Button1_Click", d.Button1, EventArgs.Empty)
            End Sub)
        Assert.False(WalkIn("B105", strName, 1))
        Assert.True(blnShown)
        Assert.Equal(0, Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Room_No='B105'").Count)
    End Sub

#End Region

    <Fact>
    Public Sub GuestSearch_FindsTheStayByNameAndByPhone()
        EnsureRooms()
        If Rows("SELECT ListNo FROM TR_Order_Room_List WHERE Man_Name='王五'").Count = 0 Then Assert.True(WalkIn("A103", "王五", 1))
        Dim intByName As Integer = -1, intByPhone As Integer = -1, intShort As Integer = -1
        WhenShown(Of frmOrderFindMan)(
            Sub(f)
                f.TextBoxX1.Text = "王五"
                f.ButtonX1.PerformClick()
                intByName = f.ListView2.Items.Cast(Of ListViewItem).Count(Function(i) i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Any(Function(s) s.Text.Trim = "A103"))
                f.TextBoxX1.Text = "1380000"
                f.ButtonX1.PerformClick()
                intByPhone = f.ListView2.Items.Count
                ' fewer than two characters do not search
                f.TextBoxX1.Text = "王"
                f.ButtonX1.PerformClick()
                intShort = f.ListView2.Items.Count
                f.Close()
            End Sub)
        OpenFromMenu(GetType(frmOrderFindMan), True)
        Assert.Equal(1, intByName)
        Assert.True(intByPhone >= 1)
        Assert.Equal(intByPhone, intShort)
    End Sub

End Class
