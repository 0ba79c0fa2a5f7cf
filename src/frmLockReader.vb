' Issues and cancels hotel door-lock key cards through a RoomLockLib object, and logs each card
' operation to the database. Load fills the room and guest details and a default validity window,
' and then starts Timer1. On its first tick Timer1 configures and opens the lock interface and
' enables the card buttons. It can also start Timer2, which makes the card once without user
' action. Every query method writes to the shared sqlstr and mds, so each one reads its result
' before the next query runs. Handlers trap errors with On Error and clear them silently, so a
' failure leaves the form in whatever state it had reached.
Imports HT6LockLibary
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar

Public Class frmLockReader
    ''' <summary>
    ''' Set to True only when the check-in editor or the consume window reports a change, so the
    ''' caller can tell whether to refresh.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                   '操作发生变化了
    ''' <summary>
    ''' Order context passed in by the caller. GetRoomCustonInform overwrites it with the order
    ''' found for the loaded room, or with an empty string when that column is null.
    ''' </summary>
    Public m_strOrderNo As String
    Public m_strRoomNo As String
    ''' <summary>
    ''' Row key (ListNo) of the room line inside m_strOrderNo. GetRoomCustonInform needs it as a
    ''' nonzero number when no room number is given.
    ''' </summary>
    Public m_strBListNo As String
    ''' <summary>
    ''' When True, lookups also accept room lines whose Room_BillState is 1, not only 2.
    ''' </summary>
    Public m_blnIsBookFlag As Boolean = False           '是否为预定房
    ''' <summary>
    ''' When True and the lock opens, Timer2 makes the card automatically.
    ''' </summary>
    Public m_blnAutoMadeCard As Boolean = False         '是否制卡窗体自动打开制卡
    ''' <summary>
    ''' Server time read once in InitControl. It is the baseline for the default card window and for
    ''' the checks that detect an unchanged or past end time.
    ''' </summary>
    Private m_datServerDate As Date
    ''' <summary>
    ''' Set by GetRoomCustonInform when Sited_TimeFlag is greater than 0. It adds 30 minutes to the
    ''' end time instead of using the default checkout time.
    ''' </summary>
    Private m_blnIsTimeRoom As Boolean
    Private m_blnCanOrderInform As Boolean = False      '单据资料权限
    Private m_blnCanOrderConsume As Boolean = False     '账务处理权限
    Private m_objLock As New RoomLockLib

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        On Error GoTo err_
        ' Expanding shows the in-house room list, grows the form to 634 and moves it up 100
        ' pixels. Collapsing reverses the same sizes and offset, so the two branches must stay in
        ' step.
        If CheckBox2.Checked Then
            ItemPanel3.Visible = True
            ItemPanelA.Height = 582
            Panel8.Height = 561
            Me.Height = 634
            Me.Top = Me.Top - 100
            ListView1.Focus()
            ' The list is queried again on every expand unless ListView1.Tag is "1". InitControl
            ' sets the tag to "0".
            If ListView1.Tag <> "1" Then RefreshCheckInRoomList()

        Else
            ItemPanel3.Visible = False
            ItemPanelA.Height = 351
            Panel8.Height = 338
            Me.Height = 403
            Me.Top = Me.Top + 100
            If TextBox1.Enabled Then TextBox1.Focus()
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmLockReader_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_
        m_objLock.CloseLockIF()                         '关闭门锁通讯
        m_objLock = Nothing
        Exit Sub
err_:
        Err.Clear()

    End Sub

    Private Sub frmLockReader_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_
        ' Escape closes the form. The F-key chain below still runs but matches nothing for Escape.
        If e.KeyCode = Keys.Escape Then Button2_Click(sender, e)
        '--以下代码区 定义快捷键! --
        If e.KeyCode = Keys.F1 Then
            ' Each shortcut respects the button's Enabled state, so keys cannot make, read or
            ' cancel cards before Timer1 has opened the lock.
            If Button1.Enabled = True Then Button1_Click(sender, e)

        ElseIf e.KeyCode = Keys.F3 Then
            If Button4.Enabled = True Then Button4_Click(sender, e)

        ElseIf e.KeyCode = Keys.F4 Then
            If Button3.Enabled = True Then Button3_Click(sender, e)

        ElseIf e.KeyCode = Keys.F5 Then
            If CheckBox2.Checked = False Then
                CheckBox2.Checked = True
            Else
                CheckBox2.Checked = False
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub frmLockReader_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '初始化
        InitControl()

        ' The lock interface is opened on the timer's first tick, not here, so the form finishes
        ' loading first.
        Timer1.Enabled = True

    End Sub

    '初始化全部控件
    Private Sub InitControl()
        ' Order matters here: rights are read before GetRoomCustonInform, which uses
        ' m_blnCanOrderInform and m_blnCanOrderConsume to enable ButtonB1 and ButtonB2. The
        ' end-time defaults run after it, because it may replace both dates.
        On Error GoTo err_

        ItemPanel3.Visible = False
        ItemPanelA.Height = 351
        Me.Height = 403

        ListView1.Tag = "0"
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        TextBox1.Text = Trim(m_strRoomNo)
        m_blnIsTimeRoom = False

        m_datServerDate = GetServerDate()               '服务器时间

        ' The start time is set back m_intLockHoursBC minutes from server time, so the card
        ' already works when issued. For example, 30 at 14:00 gives 13:30. Zero or less falls back
        ' to one minute earlier.
        If main_ParamList.m_intLockHoursBC > 0 Then
            DateTime1.Value = m_datServerDate.AddMinutes(0 - main_ParamList.m_intLockHoursBC)     '离前多少分钟
        Else
            DateTime1.Value = m_datServerDate.AddMinutes(-1)
        End If
        DateTime2.Value = m_datServerDate

        ' The room list needs an order to query, so the list toggle stays disabled without one.
        If Trim(m_strOrderNo).Length = 0 Then
            CheckBox2.Enabled = False
        Else
            CheckBox2.Enabled = True
        End If

        '是否可以修改房号
        If GetUserLimits("men_bar356") = True Then
            TextBox1.Enabled = True
        Else
            TextBox1.Enabled = False
        End If

        If GetUserLimits("men_bar357") = True Then
            DateTime1.Enabled = True
            DateTime2.Enabled = True
        Else
            DateTime1.Enabled = False
            DateTime2.Enabled = False
        End If

        If GetUserLimits("men_bar338") = True Then
            m_blnCanOrderInform = True
        Else
            m_blnCanOrderInform = False
        End If

        If GetUserLimits("men_bar384") = True Then
            m_blnCanOrderConsume = True
        Else
            m_blnCanOrderConsume = False
        End If

        '房间信息
        GetRoomCustonInform()

        CheckBox3.Checked = m_blnIsTimeRoom
        ' An hourly room extends the loaded end time by 30 minutes. If DateTime2 still equals
        ' server time, no Cancel_Date was loaded, and the end becomes the default checkout time on
        ' the date 23 hours ahead. For example, server 14:00 with checkout 12:00 gives 12:00 the
        ' next day.
        If m_blnIsTimeRoom = True Then
            '钟点房
            DateTime2.Value = DateTime2.Value.AddMinutes(30)
        ElseIf DateTime2.Value = m_datServerDate Then
            DateTime2.Value = m_datServerDate.AddHours(23)
            DateTime2.Value = CDate(DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm"))
        End If

        ' An end time already in the past, such as an old Cancel_Date, is replaced by the same
        ' default checkout calculation.
        If DateTime2.Value < m_datServerDate Then
            DateTime2.Value = m_datServerDate.AddHours(23)
            DateTime2.Value = CDate(DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm"))
        End If

        Exit Sub
err_:
        Err.Clear()

    End Sub

    'SQL 字符串转义
    Private Function SqlText(ByVal p_strValue As String) As String
        ' Trims the value and doubles each single quote, so names such as O'Neil stay inside the
        ' SQL string literal.
        Return Replace(Trim(p_strValue), "'", "''")
    End Function

    '获取宾客姓名、证件号码、客房类型等
    Private Sub GetRoomCustonInform(Optional ByVal p_strRoomNo As String = "", Optional ByVal p_blnReadLock As Boolean = False)
        On Error GoTo err_
        Dim l_blnIsHaveRoom As Boolean = False
        Dim l_datTempCO As Date

        ' Reset first, so a room with no matching row is never treated as hourly from an earlier
        ' lookup.
        m_blnIsTimeRoom = False
        p_strRoomNo = Trim(p_strRoomNo)

        If p_strRoomNo.Length > 0 Then
            '----全部宾客资料
            sqlstr = "SELECT a.Man_Name,a.Man_IDNo,a.Room_Type,a.SelectRoomTime,a.Cancel_Date,a.Sited_TimeFlag,a.RoomBorrowTemp,a.Remarks,b.Order_No,a.ListNo"
            sqlstr += " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1)"

            ' Booking mode allows bill states up to 1, otherwise up to 2. Both modes require the
            ' order state to be 0 or 1.
            If m_blnIsBookFlag = True Then
                sqlstr += " AND (a.Room_BillState<=1) AND b.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' AND a.Room_No='" & SqlText(p_strRoomNo) & "'"
            Else
                sqlstr += " AND (a.Room_BillState<=2) AND b.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' AND a.Room_No='" & SqlText(p_strRoomNo) & "'"
            End If

        Else
            If Trim(m_strOrderNo).Length = 0 Then Exit Sub
            Dim l_lngThisListNo As Long

            l_lngThisListNo = main_ParamList.StringToLong(m_strBListNo)
            If l_lngThisListNo = 0 Then Exit Sub

            '----全部宾客资料
            sqlstr = "SELECT a.Man_Name,a.Man_IDNo,a.Room_Type,a.SelectRoomTime,a.Cancel_Date,a.Sited_TimeFlag,a.RoomBorrowTemp,a.Remarks,b.Order_No,a.ListNo"
            sqlstr += " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1)"

            If m_blnIsBookFlag = True Then
                sqlstr += " AND (a.Room_BillState<=1) AND b.Order_No='" & SqlText(m_strOrderNo) & "' AND a.ListNo=" & l_lngThisListNo
            Else
                sqlstr += " AND (a.Room_BillState<=2) AND b.Order_No='" & SqlText(m_strOrderNo) & "' AND a.ListNo=" & l_lngThisListNo
            End If

        End If

        ' mds is shared with the other query methods, so it is cleared and replaced on each call.
        ' Only the first row returned is used.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 _
                AndAlso mds.Tables(0).Rows.Count > 0 Then
                '有资料
                If IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) = False Then
                    LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                    ' A guest name is what marks the room as found and decides whether the order
                    ' buttons are shown.
                    l_blnIsHaveRoom = True
                Else
                    LabelT1.Text = ""
                End If

                If IsDBNull(mds.Tables(0).Rows(0).Item("Man_IDNo")) = False Then
                    LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Man_IDNo"))
                Else
                    LabelT2.Text = ""
                End If

                If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) = False Then
                    LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                Else
                    LabelT3.Text = ""
                End If

                If IsDBNull(mds.Tables(0).Rows(0).Item("RoomBorrowTemp")) = False Then
                    LabelT4.Text = Trim(mds.Tables(0).Rows(0).Item("RoomBorrowTemp"))
                Else
                    LabelT4.Text = ""
                End If

                If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                    LabelT5.Text = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                Else
                    LabelT5.Text = ""
                End If

                If IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) = False Then
                    m_strOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                Else
                    m_strOrderNo = ""
                End If

                If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                    m_strBListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo"))
                Else
                    m_strBListNo = ""
                End If

                ' The stored room number takes the argument, which is empty on the order/list
                ' path.
                m_strRoomNo = p_strRoomNo
                If IsDBNull(mds.Tables(0).Rows(0).Item("Sited_TimeFlag")) = False Then
                    If mds.Tables(0).Rows(0).Item("Sited_TimeFlag") > 0 Then m_blnIsTimeRoom = True
                End If

                ' The check-in time sets the start time only when the lookup was by room number
                ' and not after a card read. The same minute offset is applied as in InitControl.
                If p_strRoomNo.Length > 0 AndAlso p_blnReadLock = False Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) = False Then
                        l_datTempCO = CDate(mds.Tables(0).Rows(0).Item("SelectRoomTime"))
                        If main_ParamList.m_intLockHoursBC > 0 Then
                            DateTime1.Value = l_datTempCO.AddMinutes(0 - main_ParamList.m_intLockHoursBC)     '离前多少分钟
                        Else
                            DateTime1.Value = l_datTempCO.AddMinutes(-1)
                        End If
                    End If
                End If

                If p_blnReadLock = False Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Cancel_Date")) = False Then
                        ' Cancel_Date becomes the card end time unless the dates came from a card
                        ' read.
                        DateTime2.Value = mds.Tables(0).Rows(0).Item("Cancel_Date")
                    End If
                End If

            End If

            mds.Clear()
        End If

        If l_blnIsHaveRoom Then
            ' An order number shorter than 10 characters is treated as no valid order, so the
            ' order buttons are hidden.
            If m_strOrderNo.Length < 10 Then l_blnIsHaveRoom = False
        End If

        ' The buttons are visible whenever a valid order is found, but each is clickable only with
        ' its own right.
        If l_blnIsHaveRoom Then
            If m_blnCanOrderInform = True Then
                ButtonB1.Enabled = True
            Else
                ButtonB1.Enabled = False
            End If
            If m_blnCanOrderConsume = True Then
                ButtonB2.Enabled = True
            Else
                ButtonB2.Enabled = False
            End If
            ButtonB2.Visible = True
            ButtonB1.Visible = True
        Else
            ButtonB1.Visible = False
            ButtonB2.Visible = False
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '关闭
    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        On Error GoTo err_

        ' Disabled on entry so the tick runs once. A second tick would reconfigure and reopen the
        ' lock.
        Timer1.Enabled = False

        '设置门锁通讯
        m_objLock.SetLockConfig(main_ParamList.m_strLockServerName, main_ParamList.m_strLockUserName, main_ParamList.m_strLockUserPswd, main_ParamList.m_strLockRoomBuild, main_ParamList.m_strLockType, main_ParamList.m_strLockComPortNo, main_ParamList.m_strLockBaudRate, main_ParamList.m_blnLockHaveUsed)

        ' The three card buttons follow the result of opening the lock, so a failed connection
        ' leaves them, and their F-key shortcuts, unusable.
        If m_objLock.OpenLockIF() Then               '打开门锁通讯
            Button1.Enabled = True          '制房卡
            Button3.Enabled = True          '读房卡
            Button4.Enabled = True          '注销房卡

            '自动做宾客卡
            If m_blnAutoMadeCard Then       '直接发客人卡
                Timer2.Enabled = True
            End If

        Else
            Button1.Enabled = False          '制房卡
            Button3.Enabled = False          '读房卡
            Button4.Enabled = False          '注销房卡
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '制房卡
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Writes a guest card for the room in TextBox1, valid from DateTime1 to DateTime2. The
        ' database record is saved only after the lock library reports success.
        On Error GoTo err_

        Dim l_blnAppLock As Boolean
        Dim l_datSatrtTime, l_datEndTime As Date
        Dim l_strCardNo, l_strRoomNo, l_strPersionID As String
        Dim l_strLockServerName As String

        l_strRoomNo = Trim(TextBox1.Text)       '房间号
        If l_strRoomNo.Length = 0 Then Exit Sub

        ' This is the room's Room_LockNo, or the room number itself when the room has no lock
        ' number or the lookup fails.
        l_strCardNo = GetLockNoFromRoom(l_strRoomNo)       '获取房间门锁卡号
        l_strLockServerName = l_strRoomNo
        l_strPersionID = Trim(LabelT2.Text)     '证件号码

        l_datSatrtTime = DateTime1.Value        '开始时间
        l_datEndTime = DateTime2.Value          '结束时间

        ' CheckBox1 is passed as the library's lost-card flag and is also stored as LostFlag in
        ' the log.
        If CheckBox1.Checked = True Then
            l_blnAppLock = True
        Else
            l_blnAppLock = False
        End If

        ' The room number is passed in the lock-server-name position.
        If m_objLock.WriteCardToLock(l_strCardNo, l_strLockServerName, l_strPersionID, l_datSatrtTime, l_datEndTime, l_blnAppLock) Then
            '保存到数据库
            SaveMadeCardList()

            ShowTostMessage(Me, "已成功制作宾客卡！ " & "房号:" & l_strRoomNo, 1500, True)

        Else
            MsgBox("制宾客卡操作失败！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "制卡——提示")
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '读房卡
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Clears every field first, so a failed read leaves the form blank instead of showing an
        ' earlier room.
        On Error GoTo err_

        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""

        Dim l_blnAppLock As Boolean
        Dim l_datSatrtTime, l_datEndTime As Date
        Dim l_strCardNo, l_strRoomNo, l_strTYPE As String

        l_strCardNo = ""
        l_strRoomNo = ""
        l_strTYPE = ""          '类型

        l_datSatrtTime = DateTime1.Value  '开始时间
        l_datEndTime = DateTime2.Value    '结束时间

        l_blnAppLock = False '是否应用挂失

        ' The arguments are filled by reference with the card's number, stored room text, type,
        ' dates and lost flag.
        If m_objLock.ReadCardFromLock(l_strCardNo, l_strRoomNo, l_strTYPE, l_datSatrtTime, l_datEndTime, l_blnAppLock) Then

            ' The card number is mapped back to a room through either lock-number column. If no
            ' room is found, the card number is shown instead.
            Dim l_strRealRoomNo As String = GetRoomNoFromLockNo(l_strCardNo)

            TextBox1.Text = l_strRealRoomNo       '房间号
            TextBox2.Text = l_strRoomNo

            ' The dates are taken only when the card's start and end differ. Equal values leave
            ' the form dates unchanged.
            If l_datSatrtTime <> l_datEndTime Then
                DateTime1.Value = l_datSatrtTime    '开始时间
                DateTime2.Value = l_datEndTime      '结束时间
            End If

            CheckBox1.Checked = l_blnAppLock        '是否应用挂失

            '房间信息
            GetRoomCustonInform(l_strRealRoomNo, True)

        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '注销卡
    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        On Error GoTo err_

        ' Reads the card first, so TextBox1 and TextBox2 describe the card being cancelled.
        ' SaveMadeCardList logs those values.
        Button3_Click(sender, e)

        '调用注销卡函数(输入参数null，该命令将填充默认数据，清空卡内数据、读卡器的ID、指示灯提示信息)
        If m_objLock.ClearRoomLock() Then

            ShowTostMessage(Me, "已成功注销门锁卡！", 1000, True)

            '添加到数据库
            SaveMadeCardList(False)

        Else
            MsgBox("注销卡操作错误！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "注销——提示")
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '获取对应的门锁卡号
    Private Function GetLockNoFromRoom(ByVal p_strRoomNo As String) As String
        On Error GoTo err_
        Dim l_strRoomNo As String = Trim(p_strRoomNo)
        ' Empty input is returned as is without querying. Every failure path also returns the
        ' trimmed room number.
        If Trim(p_strRoomNo).Length = 0 Then Return l_strRoomNo

        sqlstr = "SELECT a.Room_LockNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No='" & SqlText(p_strRoomNo) & "'"
        sqlstr += " AND b.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 _
                AndAlso mds.Tables(0).Rows.Count > 0 Then
                ' A null or blank lock number falls through to the room-number fallback.
                If IsDBNull(mds.Tables(0).Rows(0).Item("Room_LockNo")) = False AndAlso Len(Trim(mds.Tables(0).Rows(0).Item("Room_LockNo"))) > 0 Then
                    Return Trim(mds.Tables(0).Rows(0).Item("Room_LockNo"))
                End If
            End If
        End If

        Return l_strRoomNo

err_:
        Err.Clear()
        Return l_strRoomNo
    End Function


    '获取对应的房间号
    Private Function GetRoomNoFromLockNo(ByVal p_strLockNo As String) As String
        On Error GoTo err_
        Dim l_strLockNo As String = Trim(p_strLockNo)

        If Trim(p_strLockNo).Length = 0 Then Return l_strLockNo

        ' Matches the card number against both Room_LockNo and Room_LockNo2, limited to room types
        ' of the current chain.
        sqlstr = "SELECT a.Room_No FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND (a.Room_LockNo='" & SqlText(p_strLockNo) & "'" & " OR a.Room_LockNo2='" & SqlText(p_strLockNo) & "')"
        sqlstr += " AND b.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "'"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 _
                AndAlso mds.Tables(0).Rows.Count > 0 Then
                If IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) = False Then
                    Return Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                End If
            End If
        End If

        Return l_strLockNo

err_:
        Err.Clear()
        Return l_strLockNo
    End Function

    '保存到数据库-->制宾客卡记录
    Private Function SaveMadeCardList(Optional ByVal p_blnMadeCard As Boolean = True) As Boolean

        ' Errors jump to err_ and the function returns its default False. The result is otherwise
        ' what RunCommSql reports.
        On Error GoTo err_
        Dim l_blnBack As Boolean = False
        Dim l_strTradeOrderNo As String = ""

        ' Finds the order to attach to the log. In booking mode both states 1 and 2 qualify, and
        ' ordering by state then ListNo, both descending, picks a state-2 line first and the
        ' newest line within a state. If no row is found, the order number is stored empty.
        sqlstr = "SELECT TOP 1 a.ListNo,a.Order_No,a.Room_BillState FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1)"
        If m_blnIsBookFlag = True Then
            sqlstr += " AND (a.Room_BillState=1 OR a.Room_BillState=2) And a.Room_No='" & SqlText(TextBox1.Text) & "' ORDER BY a.Room_BillState DESC,a.ListNo DESC"
        Else
            sqlstr += " AND (a.Room_BillState=2) And a.Room_No='" & SqlText(TextBox1.Text) & "' ORDER BY a.Room_BillState DESC,a.ListNo DESC"
        End If

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 _
                AndAlso mds.Tables(0).Rows.Count > 0 Then
                If IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) = False Then
                    l_strTradeOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                End If
            End If

            mds.Clear()
        End If

        sqlstr = "INSERT INTO TR_Room_MadeLock_List(Chain_No,TradeTime,TradeMan,Order_No,Room_No,Card_No,LostFlag,StartTime,EndTime,DoType)"
        ' TradeTime uses the database server's GETDATE(), not the client clock.
        sqlstr += " VALUES('" & SqlText(main_ParamList.m_strCurrentChainNo) & "',GETDATE(),'" & SqlText(main_ParamList.m_strUserName) & "'"
        sqlstr += ",'" & SqlText(l_strTradeOrderNo) & "','" & SqlText(TextBox1.Text) & "','" & SqlText(TextBox2.Text) & "'"

        ' LostFlag is 1 or 0 from CheckBox1. The dates are stored to the minute from the form
        ' pickers, not from the card.
        If CheckBox1.Checked = True Then
            sqlstr += ",1,'" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "','" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & "'"
        Else
            sqlstr += ",0,'" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "','" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & "'"
        End If

        If p_blnMadeCard = True Then
            ' A lock type of "3" records the "-演示" variant of the operation label.
            If Trim(main_ParamList.m_strLockType) = "3" Then
                sqlstr += ",'制卡-演示')"
            Else
                sqlstr += ",'制卡')"
            End If
        Else
            If Trim(main_ParamList.m_strLockType) = "3" Then
                sqlstr += ",'注销-演示')"
            Else
                sqlstr += ",'注销')"
            End If
        End If

        l_blnBack = RunCommSql(sqlstr, True, False, False)

        Return l_blnBack

err_:
        Err.Clear()
    End Function

    '刷新入住列表
    Private Sub RefreshCheckInRoomList()

        ' Rebuilds the room list for m_strOrderNo and keeps the previous selection by index, if
        ' that index still exists after the refresh.
        On Error GoTo err_
        Dim l_lv As ListViewItem
        Dim l_datTemp As Date
        Dim l_intSel As Integer = 0
        Dim i As Integer

        If ListView1.SelectedItems.Count > 0 Then
            l_intSel = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        '每次都得重新取，不能每次都是放在焦点！
        sqlstr = "SELECT ListNo,Room_No,Man_Name,SelectRoomTime,Cancel_Date FROM TR_Order_Room_List WHERE Order_No='" & SqlText(m_strOrderNo) & "'"
        If m_blnIsBookFlag = True Then
            sqlstr += " AND (Room_BillState=1 OR Room_BillState=2) ORDER BY Room_No ASC"
        Else
            sqlstr += " AND Room_BillState=2 ORDER BY Room_No ASC"
        End If

        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim l_i As Integer
                l_i = mds.Tables(0).Rows.Count

                If l_i > 0 Then

                    l_i -= 1
                    For i = 0 To l_i
                        l_lv = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                            l_lv.Text = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                        Else
                            l_lv.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) = False Then
                            l_lv.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Man_Name")))
                        Else
                            l_lv.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) = False Then
                            l_datTemp = CDate(mds.Tables(0).Rows(i).Item("SelectRoomTime"))
                            ' Mid from character 6 drops the "yyyy/" prefix, leaving "MM/dd HH:mm"
                            ' for the column.
                            l_lv.SubItems.Add(Mid(l_datTemp.ToString("yyyy/MM/dd HH:mm"), 6))
                        Else
                            l_lv.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Cancel_Date")) = False Then
                            l_datTemp = CDate(mds.Tables(0).Rows(i).Item("Cancel_Date"))
                            l_lv.SubItems.Add(Mid(l_datTemp.ToString("yyyy/MM/dd HH:mm"), 6))
                        Else
                            l_lv.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            ' The line's ListNo is kept in Tag. ButtonX1 later uses it as
                            ' m_strBListNo. A null becomes "0", which makes GetRoomCustonInform
                            ' skip the lookup.
                            l_lv.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            l_lv.Tag = "0"
                        End If

                        ListView1.Items.Add(l_lv)

                    Next

                End If

            End If
            mds.Clear()
        End If

        If ListView1.Items.Count > l_intSel Then
            ListView1.Items(l_intSel).Selected = True
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '直接发客人卡
    Private Sub ButtonX1_Click(sender As Object, e As EventArgs) Handles ButtonX1.Click

        ' Loads the selected list row as the current room, makes its card, and removes the row, so
        ' the staff can issue cards for a whole order one after another.
        On Error GoTo err_

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim l_intSel As Integer = ListView1.SelectedItems(0).Index
                Dim l_strRoomNo As String = Trim(ListView1.SelectedItems(0).Text)

                m_strRoomNo = Trim(l_strRoomNo)
                m_strBListNo = Trim(ListView1.SelectedItems(0).Tag)
                TextBox1.Text = m_strRoomNo

                '房间信息
                GetRoomCustonInform()
                CheckBox3.Checked = m_blnIsTimeRoom
                If m_blnIsTimeRoom = True Then
                    '钟点房
                    DateTime2.Value = DateTime2.Value.AddMinutes(30)
                ElseIf DateTime2.Value = m_datServerDate Then
                    DateTime2.Value = m_datServerDate.AddHours(23)
                    DateTime2.Value = CDate(DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm"))
                End If
                ' Unlike InitControl, a past end time here is moved forward by one day, not reset
                ' to the default checkout time.
                If DateTime2.Value < m_datServerDate Then DateTime2.Value = DateTime2.Value.AddDays(1)


                '直接发客人卡
                Button1_Click(sender, e)

                '移除
                ListView1.Items.RemoveAt(l_intSel)

                If ListView1.Items.Count > l_intSel Then
                    ListView1.Items(l_intSel).Selected = True
                ElseIf ListView1.Items.Count > 0 Then
                    ListView1.Items(ListView1.Items.Count - 1).Selected = True
                End If

            End If
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '制卡记录
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        On Error GoTo err_

        ' Opens the card log, filtered by the current room number, as a modal dialog and disposes
        ' it when closed.
        Dim l_Form As New frmLockMadeList(Trim(TextBox1.Text))
        l_Form.ShowDialog(Me)
        l_Form.Dispose()
        l_Form = Nothing

        Exit Sub
err_:
        Err.Clear()
    End Sub

    '单据资料
    Private Sub ButtonB1_Click(sender As Object, e As EventArgs) Handles ButtonB1.Click
        ' The button stays disabled while the modal editor is open, to prevent a second window
        ' opening.
        ButtonB1.Enabled = False
        If ShowCheckInEdit(m_strOrderNo, m_strBListNo, m_strRoomNo, False, "", False, False, Nothing, False) = True Then
            m_blnUpdateFlag = True
        End If
        ButtonB1.Enabled = True
    End Sub

    '账务处理
    Private Sub ButtonB2_Click(sender As Object, e As EventArgs) Handles ButtonB2.Click
        ButtonB2.Enabled = False
        ' A True result from the consume window marks the form as changed for its caller.
        If ShowOrderConsume(m_strOrderNo, m_strBListNo, False, False, Nothing, False) = True Then
            m_blnUpdateFlag = True
        End If
        ButtonB2.Enabled = True
    End Sub

    '自动做卡
    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        On Error GoTo err_

        ' Disabled first so the card is made once. Button1_Click reads the room and dates that
        ' Load has already filled.
        Timer2.Enabled = False
        Button1_Click(sender, e)

        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
