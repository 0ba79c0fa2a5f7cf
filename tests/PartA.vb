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
        frmR.ComboBox2.SelectedIndex = 1
        frmR.TextBox1.Text = "A"
        frmR.TextBox5.Text = "1"
        frmR.TextBox6.Text = "6"
        frmR.TextBox7.Text = "2"
        CallMember(frmR, "ButtonX1_Click", frmR.ButtonX1, EventArgs.Empty)
        Assert.Equal(6, frmR.ListView1.Items.Count)
        CallMember(frmR, "ButtonX3_Click", frmR.ButtonX3, EventArgs.Empty)
        Pump()
        frmR.Dispose()
        Assert.Equal(6, Rows("SELECT a.ListNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Chain() & "' AND a.Room_No LIKE 'A10_'").Count)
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
