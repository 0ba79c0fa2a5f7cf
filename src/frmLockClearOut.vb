' Handles room lock cards at checkout. On load the form shows the guest and stay times for the
' order's room, then a one-shot timer opens the lock interface and enables the card buttons only
' if that succeeds. Reading a card maps the card's lock number back to a room and reloads the
' guest details for that room. Clearing a card first reads it, refuses a card from another room,
' then clears it and writes a cancellation record; a no-card cancellation instead checks the
' user's right or another user's login. Queries share the sqlstr and mds variables, each
' overwriting them, and every string literal doubles single quotes.
Imports HT6LockLibary

Public Class frmLockClearOut
    ''' <summary>
    ''' Starts False on Load and is set True only by a no-card cancellation or a successful card
    ''' clear, just before the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Nothing in this class assigns these three; InitControl, GetRoomCustonInform, Button1_Click
    ''' and Button4_Click read them.
    ''' </summary>
    Public m_strOrderNo As String
    Public m_strRoomNo As String
    Public m_strBListNo As String
    ''' <summary>
    ''' Server time, read once in InitControl; the picker defaults are derived from it rather than
    ''' from the local clock.
    ''' </summary>
    Private m_datServerDate As Date
    ''' <summary>
    ''' True when the booking's Sited_TimeFlag is above zero; the end time then gets 30 minutes
    ''' added instead of the default checkout time.
    ''' </summary>
    Private m_blnIsTimeRoom As Boolean
    ''' <summary>
    ''' One lock library object for the form's life: configured and opened in Timer1_Tick, used by
    ''' the card buttons, closed in FormClosing.
    ''' </summary>
    Private m_objLock As New RoomLockLib
    Private Sub frmLockClearOut_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing errors are cleared so the form still closes even if the interface was never
        ' opened.
        On Error GoTo L0
        m_objLock.CloseLockIF()
        m_objLock = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub frmLockClearOut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo L0
        ' Esc closes; F1 and F2 reach read and clear only while their buttons are enabled, which
        ' is only after the lock interface opened.
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If Button3.Enabled = True Then
                Call Button3_Click(sender, e)
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F2 Then
            If Button4.Enabled = True Then
                Call Button4_Click(sender, e)
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub frmLockClearOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call InitControl()
        m_blnUpdateFlag = False
        ' The timer is started last, so the lock interface is opened on the first tick after
        ' loading rather than inside Load.
        Timer1.Enabled = True
    End Sub
    Private Sub InitControl()
        On Error GoTo L0

        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        TextBox1.Text = Trim(m_strRoomNo)
        m_blnIsTimeRoom = False
        m_datServerDate = GetServerDate()
        ' Default start is 50 minutes before server time; end starts equal to server time so the
        ' check below can tell whether a Cancel_Date was loaded.
        DateTime1.Value = m_datServerDate.AddMinutes(-50)
        DateTime2.Value = m_datServerDate
        TextBox1.Enabled = False
        DateTime1.Enabled = False
        DateTime2.Enabled = False
        ' With no room argument this looks up the booking by order and list number; it may
        ' overwrite the end time from Cancel_Date and set the time-room flag.
        Call GetRoomCustonInform()
        CheckBox3.Checked = m_blnIsTimeRoom
        ' Time room: end becomes the booked Cancel_Date, or server time if none, plus 30 minutes.
        If m_blnIsTimeRoom = True Then
            DateTime2.Value = DateTime2.Value.AddMinutes(30)
        Else
            ' End still equal to server time means no Cancel_Date was found; it moves 23 hours
            ' ahead and then takes the default checkout clock time on that day, e.g. server 22:00
            ' gives 21:00 next day, then 12:00 next day if the default is 12:00.
            If Me.DateTime2.Value = m_datServerDate Then
                Me.DateTime2.Value = m_datServerDate.AddHours(23)
                Me.DateTime2.Value = CDate(Me.DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datCheckOutDefaultTime.ToString("HH:mm"))
            End If
        End If
        ' An end time already past, such as a Cancel_Date earlier today, is pushed forward by
        ' exactly one day.
        If Me.DateTime2.Value < m_datServerDate Then Me.DateTime2.Value = Me.DateTime2.Value.AddDays(1)

        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills the guest labels and stay times from the first checked-in booking row (Room_BillState
    ''' 2 on an order in state 0 or 1). Given a room number it searches the current chain by room;
    ''' without one it searches by m_strOrderNo and m_strBListNo.
    ''' </summary>
    Private Sub GetRoomCustonInform(Optional ByVal p_strRoomNo As String = "")
        On Error GoTo L0
        Dim l_lngBListNo As Long

        m_blnIsTimeRoom = False
        p_strRoomNo = Trim(p_strRoomNo)
        If p_strRoomNo.Length > 0 Then
            sqlstr = "SELECT a.Man_Name,a.Man_IDNo,a.Room_Type,a.SelectRoomTime,a.Cancel_Date,a.Sited_TimeFlag,a.RoomBorrowTemp"
            sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1)"
            sqlstr = sqlstr & " AND (a.Room_BillState=2) AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Room_No='" & Replace(Trim(p_strRoomNo), "'", "''") & "'"
        Else
            ' A blank order number, or a list number that converts to 0, leaves the labels and
            ' times untouched and the flag False.
            If Trim(m_strOrderNo).Length = 0 Then Exit Sub
            l_lngBListNo = main_ParamList.StringToLong(m_strBListNo)
            If l_lngBListNo = 0 Then Exit Sub
            sqlstr = "SELECT a.Man_Name,a.Man_IDNo,a.Room_Type,a.SelectRoomTime,a.Cancel_Date,a.Sited_TimeFlag,a.RoomBorrowTemp"
            sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1)"
            sqlstr = sqlstr & " AND (a.Room_BillState=2) AND b.Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND a.ListNo=" & l_lngBListNo
        End If
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) Then
                        LabelT1.Text = Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                    Else
                        LabelT1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_IDNo")) Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("Man_IDNo"))
                    Else
                        LabelT2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                        LabelT3.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                    Else
                        LabelT3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomBorrowTemp")) Then
                        LabelT4.Text = Trim(mds.Tables(0).Rows(0).Item("RoomBorrowTemp"))
                    Else
                        LabelT4.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sited_TimeFlag")) Then
                        ' Any positive value marks a time room; otherwise the flag stays False
                        ' because it was reset at the top.
                        If mds.Tables(0).Rows(0).Item("Sited_TimeFlag") > 0 Then
                            m_blnIsTimeRoom = True
                        End If
                    End If
                    ' Start time is taken from SelectRoomTime only in the room-number mode, that
                    ' is, after a card read.
                    If p_strRoomNo.Length > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) Then
                            DateTime1.Value = CDate(mds.Tables(0).Rows(0).Item("SelectRoomTime"))
                        End If
                    End If
                    ' Cancel_Date overrides the end time in both modes, including an end time just
                    ' read from the card.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Cancel_Date")) Then
                        DateTime2.Value = CDate(mds.Tables(0).Rows(0).Item("Cancel_Date"))
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'ESC关闭
        Me.Close()
    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0
        ' Disabled first so the lock interface is configured and opened once only.
        Timer1.Enabled = False
        m_objLock.SetLockConfig(main_ParamList.m_strLockServerName, main_ParamList.m_strLockUserName, main_ParamList.m_strLockUserPswd, main_ParamList.m_strLockRoomBuild, main_ParamList.m_strLockType _
                                , main_ParamList.m_strLockComPortNo, main_ParamList.m_strLockBaudRate, main_ParamList.m_blnLockHaveUsed)

        ' Read, clear and no-card buttons stay disabled unless the interface opens, so F1, F2 and
        ' Button1 do nothing after a failed open.
        If m_objLock.OpenLockIF = True Then
            Button1.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
        Else
            Button1.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim l_strOPDes, l_strName As String

        On Error GoTo L0
        ' Holders of the men_bar358 right cancel directly; others need GetOtherUserLogin to
        ' succeed, and the authorising name and description it supplies go into the usage log.
        If GetUserLimits("men_bar358") = True Then
            Call WriteUsedInform("无卡注销:" & Trim(m_strOrderNo) & ",房号:" & Trim(m_strRoomNo))
            m_blnUpdateFlag = True
        Else
            l_strName = ""
            l_strOPDes = ""
            If GetOtherUserLogin(1, l_strName, l_strOPDes) = True Then
                Call WriteUsedInform("无卡注销:" & Trim(m_strOrderNo) & ",房号:" & Trim(m_strRoomNo) & ",操作:" & l_strName & "|" & l_strOPDes)
                m_blnUpdateFlag = True
            Else
                ' A refusal keeps the form open and leaves the flag unchanged.
                Call ShowTostMessage(Me, "对不起,您没有无卡注销权限！", 2000, True)
                Exit Sub
            End If
        End If
        Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '读房卡
        Dim l_strLockSerialNO As String
        Dim l_datStartTime, l_datEndTime As Date
        Dim l_strCardNo, l_strCustName As String
        Dim l_blnLostFlag As Boolean

        On Error GoTo L0
        ' Fields are cleared before reading, so a failed read leaves the room box empty, which
        ' Button4_Click then treats as a room mismatch.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox3.Text = ""
        LabelT1.Text = ""
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""


        l_strLockSerialNO = ""
        l_strCustName = ""
        l_strCardNo = ""
        ' Picker times and empty strings seed the locals; after a successful read the locals are
        ' copied into the controls.
        l_datStartTime = DateTime1.Value
        l_datEndTime = DateTime2.Value
        l_blnLostFlag = False

        If m_objLock.ReadCardFromLock(l_strLockSerialNO, l_strCardNo, l_strCustName, l_datStartTime, l_datEndTime, l_blnLostFlag) = True Then
            Dim l_strRoomNo As String
            ' Falls back to the raw lock number when no room in the current chain matches it.
            l_strRoomNo = GetRoomNoFromLockNo(l_strLockSerialNO)
            TextBox1.Text = l_strRoomNo
            TextBox2.Text = l_strCardNo               ' 门锁卡号
            DateTime1.Value = l_datStartTime
            DateTime2.Value = l_datEndTime
            CheckBox1.Checked = l_blnLostFlag
            ' Reloading by room can replace the card's start and end times with the booking's
            ' SelectRoomTime and Cancel_Date.
            Call GetRoomCustonInform(l_strRoomNo)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '注销门锁卡
        On Error GoTo L0
        ' Reads the card first so the room check and the saved record use the card's own room and
        ' card number.
        Call Button3_Click(sender, e)
        ' Example: the form was opened for room 0805 but the card maps to 0806, so clearing stops
        ' with a message and nothing is saved.
        If Trim(TextBox1.Text) <> Trim(m_strRoomNo) Then
            Call ShowTostMessage(Me, "对不起,卡中房号为 " & Trim(TextBox1.Text) & " 非本房间卡,不能继续退房！", 4000, True)
            Exit Sub
        End If
        If m_objLock.ClearRoomLock = True Then
            Call ShowTostMessage(Me, "已成功注销门锁卡！", 1000, True)
            ' False records the row as a cancellation rather than a card issue.
            Call SaveMadeCardList(False)
            m_blnUpdateFlag = True
            Me.Close()
        Else
            MsgBox("注销卡操作错误！", vbExclamation + vbOKOnly, "注销——提示")
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '查看制卡记录
        On Error GoTo L0
        ' Lists card records for the room currently in the box: the form's room after loading, or
        ' the card's room after a read.
        Dim l_frmA As New frmLockMadeList(Trim(TextBox1.Text))
        l_frmA.ShowDialog(Me)
        l_frmA.Dispose()
        l_frmA = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Returns the trimmed room number itself when it is blank, when no room in the current chain
    ''' matches, or when the stored lock number is null or blank; otherwise it returns the room's
    ''' Room_LockNo.
    ''' </summary>
    Private Function GetLockNoFromRoom(ByVal p_strRoomNo As String) As String
        On Error GoTo L0
        GetLockNoFromRoom = Trim(p_strRoomNo)
        If Trim(p_strRoomNo).Length = 0 Then Exit Function

        sqlstr = "SELECT a.Room_LockNo FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo" _
        & " AND a.Room_No='" & Replace(Trim(p_strRoomNo), "'", "''") & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_LockNo")) AndAlso Len(Trim(mds.Tables(0).Rows(0).Item("Room_LockNo"))) > 0 Then
                        GetLockNoFromRoom = Trim(mds.Tables(0).Rows(0).Item("Room_LockNo"))
                        Exit Function
                    End If
                End If
            End If
        End If
        Exit Function
L0:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Reverse of GetLockNoFromRoom: maps a lock number to its room in the current chain, returning
    ''' the trimmed lock number unchanged when nothing matches or the query fails.
    ''' </summary>
    Private Function GetRoomNoFromLockNo(ByVal p_strLockNo As String) As String
        'LockNo指:桌号,锁号,电话号码,甚至插钥匙的孔号。
        On Error GoTo L0
        GetRoomNoFromLockNo = Trim(p_strLockNo)
        If Trim(p_strLockNo).Length = 0 Then Exit Function

        sqlstr = "SELECT a.Room_No FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo" _
        & " AND a.Room_LockNo='" & Replace(Trim(p_strLockNo), "'", "''") & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                        GetRoomNoFromLockNo = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                        Exit Function
                    End If
                End If
            End If
        End If
        Exit Function
L0:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Writes one row to the card record table and returns whether the insert ran; any error
    ''' returns False.
    ''' </summary>
    Private Function SaveMadeCardList(Optional ByVal p_blnMadeCard As Boolean = True) As Boolean
        On Error GoTo L0
        SaveMadeCardList = False
        Dim l_strOrderNo As String = ""

        ' Takes the order of the newest checked-in booking (highest ListNo) for the room in the
        ' box; if none exists, the order number is saved empty.
        sqlstr = "SELECT TOP 1 a.ListNo,a.Order_No FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1)"
        sqlstr = sqlstr & " AND (a.Room_BillState=2) AND a.Room_No='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "' ORDER BY a.ListNo DESC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                        l_strOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        sqlstr = "INSERT INTO TR_Room_MadeLock_List(Chain_No,TradeTime,TradeMan,Order_No,Room_No,Card_No,LostFlag,StartTime,EndTime,DoType)"
        ' TradeTime is the database server's GETDATE(), not the local clock.
        sqlstr = sqlstr & " VALUES('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "',GETDATE(),'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
        sqlstr = sqlstr & ",'" & Replace(Trim(l_strOrderNo), "'", "''") & "'" & ",'" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "','" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "'"
        ' The lost flag is stored as 1 or 0, and the times as yyyy-MM-dd HH:mm:ss text.
        If Me.CheckBox1.Checked = True Then
            sqlstr = sqlstr & ",1,'" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Else
            sqlstr = sqlstr & ",0,'" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        If p_blnMadeCard = True Then
            ' Lock type "3" adds a demo marker to DoType, giving 制卡-演示 or 注销-演示.
            If Trim(main_ParamList.m_strLockType) = "3" Then
                sqlstr = sqlstr & ",'制卡-演示')"
            Else
                sqlstr = sqlstr & ",'制卡')"
            End If
        Else
            If Trim(main_ParamList.m_strLockType) = "3" Then
                sqlstr = sqlstr & ",'注销-演示')"
            Else
                sqlstr = sqlstr & ",'注销')"
            End If
        End If
        Return RunCommSql(sqlstr, True, False, False)

L0:
        Err.Clear()
        Return False
    End Function

End Class
