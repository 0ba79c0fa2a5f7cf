' Shows one room of the current chain and lets the operator place or lift a temporary lock on it,
' or, outside self-lock mode, close with Button4 to hand back the text in TextBoxX3. The caller
' sets m_strRoomNo, m_strRoomState and m_blnSelfLockFlg before showing the form, and reads
' m_blnUpdateFlag, m_blnSitedFlag and m_strCustomName after it closes. Load fills the boxes, reads
' the stored lock flag and mark through InitItemInfor, and enables either Button2 (lock) or
' Button3 (unlock). Locking saves the current Room_State into Keep_OldState, and unlocking reads
' that value back and restores it. Every query reuses the shared sqlstr and mds, so each step
' overwrites the previous one's text and result.
Imports DevComponents.DotNetBar.Controls

Public Class frmRoomSetLock
    ''' <summary>
    ''' Set True only after the first UPDATE of a lock or unlock succeeds, and reset to False on
    ''' every Load.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strRoomNo As String
    Public m_strRoomState As String
    ''' <summary>
    ''' True only when the form closed through Button4.
    ''' </summary>
    Public m_blnSitedFlag As Boolean
    Public m_strCustomName As String
    Public m_blnSelfLockFlg As Boolean = False

    ''' <summary>
    ''' Keyboard shortcuts go through the same Enabled and Visible checks as the buttons, so F1 and
    ''' F4 cannot lock an already locked room or unlock an unlocked one.
    ''' </summary>
    Private Sub frmRoomSetLock_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button2.Enabled Then Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F4 Then
            If Me.Button3.Visible And Me.Button3.Enabled Then Button3_Click(sender, e)
        End If
    End Sub
    Private Sub frmRoomSetLock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo err_

        Me.TextBoxX1.Text = Trim(m_strRoomNo)
        Me.TextBoxX2.Text = Trim(m_strRoomState)
        Me.TextBoxX3.Text = ""

        Call InitItemInfor()

        ' The room counts as locked if either the stored Keep_Flag or the passed state text says
        ' so, and exactly one of Button2 and Button3 is enabled.
        If Me.CheckBoxX1.Checked Or Trim(Me.TextBoxX2.Text) = "锁房" Then
            Me.Button2.Enabled = False
            Me.Button3.Enabled = True
        Else
            Me.Button2.Enabled = True
            Me.Button3.Enabled = False
        End If

        m_strCustomName = ""
        ' In self-lock mode the mark is prefilled and unlock and Button4 are hidden, so the only
        ' actions left are locking and closing.
        If m_blnSelfLockFlg = False Then
            Me.Button3.Visible = True
            Me.Button4.Visible = True
        Else
            Me.TextBoxX3.Text = "自助选房"
            Me.Button3.Visible = False
            Me.Button4.Visible = False
        End If

        m_blnSitedFlag = False
        m_blnUpdateFlag = False
        ' Focus is set later by the timer, because a form that is not yet shown cannot take it.
        Me.Timer1.Enabled = True

        Exit Sub
' Any error is cleared silently, so the form may open with fields only partly filled.
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The join on TypeListNo limits the match to the room in the current chain, and only the first
    ''' row is read. A Keep_Flag above zero, for example 2, ticks the box, while NULL or 0 leaves it
    ''' clear.
    ''' </summary>
    Private Sub InitItemInfor()
        On Error GoTo Err_

        sqlstr = "SELECT a.Keep_Flag,a.Keep_Mark FROM TR_Room_Inform a,TR_Room_Type b " & _
                 "WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' " & _
                 "AND a.Room_No='" & Replace(Trim(m_strRoomNo), "'", "''") & "'"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Keep_Mark")) Then
                        Me.TextBoxX3.Text = Trim(mds.Tables(0).Rows(0).Item("Keep_Mark"))
                    Else
                        Me.TextBoxX3.Text = ""
                    End If
                    Me.CheckBoxX1.Checked = False
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Keep_Flag")) Then
                        If mds.Tables(0).Rows(0).Item("Keep_Flag") > 0 Then
                            Me.CheckBoxX1.Checked = True
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If

        Exit Sub
Err_:
        ' Unlike the other handlers, a lookup error here is shown to the user.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Room_State is copied into Keep_OldState before TR_SetRoomState changes it, so unlocking can
    ''' restore it. Calling the procedure first would store the locked state instead. The result of
    ''' the procedure call is ignored, and the form closes with the update flag set once the first
    ''' UPDATE succeeds.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_
        sqlstr = "UPDATE TR_Room_Inform SET Keep_OldState=Room_State,Keep_Flag=1,Keep_Mark='" & Replace(Trim(Me.TextBoxX3.Text), "'", "''") & "' FROM TR_Room_Inform a,TR_Room_Type b " & _
                 "WHERE a.TypeListNo=b.ListNo AND a.Room_No='" & Replace(Trim(m_strRoomNo), "'", "''")
        sqlstr = sqlstr & "' AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            sqlstr = "EXECUTE TR_SetRoomState '" & Replace(m_strRoomNo, "'", "''") & _
                                          "',7,0,'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','临时锁房',0,0"
            Call RunCommSql(sqlstr, True, False, False)
            Call WriteUsedInform("设置临时锁房:" & m_strRoomNo)
            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_
        ' Stays 0 when no row matches or Keep_OldState is NULL, so the room is then set to state
        ' 0.
        Dim intOldRoomState As Integer = 0

        sqlstr = "SELECT a.Keep_OldState FROM TR_Room_Inform a,TR_Room_Type b " & _
                 "WHERE a.TypeListNo=b.ListNo AND a.Room_No='" & Replace(Trim(m_strRoomNo), "'", "''") & "' " & _
                 "AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Keep_OldState")) Then
                        intOldRoomState = mds.Tables(0).Rows(0).Item("Keep_OldState")
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' Keep_OldState is read above before this clears it. For example, a stored 3 is passed to
        ' the procedure below as the new state.
        sqlstr = "UPDATE TR_Room_Inform SET Keep_OldState=0,Keep_Flag=0,Keep_Mark='' FROM TR_Room_Inform a,TR_Room_Type b " & _
                 "WHERE a.TypeListNo=b.ListNo AND a.Room_No='" & Replace(Trim(m_strRoomNo), "'", "''")
        sqlstr = sqlstr & "' AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            sqlstr = "EXECUTE TR_SetRoomState '" & Replace(m_strRoomNo, "'", "''") & _
                                          "'," & intOldRoomState & ",0,'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','临时解锁',0,0"
            Call RunCommSql(sqlstr, True, False, False)
            Call WriteUsedInform("临时锁房解锁:" & m_strRoomNo)

            m_blnUpdateFlag = True
            Me.Close()
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub TextBoxX3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown
        ' Pressing Enter in the mark box locks the room, but only while locking is enabled.
        If e.KeyCode = Keys.Enter Then
            If Me.Button2.Enabled Then Call Button2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Nothing is written to the database here, so m_blnUpdateFlag stays False.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        m_blnSitedFlag = True
        m_strCustomName = Trim(Me.TextBoxX3.Text)
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo Err_
        ' Disabled first so the tick fires only once, after the form is visible.
        Me.Timer1.Enabled = False
        Me.TextBoxX3.Focus()

        Exit Sub
Err_:
        Err.Clear()
    End Sub
End Class
