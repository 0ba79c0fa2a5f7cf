' Written for this build: frmMeetintBill opens it to make a meeting booking (m_blnIsNewFlag,
' with the room, day and session clicked: m_strDefRoomNo, m_datDefDate, m_intDefRuns) or to
' change one (m_strOrderNo). The booking is MT_Order_Inform with one MT_Order_Room_List row a
' day from the start to the end day; m_blnUpdateFlag tells the caller to reload. The button beside
' the room list picks the room in frmMTRoomSel, which shows each room's sessions on the start day.
Public Class frmMeetingOrderEdit

    Public m_blnUpdateFlag As Boolean
    Public m_blnIsNewFlag As Boolean
    Public m_strOrderNo As String
    Public m_strDefRoomNo As String
    ''' <summary>
    ''' A Date the caller never set has year 1, which Load replaces with today's local date.
    ''' </summary>
    Public m_datDefDate As Date
    ''' <summary>
    ''' A session index from 0 to 2, matching ComboBox2. Load selects the first session for any
    ''' other value.
    ''' </summary>
    Public m_intDefRuns As Integer

    ' Room number and name of each entry of ComboBox1, in the same order.
    Private m_colRoomNo As New List(Of String)
    Private m_colRoomName As New List(Of String)
    ' Room, days and session as loaded, to tell whether the room rows must be rewritten.
    Private m_strOldRoomKey As String = ""

    Private Sub frmMeetingOrderEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        ' Cleared on each load, so a flag left from an earlier showing can't make the caller
        ' reload.
        m_blnUpdateFlag = False
        ComboBox2.Items.Clear()
        ' The index of these three sessions is what is stored as MT_Runs, so their order must not
        ' change.
        ComboBox2.Items.AddRange(New Object() {"上午", "下午", "晚上"})
        ComboBox3.Items.Clear()
        ' The index here is stored as Order_State, from 0 (booked) to 3 (cancelled). Later rules
        ' depend on it: 2 and above lock the form, and 3 skips the availability check.
        ComboBox3.Items.AddRange(New Object() {"预订", "接待", "完成", "取消"})
        ' Rooms are loaded before either path selects one, since both look a room up by its
        ' position in m_colRoomNo.
        Call InitRoomList()
        If m_blnIsNewFlag Then
            Me.Text = "新增会议预订"
            If m_datDefDate.Year < 1901 Then m_datDefDate = Now.Date
            DateTime1.Value = m_datDefDate.Date
            DateTime2.Value = m_datDefDate.Date
            If m_intDefRuns >= 0 And m_intDefRuns <= 2 Then ComboBox2.SelectedIndex = m_intDefRuns Else ComboBox2.SelectedIndex = 0
            ComboBox3.SelectedIndex = 0
            ' A new booking always starts as booked: the state box is locked, and the insert
            ' writes 0.
            ComboBox3.Enabled = False
            ' IndexOf gives -1 for an unknown or empty room number, which clears the selection.
            ' The next line then falls back to the first room, when there is one.
            ComboBox1.SelectedIndex = m_colRoomNo.IndexOf(Trim(m_strDefRoomNo))
            If ComboBox1.SelectedIndex < 0 And ComboBox1.Items.Count > 0 Then ComboBox1.SelectedIndex = 0
        Else
            Me.Text = "修改会议预订:" & Trim(m_strOrderNo)
            Call LoadOrder()
        End If
    End Sub

    Private Sub frmMeetingOrderEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            ' F1 saves only while the save button is enabled, so a locked booking can't be saved
            ' from the keyboard either.
            If Button1.Enabled Then Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 and both lists together, so entry i of the box is room m_colRoomNo(i). Any
    ''' error is dropped and leaves whatever was added so far.
    ''' </summary>
    Private Sub InitRoomList()
        On Error GoTo L0
        Dim i As Integer
        ComboBox1.Items.Clear()
        m_colRoomNo.Clear()
        m_colRoomName.Clear()
        ' The same rooms as the room list of frmMeetintBill: those whose building belongs to the
        ' current chain, ordered by room number.
        sqlstr = "SELECT a.MT_RoomNo,a.MT_Name FROM MT_Room_Inform a,TR_Build b Where a.MT_BListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Order By a.MT_RoomNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    m_colRoomNo.Add(Trim(mds.Tables(0).Rows(i)("MT_RoomNo").ToString))
                    m_colRoomName.Add(Trim(mds.Tables(0).Rows(i)("MT_Name").ToString))
                    ' Shown as "number|name", for example "101|Lotus". Code needing the bare
                    ' number takes it from m_colRoomNo, not from this text.
                    ComboBox1.Items.Add(m_colRoomNo(i) & "|" & m_colRoomName(i))
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub LoadOrder()
        On Error GoTo L0
        ' Quotes are doubled once, and the result is reused in both queries.
        Dim strOrderNo As String = Replace(Trim(m_strOrderNo), "'", "''")
        sqlstr = "SELECT * FROM MT_Order_Inform WHERE OrderNo='" & strOrderNo & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                With mds.Tables(0).Rows(0)
                    TextBoxX1.Text = Trim(.Item("GuestName").ToString)
                    TextBoxX2.Text = Trim(.Item("MT_Title").ToString)
                    TextBoxX3.Text = Trim(.Item("LinkMan").ToString)
                    TextBoxX4.Text = Trim(.Item("LinkTelNo").ToString)
                    TextBoxX5.Text = Trim(.Item("Remarks").ToString)
                    If Not IsDBNull(.Item("MT_Date")) Then DateTime1.Value = CDate(.Item("MT_Date")).Date
                    If Not IsDBNull(.Item("MT_EndDay")) Then DateTime2.Value = CDate(.Item("MT_EndDay")).Date
                    ComboBox3.SelectedIndex = CInt(main_ParamList.StringToLong(.Item("Order_State").ToString))
                End With
            End If
            mds.Clear()
        End If
        ' Ordered by day, so the first row is the start day. A save writes the same room and
        ' session on every day, so that row stands for the whole booking.
        sqlstr = "SELECT Room_No,MT_Runs FROM MT_Order_Room_List WHERE OrderNo='" & strOrderNo & "' Order By MT_Day ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                ComboBox1.SelectedIndex = m_colRoomNo.IndexOf(Trim(mds.Tables(0).Rows(0)("Room_No").ToString))
                ComboBox2.SelectedIndex = CInt(main_ParamList.StringToLong(mds.Tables(0).Rows(0)("MT_Runs").ToString))
            End If
            mds.Clear()
        End If
        ' Taken once everything is loaded. Any later change to the room, start day, end day or
        ' session makes RoomKey differ, and the save then rewrites the room rows.
        m_strOldRoomKey = RoomKey()
        ' A finished or cancelled booking is shown but no longer changed.
        If ComboBox3.SelectedIndex >= 2 Then Button1.Enabled = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Function RoomKey() As String
        ' Joins the room text, start day, end day and session index with "|". Days are formatted
        ' without a time, so only a change of day counts.
        Return Trim(ComboBox1.Text) & "|" & DateTime1.Value.ToString("yyyy-MM-dd") & "|" & DateTime2.Value.ToString("yyyy-MM-dd") & "|" & ComboBox2.SelectedIndex.ToString
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        Dim datStart As Date, datEnd As Date, datDay As Date
        Dim strRoomNo As String, strRoomName As String, strOrderNo As String
        Dim intRuns As Integer, intState As Integer, i As Integer
        Dim blnRooms As Boolean
        Dim strSql As String
        ' The checks run in order: customer, room, session, then dates. The first one that fails
        ' shows its message, and nothing is saved.
        If Trim(TextBoxX1.Text) = "" Then
            MsgBox("请输入客户名称！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            TextBoxX1.Focus()
            Exit Sub
        End If
        If ComboBox1.SelectedIndex < 0 Then
            MsgBox("请选择会议室！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        If ComboBox2.SelectedIndex < 0 Then
            MsgBox("请选择场次！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        datStart = DateTime1.Value.Date
        datEnd = DateTime2.Value.Date
        If datEnd < datStart Then
            MsgBox("结束日期不能早于开始日期！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' Both ends are counted, so a difference of 30 is 31 booked days. The 1st to the 31st of a
        ' month passes; one day more fails.
        If DateDiff(DateInterval.Day, datStart, datEnd) > 30 Then
            MsgBox("一次预订不能超过31天！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' Quotes are doubled here because these values go straight into the SQL text.
        strRoomNo = Replace(m_colRoomNo(ComboBox1.SelectedIndex), "'", "''")
        strRoomName = Replace(m_colRoomName(ComboBox1.SelectedIndex), "'", "''")
        intRuns = ComboBox2.SelectedIndex
        intState = ComboBox3.SelectedIndex
        ' A state with nothing selected is saved as booked.
        If intState < 0 Then intState = 0
        ' A new booking always writes room rows. An edit writes them only when the room, days or
        ' session changed; otherwise both the rows and the availability check are skipped.
        blnRooms = m_blnIsNewFlag OrElse (RoomKey() <> m_strOldRoomKey)

        ' A cancelled booking (state 3) holds no room, so the check is skipped.
        If blnRooms And intState < 3 Then
            ' The room must be free in that session on every day of the booking.
            sqlstr = "SELECT a.OrderNo,a.MT_Day FROM MT_Order_Room_List a,MT_Order_Inform b WHERE a.OrderNo=b.OrderNo And b.Order_State<3"
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And a.Room_No='" & strRoomNo & "' And a.MT_Runs=" & intRuns.ToString
            ' The end bound carries 23:59:59, so a row stored with a time on the last day still
            ' matches.
            sqlstr = sqlstr & " And a.MT_Day>='" & datStart.ToString("yyyy-MM-dd") & "' And a.MT_Day<='" & datEnd.ToString("yyyy-MM-dd") & " 23:59:59'"
            ' When editing, the booking's own rows are left out, so they don't clash with
            ' themselves.
            If Not m_blnIsNewFlag Then sqlstr = sqlstr & " And a.OrderNo<>'" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
            mds = GetDateSet(sqlstr, True, False)
            ' Without an answer the room can't be known to be free: nothing is saved.
            If mds Is Nothing Then Exit Sub
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    ' Only the first clash is reported, as its order number and day. strSql holds
                    ' this message text before the real SQL is built into it.
                    strSql = Trim(mds.Tables(0).Rows(0)("OrderNo").ToString) & " " & CDate(mds.Tables(0).Rows(0)("MT_Day")).ToString("yyyy-MM-dd")
                    mds.Clear()
                    MsgBox("该会议室此场次已被预订:" & strSql, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                    Exit Sub
                End If
                mds.Clear()
            End If
        End If

        If m_blnIsNewFlag Then
            ' The number comes from the server time, to the second. If it is taken, -1, -2 and so
            ' on are tried until one is free, so a second booking in the same second gets the -1
            ' suffix.
            strOrderNo = "MT" & GetServerDate().ToString("yyyyMMddHHmmss")
            i = 0
            Do
                sqlstr = "SELECT OrderNo FROM MT_Order_Inform WHERE OrderNo='" & strOrderNo & IIf(i > 0, "-" & i.ToString, "") & "'"
                mds = GetDateSet(sqlstr, True, False)
                ' If the lookup fails, no number can be shown to be free, so nothing is saved.
                If mds Is Nothing Then Exit Sub
                If mds.Tables.Count = 0 OrElse mds.Tables(0).Rows.Count = 0 Then Exit Do
                mds.Clear()
                i = i + 1
            Loop
            If i > 0 Then strOrderNo = strOrderNo & "-" & i.ToString
            ' New bookings are inserted with state 0, and the server's GETDATE() as the time made.
            strSql = "INSERT INTO MT_Order_Inform(OrderNo,MT_Date,Order_State,GuestName,MT_Title,LinkMan,LinkTelNo,Remarks,MadeTime,MadeMan,Chain_No,MT_EndDay) VALUES('"
            strSql = strSql & strOrderNo & "','" & datStart.ToString("yyyy-MM-dd") & "',0,'" & Replace(Trim(TextBoxX1.Text), "'", "''") & "','" & Replace(Trim(TextBoxX2.Text), "'", "''") & "','"
            strSql = strSql & Replace(Trim(TextBoxX3.Text), "'", "''") & "','" & Replace(Trim(TextBoxX4.Text), "'", "''") & "','" & Replace(Trim(TextBoxX5.Text), "'", "''") & "',GETDATE(),'"
            strSql = strSql & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & datEnd.ToString("yyyy-MM-dd") & "')"
        Else
            ' The state is saved only here, on edit; the insert always uses 0.
            strOrderNo = Replace(Trim(m_strOrderNo), "'", "''")
            strSql = "UPDATE MT_Order_Inform SET MT_Date='" & datStart.ToString("yyyy-MM-dd") & "',MT_EndDay='" & datEnd.ToString("yyyy-MM-dd") & "',Order_State=" & intState.ToString
            strSql = strSql & ",GuestName='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "',MT_Title='" & Replace(Trim(TextBoxX2.Text), "'", "''") & "',LinkMan='" & Replace(Trim(TextBoxX3.Text), "'", "''")
            strSql = strSql & "',LinkTelNo='" & Replace(Trim(TextBoxX4.Text), "'", "''") & "',Remarks='" & Replace(Trim(TextBoxX5.Text), "'", "''") & "' WHERE OrderNo='" & strOrderNo & "'"
            ' The old room rows are deleted in the same batch, before the new ones below are
            ' added.
            If blnRooms Then strSql = strSql & ";DELETE FROM MT_Order_Room_List WHERE OrderNo='" & strOrderNo & "'"
        End If
        If blnRooms Then
            datDay = datStart
            ' One row is written per day, both ends included: a start and end on the same day give
            ' one row, and three days give three.
            Do While datDay <= datEnd
                strSql = strSql & ";INSERT INTO MT_Order_Room_List(Room_No,Room_Name,MT_Day,MT_Runs,OrderNo) VALUES('" & strRoomNo & "','" & strRoomName & "','"
                strSql = strSql & datDay.ToString("yyyy-MM-dd") & "'," & intRuns.ToString & ",'" & strOrderNo & "')"
                datDay = datDay.AddDays(1)
            Loop
        End If
        ' One batch, so the booking and its room days are written together.
        If RunCommSql(strSql, True, False, False) Then
            If m_blnIsNewFlag Then
                ' Kept so the caller can read the new booking number after the form closes.
                m_strOrderNo = strOrderNo
                Call WriteUsedInform("新增会议预订:" & strOrderNo)
            Else
                Call WriteUsedInform("修改会议预订:" & strOrderNo)
            End If
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
L0:
        ' An error while saving shows its text, and the form stays open with the input kept.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '-----按开始日期的会议室使用情况选择会议室
        Dim l_objfrmMTRoomSel As New frmMTRoomSel
        ' The picker shows rooms for the start day only, not for the whole range.
        l_objfrmMTRoomSel.m_datDefDay = DateTime1.Value.Date
        l_objfrmMTRoomSel.ShowDialog()
        ' A picked room that is not in this chain's list gives -1, which clears the selection. If
        ' nothing is picked, the current selection stays.
        If l_objfrmMTRoomSel.m_blnUpdateFlag Then ComboBox1.SelectedIndex = m_colRoomNo.IndexOf(Trim(l_objfrmMTRoomSel.m_strSelRoomNo))
        l_objfrmMTRoomSel.Dispose()
    End Sub

End Class
