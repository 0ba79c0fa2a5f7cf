''' <summary>
''' Maps room-state names to display colours kept in module-level fields shared by every caller.
''' SetRoomViewStateColor must run first: it resets every colour to Linen, then overwrites those
''' whose state name appears in the given DataSet. GetStateColor then looks a trimmed name up in
''' those fields. Errors in either function are discarded, and the colours already set are kept.
''' </summary>
Module mdlRoomStateColor
    Private m_colorRoomFree As Color
    Private m_colorRoomBook As Color
    Private m_colorRoomSited As Color
    Private m_colorRoomDirty As Color
    Private m_colorRoomRepare As Color
    Private m_colorRoomSelf As Color
    Private m_colorRoomTime As Color
    Private m_colorRoomLock As Color
    Private m_colorRoomLong As Color

    ''' <summary>
    ''' Until SetRoomViewStateColor has run, the fields hold Color's default empty value, not Linen,
    ''' so recognised states return that.
    ''' </summary>
    Public Function GetStateColor(ByVal p_strState As String) As Color
        On Error GoTo err_init
        GetStateColor = Color.Linen
        Select Case Trim(p_strState)
            Case "空房"
                GetStateColor = m_colorRoomFree
            Case "预订房"
                GetStateColor = m_colorRoomBook
            Case "在住房"
                GetStateColor = m_colorRoomSited
            Case "退客房"
                GetStateColor = m_colorRoomDirty
            Case "维修房"
                GetStateColor = m_colorRoomRepare
            Case "免费房"
                GetStateColor = m_colorRoomSelf
            Case "钟点房"
                GetStateColor = m_colorRoomTime
            Case "锁房"
                GetStateColor = m_colorRoomLock
            Case "长包房"
                GetStateColor = m_colorRoomLong
            ' Blank or unrecognised names keep the Linen set above.
            Case Else

        End Select
        Exit Function
err_init:
        Err.Clear()
    End Function
    Public Function SetRoomViewStateColor(ByVal p_mds As DataSet) As Boolean
        On Error GoTo err_init
        SetRoomViewStateColor = False
        ' Resetting first means a state missing from the new data falls back to Linen instead of
        ' keeping an earlier colour.
        m_colorRoomFree = Color.Linen
        m_colorRoomBook = Color.Linen
        m_colorRoomSited = Color.Linen
        m_colorRoomDirty = Color.Linen
        m_colorRoomRepare = Color.Linen
        m_colorRoomSelf = Color.Linen
        m_colorRoomTime = Color.Linen
        m_colorRoomLock = Color.Linen
        m_colorRoomLong = Color.Linen
        ' A missing DataSet returns False, but only after the reset, so every state reads as
        ' Linen.
        If p_mds Is Nothing Then Exit Function
        Dim intCount, ii As Integer
        Dim sngColor As Color
        Dim strState, strColor As String
        Dim strTextColor As String

        ' Only the first table is read. With no tables or no rows the result is still True, with
        ' every colour Linen.
        If p_mds.Tables.Count > 0 Then
            intCount = p_mds.Tables(0).Rows.Count
            If intCount > 0 Then
                For ii = 0 To intCount - 1
                    ' A missing State_Name column raises an error that jumps to err_init,
                    ' returning False and keeping the rows already applied.
                    If Not IsDBNull(p_mds.Tables(0).Rows(ii).Item("State_Name")) Then
                        strState = Trim(p_mds.Tables(0).Rows(ii).Item("State_Name"))
                    Else
                        strState = ""
                    End If
                    If Not IsDBNull(p_mds.Tables(0).Rows(ii).Item("State_Color")) Then
                        strColor = p_mds.Tables(0).Rows(ii).Item("State_Color")
                    Else
                        strColor = ""
                    End If

                    ' Rows that lack a name or a colour are skipped. When two rows name the same
                    ' state, the later row wins.
                    If strState.Length > 0 And strColor.Length > 0 Then
                        sngColor = StringToColor(strColor)
                        strTextColor = GetTextColor(p_mds, ii)
                        Select Case strState
                            Case "空房"
                                m_colorRoomFree = sngColor
                            Case "预订房"
                                m_colorRoomBook = sngColor
                            Case "在住房"
                                m_colorRoomSited = sngColor
                            Case "退客房"
                                m_colorRoomDirty = sngColor
                            Case "维修房"
                                m_colorRoomRepare = sngColor
                            Case "免费房"
                                m_colorRoomSelf = sngColor
                            Case "钟点房"
                                m_colorRoomTime = sngColor
                            Case "锁房"
                                m_colorRoomLock = sngColor
                            Case "长包房"
                                m_colorRoomLong = sngColor
                        End Select
                    End If

                Next
            End If

        End If

        SetRoomViewStateColor = True
        Exit Function
err_init:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns the row's TextColor text, or an empty string when the value is null or the column or
    ''' row does not exist.
    ''' </summary>
    Private Function GetTextColor(ByVal p_mds As DataSet, _
                                  ByVal p_intIndex As Integer) As String
        On Error GoTo err_init
        GetTextColor = ""
        If Not IsDBNull(p_mds.Tables(0).Rows(p_intIndex).Item("TextColor")) Then
            GetTextColor = p_mds.Tables(0).Rows(p_intIndex).Item("TextColor")
        End If
        Exit Function
err_init:
        Err.Clear()
    End Function
    ''' <summary>
    ''' The text must be a signed 32-bit ARGB integer; for example "-65536" is 0xFFFF0000, opaque
    ''' red. If CInt cannot convert the text, or it overflows Integer, the error handler returns the
    ''' preset Linen.
    ''' </summary>
    Private Function StringToColor(ByVal p_strColor As String) As Color
        On Error GoTo err_init
        StringToColor = Color.Linen
        Return Color.FromArgb(CInt(p_strColor))
err_init:
        Err.Clear()
    End Function
End Module
