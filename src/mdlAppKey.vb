' Checks a time-limited key that is stored as single characters spread through the xname text of
' rows in three tables. The code turns those characters into a 12-digit timestamp and accepts the
' key only while the server clock is in a short window just after that time. GetKeyFromServer also
' reads day, chain-count, per-PC-control, point-limit and room soft-key values into
' main_ParamList. When its window passes, it checks how many other workstations are active and
' then calls UpdatePCOnLineTime. GetServerRunState repeats the timestamp check with a wider window
' and leaves main_ParamList untouched. Both take the clock from GetKEYServerDate.
Option Strict On
Option Explicit On

Module mdlAppKey
    '==================================================
    '得到服务器时日期
    '==================================================
    Private Function GetKEYServerDate() As Date
        On Error GoTo Err_Handle

        Dim strSql As String
        Dim sRet As New DataSet

        GetKEYServerDate = Now

        strSql = "Select GetDate() As ServerDate"

        sRet = GetDateSet(strSql, True, False)

        If Not sRet Is Nothing Then
            If sRet.Tables.Count > 0 Then
                If sRet.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(sRet.Tables(0).Rows(0).Item("ServerDate")) Then
                        GetKEYServerDate = CDate(sRet.Tables(0).Rows(0).Item("ServerDate"))
                    End If
                End If
            End If

            sRet.Clear()
        End If

        sRet.Dispose()

        sRet = Nothing

        Exit Function
Err_Handle:
        sRet.Dispose()

        sRet = Nothing

        Err.Clear()

        Exit Function
    End Function
    '===================================
    ''' <summary>
    ''' 启动时控次数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetKeyFromServer() As Boolean

        On Error GoTo Err_LocalAddr
        Dim strCodeString As String
        Dim strCode As String
        Dim EftTime As Date
        Dim EftTime1 As Date
        Dim CurrentTime As Date
        Dim ret As Boolean
        Dim ActivateFlag As Boolean
        Dim i As Integer
        Dim uFlag As Integer
        Dim TmpDays As Integer
        Dim TmpK As String
        Dim Temp As String
        Dim SoftPointRecord As Integer = 0
        Dim TmpBit As Integer
        ' The shared settings are reset first, so a missing row leaves known defaults rather than
        ' values from an earlier call: no chain count, per-PC control off, room soft-key flag on.
        ret = False
        ActivateFlag = False
        TmpDays = 0       '系统使用的时间
        main_ParamList.m_intChainAccreditCount = 0
        main_ParamList.m_blnPCKeyControl = False
        main_ParamList.m_blnRoomSoftKeyFlag = True
        CurrentTime = GetKEYServerDate()

        Dim A As String
        Dim C As String
        Dim G As String
        Dim L As String
        Dim M As String
        Dim F As String
        Dim S As String
        Dim T As String
        Dim U As String
        Dim D As String
        Dim V As String
        Dim W As String
        ' Each of the twelve key letters defaults to K, which the digit table below does not map.
        ' A missing row or a too-short xname therefore reuses the previous digit, or 0 at the
        ' start, instead of failing.
        G = "K"
        T = "K"
        A = "K"
        C = "K"
        L = "K"
        M = "K"
        S = "K"
        U = "K"
        F = "K"
        D = "K"
        V = "K"
        W = "K"
        ''取密匙
        '--------------------------
        sqlstr = "Select 1 AS MRID,xname,id From syscolumnperties WHERE id=65 Or id=44 or id=51 or id=47"
        sqlstr = sqlstr + " UNION Select 2 AS MRID,xname,id From ModulePerties WHERE id=37 Or id=11 or id=26 or id=41"
        sqlstr = sqlstr + " UNION Select 3 AS MRID,xname,id From ModuleTempPerties WHERE id=23 Or id=34 or id=29 or id=71 or id=19 OR id=33 or id=35 Or id=55 Or id=53"
        sqlstr = sqlstr + " ORDER BY MRID ASC"

        ' mds and sqlstr are not declared locally, so every querying method here reuses and
        ' overwrites the same objects.
        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, False, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If mds.Tables(0).Rows.Count > 0 Then
                    i = i - 1
                    For uFlag = 0 To i

                        ' A null id becomes 0, which matches no case, so that row is skipped.
                        If Not IsDBNull(mds.Tables(0).Rows(uFlag).Item("id")) Then
                            TmpBit = CInt(mds.Tables(0).Rows(uFlag).Item("id"))
                        Else
                            TmpBit = 0
                        End If
                        Select Case TmpBit
                            Case 65
                                ' Mid is 1-based: Mid(Temp, 6, 1) takes the sixth character, and
                                ' the > 5 length test ensures it exists. Every other case follows
                                ' the same rule with its own position.
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 5 Then
                                    G = Mid(Temp, 6, 1)
                                End If
                            Case 44
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 9 Then
                                    L = Mid(Temp, 10, 1)
                                End If
                            Case 51
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 14 Then
                                    S = Mid(Temp, 15, 1)
                                End If
                            Case 47
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 2 Then
                                    W = Mid(Temp, 3, 1)
                                End If
                            Case 37
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 10 Then
                                    T = Mid(Temp, 11, 1)
                                End If
                            Case 11
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 14 Then
                                    C = Mid(Temp, 15, 1)
                                End If
                            Case 26
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 18 Then
                                    M = Mid(Temp, 19, 1)
                                End If
                            Case 41
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 16 Then
                                    F = Mid(Temp, 17, 1)
                                End If
                            Case 23
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 13 Then
                                    A = Mid(Temp, 14, 1)
                                End If
                            Case 34
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 8 Then
                                    U = Mid(Temp, 9, 1)
                                End If
                            Case 29
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 5 Then
                                    D = Mid(Temp, 6, 1)
                                End If
                            Case 71
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 8 Then
                                    V = Mid(Temp, 9, 1)
                                End If
                            Case 19     '系统使用的时间
                                ' If this row is missing or shorter than 20 characters, TmpDays
                                ' stays 0 and the warning below reports 0 days.
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 19 Then
                                    TmpDays = CInt(main_ParamList.StringToLong(Mid(Temp, 20, 1)))
                                End If
                            Case 33     '可启动的酒店点数
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 19 Then
                                    ' Three characters from position 20 give the chain count,
                                    ' which stays 0 when the row is absent or short.
                                    main_ParamList.m_intChainAccreditCount = CInt(main_ParamList.StringToLong(Mid(Temp, 20, 3)))
                                End If
                            Case 35     '本次密匙强制控制
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                ' No length check is needed because Mid returns an empty string
                                ' when position 11 lies past the end, so a short value leaves
                                ' per-PC control off.
                                If Mid(Temp, 11, 1) = "+" Then
                                    main_ParamList.m_blnPCKeyControl = True
                                End If
                            Case 55
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 30 Then
                                    ' Reads positions 29 to 31, which is why the guard requires
                                    ' more than 30 characters. SoftPointRecord stays 0 otherwise.
                                    SoftPointRecord = CInt(main_ParamList.StringToLong(Mid(Temp, 29, 3)))
                                End If
                            Case 53    'KeyInfo
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 30 Then
                                    ' Keeps the middle part, starting at position 10 with length
                                    ' Temp.Length - 29. For a 31-character value only positions 10
                                    ' and 11 remain. After x becomes 1 and t becomes 0, a leading
                                    ' 0 turns the room soft-key flag off, and any other first
                                    ' character leaves it on.
                                    Temp = Mid(Temp, 10, Temp.Length - 29)
                                    Temp = Temp.Replace("x", "1")
                                    Temp = Temp.Replace("t", "0")
                                    If Mid(Temp, 1, 1) = "0" Then
                                        main_ParamList.m_blnRoomSoftKeyFlag = False
                                    End If
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The letters are joined in this fixed order, not in query or id order. This order decides
        ' which digit lands in which part of the timestamp.
        strCodeString = G + T + A + C + L + M + S + U + F + D + V + W

        strCode = ""
        ' TmpK carries over between iterations, so an unmapped letter repeats the previous digit.
        ' For example, G, K, Z gives 112.
        TmpK = "0"
        'Key
        i = strCodeString.Length
        For uFlag = 1 To i
            Temp = Mid(strCodeString, uFlag, 1)
            Select Case Temp
                Case "P"
                    TmpK = "0"
                Case "G"
                    TmpK = "1"
                Case "Z"
                    TmpK = "2"
                Case "F"
                    TmpK = "3"
                Case "W"
                    TmpK = "4"
                Case "A"
                    TmpK = "5"
                Case "D"
                    TmpK = "6"
                Case "X"
                    TmpK = "7"
                Case "H"
                    TmpK = "8"
                Case "M"
                    TmpK = "9"
            End Select
            strCode = strCode + TmpK
        Next uFlag

        ' The twelve digits are read as yyyy-MM-dd HH:mm: digits 1 to 4 are the year, 5 to 6 the
        ' month, 7 to 8 the day, 9 to 10 the hour and 11 to 12 the minute. CDate throws on an
        ' impossible value such as month 13, which jumps to Err_LocalAddr and returns False.
        Temp = Mid(strCode, 1, 4) + "-" + Mid(strCode, 5, 2) + "-" + Mid(strCode, 7, 2) + " " + Mid(strCode, 9, 2) + ":" + Mid(strCode, 11, 2)
        EftTime = CDate(Temp)
        ' With a key time of 10:00, the server clock must fall between 10:00 and 10:02:30
        ' inclusive.
        EftTime1 = EftTime.AddMinutes(2.5)
        ' Without per-PC control the limit is 999. With it, the limit comes from the id-55 row and
        ' is 0 if that row was missing or short.
        If main_ParamList.m_blnPCKeyControl = False Then
            main_ParamList.m_intSoftControlPoints = 999
        Else
            main_ParamList.m_intSoftControlPoints = SoftPointRecord
        End If

        If EftTime1 >= CurrentTime And CurrentTime >= EftTime Then
            ' The days warning appears only inside a valid window, before the workstation check,
            ' whenever fewer than 9 days are recorded.
            If (TmpDays < 9) Then
                MsgBox("系统提醒:" + vbCrLf + vbCrLf + "您还有 " + Trim(TmpDays.ToString) + " 天使用该系统的权限，请与软件提供商联系！", MsgBoxStyle.Exclamation, "提示")
            End If
            ' HavePCSoftLimitCount reads m_blnPCKeyControl and m_intSoftControlPoints, so it must
            ' run after both are set above. UpdatePCOnLineTime runs only when that check passes.
            If HavePCSoftLimitCount() Then
                main_ParamList.UpdatePCOnLineTime()
                Return True     '合法
            End If
        End If
        Return ret
Err_LocalAddr:
        Err.Clear()
        Return ret
    End Function
    '=================================================
    '软件RDC控制
    ''' <summary>
    ''' 判断是否超过使用点数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function HavePCSoftLimitCount() As Boolean
        On Error GoTo Err_Local
        HavePCSoftLimitCount = False
        If main_ParamList.m_blnPCKeyControl = False Then
            HavePCSoftLimitCount = True
            Exit Function
        End If

        If GetHavePCLimitCount() = True Then
            HavePCSoftLimitCount = True
        End If

        Exit Function
Err_Local:
        Err.Clear()
        Exit Function

    End Function
    '=======================================================
    ''' <summary>
    ''' 允许使用点数
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetHavePCLimitCount() As Boolean
        On Error GoTo Err_Local
        Dim intPCCount As Integer = 0
        GetHavePCLimitCount = False

        ' Single quotes in the serial number are doubled so that it stays a single SQL string
        ' literal.
        sqlstr = "SELECT COUNT(ListNo)AS PCCount FROM TR_WorkPC_List Where PCSerialNo<>'" + Replace(main_ParamList.m_strLockPCSerialNo, "'", "''") + "' And LastInTime>DATEADD(minute,-10,GETDATE())"

        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("PCCount")) Then
                        intPCCount = CInt(mds.Tables(0).Rows(0).Item("PCCount"))
                    Else
                        intPCCount = 0
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' The test is >= because this workstation is not in the count, so a limit of 0 refuses
        ' every start.
        If intPCCount >= main_ParamList.m_intSoftControlPoints Then
            MsgBox("对不起，系统使用授权点数已满，请联系系统维护人员！" + vbCrLf + vbCrLf + "授权数: " + Trim(main_ParamList.m_intSoftControlPoints.ToString) + "   当前链接数: " + Trim(Str(intPCCount)), MsgBoxStyle.Exclamation, "授权提示")
            Exit Function
        End If

        Return True
Err_Local:
        Err.Clear()
        Exit Function

    End Function
    ''' <summary>
    ''' 获取授权码
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetServerRunState() As Boolean
        On Error GoTo Err_LocalAddr
        Dim strCodeString As String
        Dim strCode As String
        Dim EftTime As Date
        Dim EftTime1 As Date
        Dim CurrentTime As Date
        Dim ret As Boolean
        Dim i As Integer
        Dim uFlag As Integer
        Dim Temp As String
        Dim TmpBit As Integer
        Dim TmpK As String
        ret = False
        CurrentTime = GetKEYServerDate()

        Dim A As String
        Dim C As String
        Dim G As String
        Dim L As String
        Dim M As String
        Dim F As String
        Dim S As String
        Dim T As String
        Dim U As String
        Dim D As String
        Dim V As String
        Dim W As String
        G = "K"
        T = "K"
        A = "K"
        C = "K"
        L = "K"
        M = "K"
        S = "K"
        U = "K"
        F = "K"
        D = "K"
        V = "K"
        W = "K"
        ''取密匙
        '--------------------------
        'Category Code
        sqlstr = "Select 1 AS MRID,xname,id From syscolumnperties WHERE id=65 Or id=44 or id=51 or id=47"
        sqlstr = sqlstr + " UNION Select 2 AS MRID,xname,id From ModulePerties WHERE id=37 Or id=11 or id=26 or id=41"
        ' The settings ids are not queried here, so only key letters are read.
        sqlstr = sqlstr + " UNION Select 3 AS MRID,xname,id From ModuleTempPerties WHERE id=23 Or id=34 or id=29 or id=71"
        sqlstr = sqlstr + " ORDER BY MRID ASC"

        If Not mds Is Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If mds.Tables(0).Rows.Count > 0 Then
                    i = i - 1
                    For uFlag = 0 To i

                        If IsDBNull(mds.Tables(0).Rows(uFlag).Item("id")) = False Then
                            TmpBit = CInt(mds.Tables(0).Rows(uFlag).Item("id"))
                        Else
                            TmpBit = 0
                        End If
                        Select Case TmpBit
                            Case 65
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 5 Then
                                    G = Mid(Temp, 6, 1)
                                End If
                            Case 44
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 9 Then
                                    L = Mid(Temp, 10, 1)
                                End If
                            Case 51
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 14 Then
                                    S = Mid(Temp, 15, 1)
                                End If
                            Case 47
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 2 Then
                                    W = Mid(Temp, 3, 1)
                                End If
                            Case 37
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 10 Then
                                    T = Mid(Temp, 11, 1)
                                End If
                            Case 11
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 14 Then
                                    C = Mid(Temp, 15, 1)
                                End If
                            Case 26
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 18 Then
                                    M = Mid(Temp, 19, 1)
                                End If
                            Case 41
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 16 Then
                                    F = Mid(Temp, 17, 1)
                                End If
                            Case 23
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 13 Then
                                    A = Mid(Temp, 14, 1)
                                End If
                            Case 34
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 8 Then
                                    U = Mid(Temp, 9, 1)
                                End If
                            Case 29
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 5 Then
                                    D = Mid(Temp, 6, 1)
                                End If
                            Case 71
                                Temp = Trim(CStr(mds.Tables(0).Rows(uFlag).Item("xname")))
                                If Temp.Length > 8 Then
                                    V = Mid(Temp, 9, 1)
                                End If
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Uses the same letter order and digit table as GetKeyFromServer. Changing either in one
        ' method but not the other makes the two checks disagree.
        strCodeString = G + T + A + C + L + M + S + U + F + D + V + W

        strCode = ""
        TmpK = "0"
        'Key
        i = strCodeString.Length
        For uFlag = 1 To i
            Temp = Mid(strCodeString, uFlag, 1)
            Select Case Temp
                Case "P"
                    TmpK = "0"
                Case "G"
                    TmpK = "1"
                Case "Z"
                    TmpK = "2"
                Case "F"
                    TmpK = "3"
                Case "W"
                    TmpK = "4"
                Case "A"
                    TmpK = "5"
                Case "D"
                    TmpK = "6"
                Case "X"
                    TmpK = "7"
                Case "H"
                    TmpK = "8"
                Case "M"
                    TmpK = "9"
            End Select
            strCode = strCode + TmpK
        Next uFlag

        Temp = Mid(strCode, 1, 4) + "-" + Mid(strCode, 5, 2) + "-" + Mid(strCode, 7, 2) + " " + Mid(strCode, 9, 2) + ":" + Mid(strCode, 11, 2)
        EftTime = CDate(Temp)
        ' With a key time of 10:00, the server clock must fall between 10:00 and 10:08 inclusive.
        EftTime1 = EftTime.AddMinutes(8)
        If EftTime1 >= CurrentTime And CurrentTime >= EftTime Then
            Return True     '合法
        End If
        Return ret
Err_LocalAddr:
        Err.Clear()
        Return ret
    End Function
End Module
