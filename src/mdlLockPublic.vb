''' <summary>
''' Wraps two modal dialogs as yes/no calls: one clears a room key for an order, room and list
''' number, and the other asks another user to sign in for an action type. Each returns True only
''' when its dialog sets m_blnUpdateFlag, and an error raised before that flag is read leaves False.
''' </summary>
Module mdlLockPublic
    Public Function LockClearRoomKey(ByVal p_strOrderNo As String, ByVal p_strRoomNo As String, ByVal p_strBListNo As String) As Boolean
        On Error GoTo L0

        LockClearRoomKey = False
        ' When lock clearing is switched off in main_ParamList, the call counts as done and
        ' returns True with no dialog.
        If main_ParamList.m_blnLockClearDo = False Then
            LockClearRoomKey = True
            Exit Function
        End If

        Dim x_dlgLockClear As frmLockClearOut
        x_dlgLockClear = New frmLockClearOut
        x_dlgLockClear.m_strOrderNo = Trim(p_strOrderNo)
        x_dlgLockClear.m_strRoomNo = Trim(p_strRoomNo)
        x_dlgLockClear.m_strBListNo = Trim(p_strBListNo)

        x_dlgLockClear.ShowDialog()

        If x_dlgLockClear.m_blnUpdateFlag = True Then
            LockClearRoomKey = True
        End If

        x_dlgLockClear.Dispose()
        x_dlgLockClear = Nothing

        Exit Function
L0:
        Err.Clear()
    End Function

    Public Function GetOtherUserLogin(ByVal p_intDoTypeID As Integer, ByRef p_strUserNo As String, ByRef p_strUserName As String) As Boolean
        On Error GoTo L0

        GetOtherUserLogin = False
        ' The outputs are blanked first, so a cancelled dialog or an error leaves them empty.
        p_strUserNo = ""
        p_strUserName = ""

        Dim x_dlgUserPswd As frmUserPswdCheck
        x_dlgUserPswd = New frmUserPswdCheck
        x_dlgUserPswd.m_intDoTypeID = p_intDoTypeID

        x_dlgUserPswd.ShowDialog()

        If x_dlgUserPswd.m_blnUpdateFlag = True Then
            p_strUserNo = x_dlgUserPswd.m_strUserNo
            p_strUserName = x_dlgUserPswd.m_strUserName
            GetOtherUserLogin = True
        End If

        x_dlgUserPswd.Dispose()
        x_dlgUserPswd = Nothing

        Exit Function
L0:
        Err.Clear()
    End Function
End Module
