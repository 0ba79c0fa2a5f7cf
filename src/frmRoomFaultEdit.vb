''' <summary>
''' Lets a user create, edit, complete or cancel a repair record for one room, and moves the room's
''' state to match. The caller sets m_strRoomNo, and optionally m_strListNo, before showing the
''' form. Load fills the reason list, uses server time as the default for every time field, then
''' looks up an existing record; that lookup sets m_blnIsNewFlag, which decides whether saving
''' inserts or updates and which buttons are enabled. Saving, completing and cancelling write
''' TR_Room_Fault_List, and all but an edit then call TR_SetRoomState. Every method reuses the same
''' sqlstr and mds variables, so each query replaces the previous one.
''' </summary>
Public Class frmRoomFaultEdit

    ''' <summary>
    ''' The caller reads this after the form closes. It becomes True only after a successful save,
    ''' completion or cancellation, and Load resets it to False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Must be set before Load. It seeds TextBox1 and every lookup, insert and state change; a
    ''' value loaded from the record changes only TextBox1.
    ''' </summary>
    Public m_strRoomNo As String
    ''' <summary>
    ''' Empty means "find the open record for this room". Once a record is found, GetRoomFaultInform
    ''' overwrites this with that record's ListNo.
    ''' </summary>
    Public m_strListNo As String

    ''' <summary>
    ''' Holds the OldRoomState stored with the record. It stays 0 if no record is found or the
    ''' column is null, and Button4 returns the room to this state.
    ''' </summary>
    Private m_intOldRoomState As Integer
    Private m_datServerTime As Date
    ''' <summary>
    ''' Stays True unless GetRoomFaultInform finds a row. It picks insert or update in SaveRoomFault
    ''' and makes Button3 and Button4 do nothing.
    ''' </summary>
    Private m_blnIsNewFlag As Boolean

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        If SaveRoomFault() Then
            m_blnUpdateFlag = True
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' F1 saves only while Button2 is enabled, so a completed or cancelled record cannot be saved
    ''' from the keyboard either.
    ''' </summary>
    Private Sub frmRoomFaultEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Button1_Click(sender, e)
        ElseIf (e.KeyCode = Keys.F1) Then
            If Button2.Enabled Then
                Button2_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmRoomFaultEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SetFormIcon(Me)

        InitBasicInform()

        ' Server time is fetched before the defaults below are set, so the record lookup can
        ' overwrite them afterwards.
        m_datServerTime = GetServerDate()

        TextBox1.Text = Trim$(m_strRoomNo)
        TextBox2.Text = ""
        LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = Trim$(main_ParamList.m_strUserName)
        LabelT3.Text = "待处理"
        DateTime1.Value = m_datServerTime
        DateTime2.Value = m_datServerTime

        ' Reset before the lookup so a new record falls back to 0.
        m_intOldRoomState = 0

        ' Runs after the defaults, so only columns that are not null replace them; for example, a
        ' null StartTime leaves DateTime1 at server time.
        GetRoomFaultInform()
        ' New record: only save. Existing pending record: save, complete and cancel. Completed or
        ' cancelled record: everything disabled. The pending case is detected from the label text
        ' set by the lookup.
        If m_blnIsNewFlag Then
            Button2.Enabled = True
            Button3.Enabled = False
            Button4.Enabled = False
        ElseIf Trim$(LabelT3.Text) = "待处理" Then
            Button2.Enabled = True
            Button3.Enabled = True
            Button4.Enabled = True
        Else
            Button2.Enabled = False
            Button3.Enabled = False
            Button4.Enabled = False
        End If

        ' Focus is deferred to the timer because a control cannot take focus before the form is
        ' shown.
        Timer1.Enabled = True

        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Fills ListView1 with repair-reason names from TR_Basic_Item, both the current chain's and
    ''' those with an empty Chain_No. A null name becomes a single space so the row still appears.
    ''' Any error leaves the list partly filled and is cleared silently.
    ''' </summary>
    Private Sub InitBasicInform()

        On Error GoTo L0

        Dim objItem As ListViewItem
        Dim intR As Integer, i As Integer

        ListView1.Items.Clear()
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE (Item_Type = '维修原因') AND (Chain_No = '" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No = '')"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intR = mds.Tables(0).Rows.Count
                If (intR > 0) Then
                    ' Converts the row count into the last index, because the For bound is
                    ' inclusive.
                    intR = intR - 1
                    For i = 0 To intR
                        objItem = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            objItem.Text = Trim$(CStr(mds.Tables(0).Rows(i)("Item_Name")))
                        Else
                            objItem.Text = " "
                        End If
                        ListView1.Items.Add(objItem)
                    Next i
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' With no m_strListNo, it takes the first record in the current chain for this room with
    ''' BillState 0; otherwise it loads the record with that exact ListNo. Fields come only from the
    ''' first row, and errors are swallowed.
    ''' </summary>
    Private Sub GetRoomFaultInform()

        On Error GoTo L0

        m_blnIsNewFlag = True
        If m_strListNo = "" Then
            sqlstr = "SELECT TOP 1 * FROM TR_Room_Fault_List WHERE Chain_No = '" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Room_No='" & Replace(Trim$(m_strRoomNo), "'", "''") & "' AND BillState=0"
        Else
            sqlstr = "SELECT * FROM TR_Room_Fault_List WHERE ListNo='" & Replace(m_strListNo, "'", "''") & "'"
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then

            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    m_blnIsNewFlag = False

                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_No")) Then
                        TextBox1.Text = Trim$(CStr(mds.Tables(0).Rows(0)("Room_No")))
                    Else
                        TextBox1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) Then
                        Dim datTime As Date = CDate(mds.Tables(0).Rows(0)("TradeTime"))
                        LabelT1.Text = datTime.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) Then
                        LabelT2.Text = Trim$(CStr(mds.Tables(0).Rows(0)("TradeMan")))
                    Else
                        LabelT2.Text = ""
                    End If
                    ' Pending is the fallback when BillState is null or is not 0, 1 or 2.
                    LabelT3.Text = "待处理"
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BillState")) Then
                        Select Case mds.Tables(0).Rows(0)("BillState")
                            Case 0
                                LabelT3.Text = "待处理"
                            Case 1
                                LabelT3.Text = "维修OK"
                            Case 2
                                LabelT3.Text = "已取消"
                        End Select
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("StartTime")) Then
                        DateTime1.Value = CDate(mds.Tables(0).Rows(0)("StartTime"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("EndTime")) Then
                        DateTime2.Value = CDate(mds.Tables(0).Rows(0)("EndTime"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then
                        TextBox2.Text = Trim$(CStr(mds.Tables(0).Rows(0)("Remarks")))
                    Else
                        TextBox2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("OldRoomState")) Then
                        m_intOldRoomState = CInt(mds.Tables(0).Rows(0)("OldRoomState"))
                    End If

                    ' Keeping the ListNo lets later updates target this exact record even when it
                    ' was found by room number.
                    m_strListNo = Trim$(mds.Tables(0).Rows(0)("ListNo").ToString())
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only when the insert or update command succeeds. Any error jumps to L0 and
    ''' leaves the result False.
    ''' </summary>
    Private Function SaveRoomFault() As Boolean

        On Error GoTo L0

        SaveRoomFault = False

        If m_blnIsNewFlag Then
            'Add

            Dim strType As String = ""
            Dim intState As Integer = 0
            ' Reads the room's current state and type before inserting. The state is stored as
            ' OldRoomState so that Button4 can restore it later. If no row matches, state 0 and an
            ' empty type are used.
            sqlstr = "SELECT a.Room_State,b.Room_Type FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo And a.Room_No='" & Replace(Trim$(m_strRoomNo), "'", "''") & "'"
            sqlstr = sqlstr & " AND b.Chain_No='" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            If Not mds Is Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_State")) Then
                        intState = CInt(mds.Tables(0).Rows(0)("Room_State"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_Type")) Then
                        strType = Trim$(CStr(mds.Tables(0).Rows(0)("Room_Type")))
                    End If
                End If
                mds.Clear()
            End If

            ' TradeTime comes from the database's GETDATE() rather than the form. The picker
            ' values are written as yyyy-MM-dd HH:mm:ss text.
            sqlstr = "INSERT INTO TR_Room_Fault_List(Chain_No,TradeTime,TradeMan,Room_No,Room_Type,StartTime,EndTime,BillState,OldRoomState,Remarks)"
            sqlstr = sqlstr & "VALUES('" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "',GETDATE(),'" & Replace(Trim$(main_ParamList.m_strUserName), "'", "''")
            sqlstr = sqlstr & "','" & Replace(Trim$(m_strRoomNo), "'", "''") & "','" & Replace(strType, "'", "''") & "','" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")
            ' BillState 0 marks the record as open, so the next lookup by room number finds it.
            sqlstr = sqlstr & "',0," & Trim$(intState.ToString()) & ",'" & Replace(Trim$(TextBox2.Text), "'", "''") & "')"
            If RunCommSql(sqlstr, True, False, False) Then
                'change room state to 维修
                sqlstr = "EXECUTE TR_SetRoomState '" & Replace(m_strRoomNo, "'", "''") & "',6,2,'" & Replace(Trim$(main_ParamList.m_strUserName), "'", "''") & "','','" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "','设置维修房',0,0"
                ' The result of the state change is ignored; the save counts as successful once
                ' the insert has succeeded.
                RunCommSql(sqlstr, True, False, False)

                SaveRoomFault = True
                WriteUsedInform("设置维修房:" & m_strRoomNo & "," & Trim$(TextBox2.Text))
                Exit Function

            End If
        Else
            ' Editing changes only the times and remarks. BillState and the room's state are left
            ' as they are.
            sqlstr = "UPDATE TR_Room_Fault_List SET StartTime='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & ",EndTime='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & ",Remarks='" & Replace(Trim$(TextBox2.Text), "'", "''") & "' WHERE ListNo='" & Replace(m_strListNo, "'", "''") & "'"
            If RunCommSql(sqlstr, True, False, False) Then
                SaveRoomFault = True
                WriteUsedInform("修改维修房:" & m_strRoomNo & "," & Trim$(TextBox2.Text))
            End If
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Rebuilds TextBox2 from the checked reasons in list order, numbered from 1. For example,
    ''' checking the second and fourth items gives "1.&lt;second&gt;", a line break,
    ''' "2.&lt;fourth&gt;", and a line break. This replaces any typed remarks. If nothing is
    ''' checked, the text is left as it was.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked

        On Error GoTo L0

        Dim i As Integer, intR As Integer, intIndex As Integer
        Dim strT As String = ""
        intIndex = 1
        intR = ListView1.Items.Count
        If intR > 0 Then
            For i = 0 To intR - 1
                If ListView1.Items(i).Checked Then
                    strT = strT & Trim$(intIndex.ToString()) & "." & Trim$(ListView1.Items(i).Text) & vbCrLf
                    intIndex = intIndex + 1
                End If
            Next i
        End If

        If strT.Length > 0 Then
            TextBox2.Text = strT
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Completes the repair. It does nothing for a new record or when ListNo is empty or "0".
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        On Error GoTo L0

        '设置维修完成
        If m_blnIsNewFlag Then
            Exit Sub
        End If
        If m_strListNo.Length = 0 Or m_strListNo = "0" Then
            Exit Sub
        End If
        If MsgBox("确实要设置该维修状态为维修OK吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            ' EndTime is set to database time, ignoring the value in DateTime2.
            sqlstr = "UPDATE TR_Room_Fault_List SET BillState=1,EndTime=GetDate() WHERE ListNo='" & Replace(m_strListNo, "'", "''") & "'"
            If RunCommSql(sqlstr, True, False, False) Then
                'change room state to 合格
                sqlstr = "EXECUTE TR_SetRoomState '" & Replace(m_strRoomNo, "'", "''") & "',5,0,'" & Replace(Trim$(main_ParamList.m_strUserName), "'", "''") & "','','" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "','维修完成',0,1"
                ' As with saving, the state-change result is not checked; the form closes once the
                ' record update succeeds.
                RunCommSql(sqlstr, True, False, False)

                WriteUsedInform("维修完成:" & m_strRoomNo & "," & Trim$(TextBox2.Text))
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Cancels the repair, with the same guards as Button3.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click

        On Error GoTo L0

        '设置撤销维修
        If m_blnIsNewFlag Then
            Exit Sub
        End If
        If m_strListNo.Length = 0 Or m_strListNo = "0" Then
            Exit Sub
        End If
        If MsgBox("确实要取消本次的维修房设置吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            sqlstr = "UPDATE TR_Room_Fault_List SET BillState=2,EndTime=GetDate() WHERE ListNo='" & Replace(m_strListNo, "'", "''") & "'"
            If RunCommSql(sqlstr, True, False, False) Then
                'change room state back to the old state
                sqlstr = "EXECUTE TR_SetRoomState '" & Replace(m_strRoomNo, "'", "''") & "'," & Trim$(m_intOldRoomState.ToString()) & ",0,'" & Replace(Trim$(main_ParamList.m_strUserName), "'", "''") & "','','" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "','撤销维修',0,0"
                RunCommSql(sqlstr, True, False, False)

                WriteUsedInform("维修房撤销:" & m_strRoomNo & "," & Trim$(TextBox2.Text))
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        On Error GoTo L0

        ' Disabled first so the focus call runs only once after Load.
        Timer1.Enabled = False

        'Try to set focus on TextBox2
        TextBox2.Focus()

        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
