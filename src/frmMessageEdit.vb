''' <summary>
''' A dialog for creating or editing a message left for a room, stored as one row of
''' TR_Message_List. The caller sets m_blnNewFlag, m_strRoomNo and m_strListNo before showing it,
''' and reads m_blnUpdateFlag after it closes. Load takes the server time and fills defaults. It
''' then calls InitBasicItem to fill the type list and InitMsgInform to load an existing row and
''' find an order number written after "单号" in the text. Save (Button1 or F1) goes through SaveItem,
''' and Button3 marks the message as read. Button4 opens the linked order, and Button5 hands over to
''' the main form's pre-authorization report. All queries share the sqlstr and mds variables, so
''' each step clears or replaces mds before using it.
''' </summary>
Public Class frmMessageEdit
    ''' <summary>
    ''' When True, InitMsgInform reads no row, Button3 stays disabled and SaveItem inserts instead
    ''' of updating.
    ''' </summary>
    Public m_blnNewFlag As Boolean '新登记标志
    ''' <summary>
    ''' Load resets this to False; only a successful save or completion sets it True before closing.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean '更新标志
    ''' <summary>
    ''' Only seeds TextBox1 in Load; for an existing message InitMsgInform replaces it with the
    ''' stored Room_No.
    ''' </summary>
    Public m_strRoomNo As String '房号
    ''' <summary>
    ''' Key of the row being edited; it is concatenated unquoted into WHERE clauses, so it must hold
    ''' plain numeric text.
    ''' </summary>
    Public m_strListNo As String '留言单号
    ''' <summary>
    ''' Read once at load and reused as TradeTime on insert, so a new row records when the dialog
    ''' opened rather than when it was saved.
    ''' </summary>
    Dim m_datServerTime As Date '时间

    ''' <summary>
    ''' Order link filled by InitMsgInform from the message text and used by Button4; the "0"
    ''' default for the list number is what ShowCheckInEdit gets if no row supplies one.
    ''' </summary>
    Dim m_strSelOrderNo As String = "" '单号
    Dim m_strSelRoomNo As String = "" '房号
    Dim m_strSelBListNo As String = "0" '单号
    Dim m_intSelOrderState As Integer = 0 '单号状态

    ''' <summary>
    ''' Doubles single quotes so the value can sit inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil; it does nothing for values placed unquoted.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    Private Sub frmMessageEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '按键

        If e.KeyCode = Keys.Escape Then
            ' Shortcuts only act while the matching button is enabled, so F1 cannot save a message
            ' already shown as done.
            If Button2.Enabled Then
                Call Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmMessageEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '加载
        On Error GoTo ErrorHandler

        m_datServerTime = GetServerDate()

        TextBox1.Text = Trim(m_strRoomNo) '房号
        TextBox2.Text = "" '消息内容
        ' Cleared so Button4's visibility depends only on what InitMsgInform finds in this load.
        m_strSelOrderNo = ""

        DateTime1.Value = m_datServerTime '时间
        LabelT1.Text = Format(m_datServerTime, "yyyy-MM-dd HH:mm:ss")
        LabelT2.Text = main_ParamList.m_strUserName
        ' Defaults for a new message; for an existing one InitMsgInform overwrites these labels.
        LabelT3.Text = "有效"
        LabelT4.Text = main_ParamList.m_strUserName
        CheckBox1.Checked = True

        ' Order matters: InitBasicItem sets the default type first, so a stored MsgType loaded
        ' afterwards replaces it.
        Call InitBasicItem() '初始化基本资料
        Call InitMsgInform() '初始化消息数据

        If m_blnNewFlag Then
            Button3.Enabled = False
        Else
            Button3.Enabled = True
        End If

        ' A completed message (MsgState > 0) disables both saving and completing, leaving the
        ' dialog view-only.
        If Trim(LabelT3.Text) = "完成" Then
            Button1.Enabled = False
            Button3.Enabled = False
        End If

        ' Same threshold as Button4_Click: an order number must be longer than 11 characters to be
        ' offered.
        If m_strSelOrderNo.Length > 11 Then
            Button4.Visible = True
        Else
            Button4.Visible = False
        End If

        ' The pre-authorization type hides Button4 even when an order was found and shows Button5
        ' instead.
        If Trim(ComboBox1.Text) = "预授权消息" Then
            Button4.Visible = False
            Button5.Visible = True
        Else
            Button5.Visible = False
        End If

        ' The first tick disables the timer and moves focus to the message text.
        Timer1.Enabled = True
        m_blnUpdateFlag = False
        Exit Sub

' Any error during loading is reported and the dialog closes without showing.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        Me.Close()
    End Sub

    Private Sub InitBasicItem()
        '初始化基本资料

        On Error GoTo ErrorHandler

        ' The list is a blank entry, then a fixed guest entry, then this chain's types sorted by
        ' name; nothing removes duplicates.
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("宾客消息")

        '消息编号 特殊消息,宾客消息,预授权消息

        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' AND Item_Type='消息类型'"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"

        If mds IsNot Nothing Then mds.Clear()

        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim intMNum As Integer
                intMNum = mds.Tables(0).Rows.Count
                If intMNum > 0 Then
                    Dim intLoop As Integer
                    For intLoop = 0 To intMNum - 1
                        ' Null names are skipped, not added as blanks.
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("Item_Name")) = False Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Item_Name")))
                        End If
                    Next intLoop
                End If
            End If
            mds.Clear()
        End If

        ComboBox1.Text = "宾客消息"

        Exit Sub

' Errors are swallowed, so a failed query leaves only the two fixed entries.
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub InitMsgInform()
        '初始化消息数据

        On Error GoTo ErrorHandler

        ' New messages have no row to read and no text to scan for an order number.
        If m_blnNewFlag = True Then Exit Sub

        m_strListNo = Trim(m_strListNo)
        If m_strListNo.Length = 0 Then Exit Sub

        sqlstr = "SELECT * FROM TR_Message_List WHERE ListNo=" & m_strListNo
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) = False Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0).Item("Room_No")) '房号
                    Else
                        TextBox1.Text = "" '房号
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("MsgText")) = False Then
                        TextBox2.Text = Trim(mds.Tables(0).Rows(0).Item("MsgText")) '消息内容
                    Else
                        TextBox2.Text = "" '消息内容
                    End If


                    If IsDBNull(mds.Tables(0).Rows(0).Item("MsgType")) = False Then
                        ' Adding the stored type first lets ComboBox1 show it even if it is no
                        ' longer a configured type, and it can then appear twice.
                        ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(0).Item("MsgType"))) '消息类型
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0).Item("MsgType")) '消息类型
                    Else
                        ComboBox1.Text = "" '消息类型
                    End If


                    ' A null reminder time keeps the server-time default set in Load.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("MsgAutoTime")) = False Then
                        DateTime1.Value = mds.Tables(0).Rows(0).Item("MsgAutoTime") '提醒时间
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("MsgAutoFlag")) = False Then
                        ' Any positive flag checks the box; 0 or null leaves it unchecked.
                        If mds.Tables(0).Rows(0).Item("MsgAutoFlag") > 0 Then
                            CheckBox1.Checked = True
                        Else
                            CheckBox1.Checked = False
                        End If
                    Else
                        CheckBox1.Checked = False
                    End If


                    If IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) = False Then
                        LabelT1.Text = Format(CDate(mds.Tables(0).Rows(0).Item("TradeTime")), "yyyy-MM-dd HH:mm:ss") '登记时间
                    Else
                        LabelT1.Text = "" '登记时间
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) = False Then
                        LabelT2.Text = Trim(mds.Tables(0).Rows(0).Item("TradeMan")) '操作员
                    Else
                        LabelT2.Text = "" '操作员
                    End If

                    ' State is reset to valid and becomes done only when MsgState is positive.
                    LabelT3.Text = "有效"
                    If IsDBNull(mds.Tables(0).Rows(0).Item("MsgState")) = False Then
                        If mds.Tables(0).Rows(0).Item("MsgState") > 0 Then
                            LabelT3.Text = "完成" '消息状态
                        End If
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("MsgOkMan")) = False Then
                        LabelT4.Text = mds.Tables(0).Rows(0).Item("MsgOkMan") '查看完成
                    Else
                        LabelT4.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("MsgEveryDay")) = False Then
                        If mds.Tables(0).Rows(0).Item("MsgEveryDay") > 0 Then
                            CheckBox2.Checked = True
                        Else
                            CheckBox2.Checked = False
                        End If
                    Else
                        CheckBox2.Checked = False
                    End If

                End If

                mds.Clear()
            End If
        End If

        ' This scan also runs when no row was found, using whatever text is in TextBox2.
        Dim strTemp As String
        strTemp = Trim(TextBox2.Text)
        Dim nPos As Integer
        nPos = InStr(strTemp, "单号")
        If nPos > 0 Then
            ' Takes up to 18 characters after the two-character marker. For example, if "单号"
            ' starts at position 5, Mid starts at 7; if only 12 characters follow, strTemp holds
            ' those 12. At least 11 characters are needed to query.
            strTemp = Mid(strTemp, nPos + 2, 18)

            If strTemp.Length > 10 Then
                ' The first branch (MYID 1) gives one row per room of the order. The second (MYID
                ' 2) gives the order alone with a blank room and ListNo 0. Sorting puts room rows
                ' first by lowest list number, so row 0 is the first room if the order has any
                ' rooms.
                sqlstr = "SELECT 1 AS MYID,a.Order_No,a.Order_State,b.Room_No,b.ListNo FROM TR_Order_Inform a,TR_Order_Room_List b WHERE b.Order_No=a.Order_No AND a.Order_No='" & SqlText(strTemp) & "'"
                sqlstr = sqlstr & " UNION SELECT 2 AS MYID,Order_No,Order_State,'' AS Room_No,0 AS ListNo FROM TR_Order_Inform WHERE Order_No='" & SqlText(strTemp) & "'"
                sqlstr = sqlstr & " ORDER BY MYID ASC,b.ListNo ASC"

                If mds IsNot Nothing Then mds.Clear()

                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) = False Then
                                ' Only row 0 is used; if the order is not found, the four fields
                                ' keep their earlier values.
                                m_strSelOrderNo = mds.Tables(0).Rows(0).Item("Order_No")
                            End If

                            If IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) = False Then
                                m_intSelOrderState = mds.Tables(0).Rows(0).Item("Order_State")
                            End If

                            If IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) = False Then
                                m_strSelRoomNo = mds.Tables(0).Rows(0).Item("Room_No")
                            End If

                            If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                                m_strSelBListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                            End If
                        End If

                        mds.Clear()
                    End If
                End If
            End If
        End If
        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only after a successful insert, or with the update's RunCommSql result. Empty
    ''' message text shows a prompt and returns False.
    ''' </summary>
    Private Function SaveItem() As Boolean
        '保存记录

        On Error GoTo ErrorHandler

        Dim blnFlag As Boolean = False

        Dim strTemp As String = Trim(TextBox2.Text)
        Dim strRoomNo = Trim(TextBox1.Text)

        If strTemp.Length = 0 Then
            MsgBox("请输入消息留言内容！", MsgBoxStyle.Exclamation, "提示")
            Return blnFlag
        End If

        Dim intType As Integer = 0
        ' CheckBox2 drives MsgEveryDay, which Button3 uses to decide whether a message repeats
        ' daily.
        If CheckBox2.Checked = True Then intType = 1

        If m_blnNewFlag Then '新记录

            ' A new row starts with MsgState 0 and an empty MsgOkMan, so it counts as valid and
            ' unread.
            sqlstr = "INSERT INTO TR_Message_List(Chain_No,TradeTime,TradeMan,Room_No,MsgType,MsgText,MsgState,MsgAutoFlag,MsgAutoTime,MsgOkMan,MsgEveryDay)"
            sqlstr = sqlstr & " VALUES('" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "','" & Format(m_datServerTime, "yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "','" & SqlText(main_ParamList.m_strUserName) & "','" & SqlText(strRoomNo) & "','" & SqlText(Trim(ComboBox1.Text)) & "','" & SqlText(strTemp) & "',0,"

            ' The branches differ only in MsgAutoFlag (1 or 0); the reminder time is written
            ' either way.
            If CheckBox1.Checked Then '启用定时提醒功能
                sqlstr = sqlstr & "1,'" & Format(DateTime1.Value, "yyyy-MM-dd HH:mm:ss") & "','',"
                sqlstr = sqlstr & Trim(intType.ToString) & ")"
            Else
                sqlstr = sqlstr & "0,'" & Format(DateTime1.Value, "yyyy-MM-dd HH:mm:ss") & "','',"
                sqlstr = sqlstr & Trim(intType.ToString) & ")"
            End If

            If RunCommSql(sqlstr, True, False, False) Then

                ' The stored procedure gets the same chain, TradeTime, user and room as the
                ' insert. Its result is ignored, so the save still counts as successful if it
                ' fails.
                If strRoomNo.Length > 0 Then
                    sqlstr = "EXECUTE TR_MsgSaveToRoom '"
                    sqlstr = sqlstr & SqlText(Trim(main_ParamList.m_strCurrentChainNo))
                    sqlstr = sqlstr & "','" & Format(m_datServerTime, "yyyy-MM-dd HH:mm:ss")
                    sqlstr = sqlstr & "','"
                    sqlstr = sqlstr & SqlText(main_ParamList.m_strUserName)
                    sqlstr = sqlstr & "','" & SqlText(strRoomNo) & "'"

                    RunCommSql(sqlstr, True, False, False)

                End If

                ' If the insert fails, execution reaches Over and returns False without logging.
                WriteUsedInform("新建消息留言:房号:" & strRoomNo & "," & strTemp)

                Return True
            End If
        Else
            ' The update leaves Room_No, TradeTime, TradeMan and MsgState unchanged, so a room
            ' edited here reaches only the log text.
            sqlstr = "Update TR_Message_List Set MsgType='" & SqlText(Trim(ComboBox1.Text)) & "'" '消息类型
            sqlstr = sqlstr & ",MsgAutoTime='" & Format(DateTime1.Value, "yyyy-MM-dd HH:mm:ss") & "'" '自动提醒时间

            If CheckBox1.Checked Then '启用定时提醒功能
                sqlstr = sqlstr & ",MsgAutoFlag=1,MsgText='" & SqlText(strTemp) & "'"
            Else
                sqlstr = sqlstr & ",MsgAutoFlag=0,MsgText='" & SqlText(strTemp) & "'"
            End If

            sqlstr = sqlstr & ",MsgEveryDay=" & Trim(intType.ToString) & " WHERE ListNo=" & Trim(m_strListNo)

            blnFlag = RunCommSql(sqlstr, True, False, False)
            WriteUsedInform("修改消息留言:房号:" & strRoomNo & "," & strTemp)
        End If
Over:
        Return blnFlag

' Reports the error, then returns blnFlag as it stood when the error occurred.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        GoTo Over
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '取消
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '确定
        If SaveItem() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '已看完成 修改消息状态
        On Error GoTo ErrorHandler

        ' A daily message is not closed: its reminder moves forward one day (08:00 becomes 08:00
        ' the next day) and it stays active. Otherwise MsgState becomes 1.
        If CheckBox2.Checked = True Then
            sqlstr = "UPDATE TR_Message_List SET MsgOkMan='" & SqlText(main_ParamList.m_strUserName) & "',MsgAutoTime = dateadd(day,1,MsgAutoTime),MsgEveryDay=1 WHERE ListNo=" & m_strListNo
        Else
            sqlstr = "UPDATE TR_Message_List SET MsgState=1,MsgOkMan='" & SqlText(main_ParamList.m_strUserName) & "',MsgEveryDay=0 WHERE ListNo=" & m_strListNo
        End If

        If RunCommSql(sqlstr, True, False, False) Then
            ' In both cases, the room with this number in the current chain, found through its
            ' room type, has Msg_ListNo reset to 0.
            If Trim(TextBox1.Text).Length > 0 Then
                '修改房间消息状态
                sqlstr = "UPDATE TR_Room_Inform SET Msg_ListNo=0 FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo"
                sqlstr = sqlstr & " AND b.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' AND a.Room_No='" & SqlText(Trim(TextBox1.Text)) & "'"
                RunCommSql(sqlstr, True, False, False)
            End If

            WriteUsedInform("完成消息留言:房号:" & Trim(TextBox1.Text) & "," & Trim(TextBox2.Text))

            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrorHandler
        ' Disabled before anything else so the focus change happens only once.
        Timer1.Enabled = False
        TextBox2.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '单据资料
        On Error GoTo ErrorHandler
        If m_strSelOrderNo.Length > 11 Then

            ' An order in state 0, or one with no room, opens the booking editor; otherwise the
            ' check-in editor opens on the found room and its list number.
            If m_intSelOrderState = 0 Or m_strSelRoomNo.Length = 0 Then
                Dim frmT As New frmBookEdit("", "", "", "", "")
                frmT.m_blnNewFlag = False   '新登记标志
                frmT.m_strDefRoomNo = ""
                frmT.m_strOrderNo = m_strSelOrderNo
                frmT.ShowDialog(Me)
                Dim blnFlag As Boolean = frmT.m_blnUpdateFlag
                frmT.Dispose()
                frmT = Nothing
            Else
                Call ShowCheckInEdit(m_strSelOrderNo, m_strSelBListNo, m_strSelRoomNo, False, "", False, False, Nothing, False)
            End If

        Else
            Exit Sub
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '预授权
        On Error GoTo ErrorHandler
        ' The dialog closes first, then the main form's handler runs with this button's sender and
        ' event arguments.
        Me.Close()
        main_Form.RPS_MenuReckoneportSO9(sender, e)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

End Class
