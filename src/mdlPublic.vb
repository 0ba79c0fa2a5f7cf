Imports System.Text
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.Security.Cryptography
Imports System.IO

''' <summary>
''' Holds the front-desk client's shared globals and the helper routines its forms call. Most query
''' helpers build SQL text in the shared sqlstr, run it through GetDateSet or RunCommSql, read the
''' first row of the shared mds dataset, and then clear it. Because mds is reused, each caller must
''' finish with a result before starting the next query. Scope comes from main_ParamList (user,
''' computer, current or selected chain), and permission checks read the main_user dataset. Every
''' routine traps its own errors with On Error GoTo and returns a default, either False, an empty
''' string, Nothing, or local time. ReleaseSystem tears all of this shared state down at exit, so
''' nothing here should be used after it runs.
''' </summary>
Module mdlPublic

    '###########################################################################################################################
    '全局变量声明
    Public main_Form As frmMain                                                  '主窗体
    ''' <summary>
    ''' main_Tel and main_ParamList are created as soon as the module is first used, so callers can
    ''' read parameters without setting them up first. ReleaseSystem sets both to Nothing, and any
    ''' later access to them then fails.
    ''' </summary>
    Public main_Tel As mdlTel = New mdlTel                                       '系统连接工具
    Public main_ParamList As clsParamList = New clsParamList                     '客户端参数管理系统
    Public main_blnHaveLinkToSystem As Boolean = False                           '是否已连接到数据库的标记
    Public main_blnDBNowIsGetFlag As Boolean = False                             '数据库时间是否已经获取到


    ''' <summary>
    ''' Win32 ANSI string length from kernel32, which counts bytes in the system code page rather
    ''' than .NET characters.
    ''' </summary>
    Public Declare Function lstrlen Lib "kernel32" Alias "lstrlenA" (ByVal lpString As String) As Integer
    '###########################################################################################################################

    '*****************************************************************************************
    '名称:ReleaseSystem
    '功能:释放系统信息
    '原理:
    Public Sub ReleaseSystem()

        ' Any failure jumps straight to the handler, so the releases after the failing step are
        ' skipped rather than retried.
        On Error GoTo PROC_ERR

        '保存所有配置信息
        main_ParamList.SaveParamInfor(True)

        '释放资源
        main_ParamList.ReleaseMe()
        main_ParamList = Nothing
        objDBConn = Nothing
        ' Each shared dataset is cleared and disposed only when it exists, and all of them are
        ' then set to Nothing, so a second call does nothing for these.
        If mds IsNot Nothing Then
            mds.Clear()
            mds.Dispose()
        End If
        If sds IsNot Nothing Then
            sds.Clear()
            sds.Dispose()
        End If
        If rdsA IsNot Nothing Then
            rdsA.Clear()
            rdsA.Dispose()
        End If
        If rdsB IsNot Nothing Then
            rdsB.Clear()
            rdsB.Dispose()
        End If
        If rdsC IsNot Nothing Then
            rdsC.Clear()
            rdsC.Dispose()
        End If
        If rdsD IsNot Nothing Then
            rdsD.Clear()
            rdsD.Dispose()
        End If
        If rdsE IsNot Nothing Then
            rdsE.Clear()
            rdsE.Dispose()
        End If
        If mdsPay IsNot Nothing Then
            mdsPay.Clear()
            mdsPay.Dispose()
        End If
        mds = Nothing
        sds = Nothing
        rdsA = Nothing
        rdsB = Nothing
        rdsC = Nothing
        rdsD = Nothing
        rdsE = Nothing
        mdsPay = Nothing
        If main_user IsNot Nothing Then
            main_user.Clear()
            main_user.Dispose()
        End If
        main_user = Nothing

        '关闭服务
        webGXIFService.Close()
        webGXIFService = Nothing
        webGXIFServiceB.Close()
        webGXIFServiceB = Nothing

        '释放系统连接工具
        main_Tel = Nothing

        '中止系统声音线程
        main_blnExitAppSystemFlag = True

PROC_ERR:
        Err.Clear()
    End Sub

    '*****************************************************************************************
    '名称:SetFormIcon
    '功能:设置窗体图标
    '原理:
    Public Sub SetFormIcon(ByVal p_frmForm As Form)

        On Error GoTo PROC_ERR

PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' p_intDelay is passed straight through as the display time. The two branches differ only in
    ''' the position value given to the toast, chosen by p_blnCenter.
    ''' </summary>
    Public Sub ShowTostMessage(ByVal p_Parent As System.Windows.Forms.Control, ByVal p_strMsg As String, Optional ByVal p_intDelay As Integer = (500), Optional ByVal p_blnCenter As Boolean = True)

        On Error GoTo PROC_ERR

        If p_blnCenter Then
            DevComponents.DotNetBar.ToastNotification.Show(p_Parent, p_strMsg, My.Resources.win, p_intDelay, CType(2, DevComponents.DotNetBar.eToastGlowColor), CType(4, DevComponents.DotNetBar.eToastPosition))
        Else
            DevComponents.DotNetBar.ToastNotification.Show(p_Parent, p_strMsg, My.Resources.win, p_intDelay, CType(2, DevComponents.DotNetBar.eToastGlowColor), CType(6, DevComponents.DotNetBar.eToastPosition))
        End If

PROC_ERR:
        Err.Clear()
    End Sub

    '*****************************************************************************************
    '名称:GetUserLimits
    '功能:权限处理
    '原理:
    Public Function GetUserLimits(ByVal p_strModulName As String) As Boolean

        Dim intNode As Long
        Dim intCount As Long

        On Error GoTo PROC_ERR

        GetUserLimits = False
        If main_user IsNot Nothing Then
            If main_user.Tables.Count > 0 Then
                intCount = main_user.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intNode = 0 To intCount
                        If Trim(main_user.Tables(0).Rows(intNode)("Modul_Name")) = p_strModulName Then
                            If IsDBNull(main_user.Tables(0).Rows(intNode)("Use_Flag")) Then Exit For
                            If main_user.Tables(0).Rows(intNode)("Use_Flag") > 0 Then Return True
                            ' The scan stops at the first row with a matching name whatever its
                            ' flag, so that row alone decides the result.
                            Exit For
                        End If
                    Next
                End If
            End If
        Else
            MsgBox("请重新登录系统,权限资源加载失败！", MsgBoxStyle.Exclamation, "提示")
        End If

        Return GetUserLimits

PROC_ERR:
        Err.Clear()
        Return GetUserLimits

    End Function

    ''' <summary>
    ''' Writes one usage-log row and returns RunCommSql's result. Start and end time are both the
    ''' server's GetDate(), so each row records an instant rather than a duration.
    ''' </summary>
    Public Function WriteUsedInform(ByVal p_strUsedInfor As String) As Boolean

        On Error GoTo PROC_ERR

        WriteUsedInform = False

        sqlstr = "Insert Into Used_Record(User_Name,Start_Time,End_Time,WorkStateIp,WorkStateName,Remarks,Chain_No)"
        sqlstr = sqlstr & " Values('" & main_ParamList.m_strUserName & "',GetDate(),GetDate(),'"
        sqlstr = sqlstr & main_ParamList.m_strComputerIp & "','" & main_ParamList.m_strComputerName & "','"
        ' The free text has its single quotes doubled so it stays inside its SQL string literal.
        ' The chain number is trimmed before insertion.
        sqlstr = sqlstr & Replace(p_strUsedInfor, "'", "''") & "','" & Trim(main_ParamList.m_strCurrentChainNo) & "')"
        Return RunCommSql(sqlstr, True, False, False)

PROC_ERR:
        Err.Clear()
        Return WriteUsedInform
    End Function

    ''' <summary>
    ''' Loads zp.bmp from the application folder and makes the picture box visible. If the file is
    ''' missing or unreadable, the handler skips the Visible step, so the box keeps its previous
    ''' state.
    ''' </summary>
    Public Sub ShowManPictureOnly(ByVal p_pboxTemp As PictureBox)

        Dim filename As String
        Dim mfs As FileStream
        Dim ByData() As Byte
        Dim mms As MemoryStream

        On Error GoTo PROC_ERR

        filename = main_ParamList.m_strAppPath & "\zp.bmp"
        mfs = New FileStream(filename, FileMode.Open, FileAccess.Read)
        Using mfs
            'get image length
            ReDim ByData(mfs.Length - 1)
            'read image
            mfs.Read(ByData, 0, mfs.Length)
            mfs.Close()
            ' The memory stream is not disposed, because an Image created with FromStream needs
            ' its stream to stay open for as long as the image is used.
            mms = New MemoryStream(ByData)
            p_pboxTemp.Image = System.Drawing.Image.FromStream(mms)
        End Using
        p_pboxTemp.Visible = True

PROC_ERR:
        Err.Clear()
    End Sub


    '根据长度要求，在现有字符串的左或右补齐空格,如果原串长度过长，则不作处理
    Public Function FormatStrLength(ByVal p_strTemp As String, ByVal p_intLength As Integer, ByVal p_blnRight As Boolean) As String

        Dim intL As Integer

        On Error GoTo PROC_ERR

        FormatStrLength = p_strTemp
        intL = p_strTemp.Length
        If intL < p_intLength Then
            If p_blnRight Then
                Return p_strTemp & Space(p_intLength - intL)
            Else
                Return Space(p_intLength - intL) & p_strTemp
            End If
        Else
            Return FormatStrLength
        End If

PROC_ERR:
        Err.Clear()
    End Function

    '*****************************************************************************************
    '名称:GetHotelSystemDate
    '功能:得到当前门店的系统日期
    '原理:
    '从TR_Night_Date中读取，读取不到则用本机时间
    Public Function GetHotelSystemDate() As Date

        Dim dat_Now As Date

        On Error GoTo PROC_ERR

        dat_Now = Now
        sqlstr = "Select SystemDate FROM TR_Night_Date WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SystemDate")) Then
                        dat_Now = mds.Tables(0).Rows(0)("SystemDate")
                    End If
                End If
            End If
            mds.Clear()
        End If

PROC_ERR:
        Return dat_Now
    End Function

    '*****************************************************************************************
    '名称:GetServerDate
    '功能:得到当前服务器上的时间
    '原理:
    '用Select GetDate()来得到，它的好处是不用建立新的数据中读取了
    Public Function GetServerDate() As Date

        Dim dat_Now As Date

        On Error GoTo PROC_ERR

        dat_Now = Now
        sqlstr = "Select GetDate() As ServerDate"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ServerDate")) Then
                        dat_Now = mds.Tables(0).Rows(0)("ServerDate")
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' 计算报表查询日期
        main_ParamList.m_datReportServerDay = dat_Now         ' 实际的当前日期
        ' When reports are not long-range and m_lngReportFindDays is positive, the start is moved
        ' back by (days - 1) and truncated to midnight. For example, 7 days from a 15:30 server
        ' time gives midnight six days earlier, and 1 day gives today's midnight. Otherwise the
        ' exact server time is kept.
        If Not main_ParamList.m_blnReportFindLongDay Then '如果不是查询长期的
            If main_ParamList.m_lngReportFindDays > 0 Then
                If main_ParamList.m_lngReportFindDays > 1 Then
                    main_ParamList.m_datReportServerDay = main_ParamList.m_datReportServerDay.AddDays(1 - main_ParamList.m_lngReportFindDays)
                End If
                main_ParamList.m_datReportServerDay = main_ParamList.m_datReportServerDay.Date
            End If
        End If

        main_ParamList.m_datServerDate = dat_Now
        Return dat_Now

PROC_ERR:
        Return dat_Now
    End Function

    '解析密码串
    Private Function DisplayItemCBU(ByVal p_strCode As String, ByRef p_strChainNo As String, ByRef p_blnItemFlg1 As Boolean, ByRef p_blnItemFlg2 As Boolean, ByRef p_blnItemFlg3 As Boolean) As Boolean

        Dim blnC, blnB, blnE, blnI, blnD, blnW, blnV, blnU As Boolean
        Dim p_strEnrolString As String
        Dim objItem As clsEnrol

        On Error GoTo PROC_ERR

        DisplayItemCBU = False

        '读取入住密码，并解释密码成公司号，业务号，业务员编码
        If p_strCode.Length > 25 Then
            objItem = New clsEnrol
            p_strEnrolString = Trim(p_strCode)
            p_strChainNo = ""
            p_strEnrolString = objItem.ExpliEnrolString(p_strEnrolString, p_strChainNo, blnC, blnB, blnE, blnI, blnD, blnW, blnV, blnU)
            p_strChainNo = Trim(p_strChainNo)
            p_blnItemFlg1 = blnC
            p_blnItemFlg2 = blnB
            p_blnItemFlg3 = blnE
            Return True
        End If

PROC_ERR:
        Err.Clear()
        Return DisplayItemCBU

    End Function

    '*****************************************************************************************
    '名称:CipherString
    '功能:加密方式的文字变换
    '原理:
    Public Function CipherString(ByVal p_strTemp As String) As String

        Dim intT As Integer
        Dim lng_Loop As Long, lng_Strl As Long
        Dim str_temp As String
        Dim str_Char As String

        On Error GoTo PROC_ERR

        CipherString = ""
        str_temp = ""
        CipherString = str_temp
        lng_Strl = Len(Trim(p_strTemp))
        If lng_Strl > 0 Then
            If lng_Strl <= 3 Then
                For lng_Loop = 1 To lng_Strl
                    intT = Asc(Mid(p_strTemp, lng_Loop, 1))
                    If intT >= 121 Then
                        intT = intT - lng_Loop * 2 - 3
                    Else
                        intT = intT + lng_Loop * 2 + 3
                    End If
                    ' After shifting, 127 becomes 38 and anything at or above 129 is folded to 42
                    ' + (code - 120). The four replacements below then remove the quote,
                    ' underscore, space and percent characters from the output, so none of them
                    ' can appear in the result.
                    If intT = 127 Then intT = 38
                    If intT >= 129 Then intT = 42 + (intT - 120)
                    str_Char = Chr(intT)
                    If str_Char = "'" Then
                        str_Char = "?"
                    ElseIf str_Char = "_" Then
                        str_Char = "/"
                    ElseIf str_Char = " " Then
                        str_Char = "*"
                    ElseIf str_Char = "%" Then
                        str_Char = "#"
                    End If
                    str_temp = str_temp & str_Char
                Next
            ElseIf lng_Strl > 3 And lng_Strl <= 7 Then
                For lng_Loop = 1 To lng_Strl
                    intT = Asc(Mid(p_strTemp, lng_Loop, 1))
                    If intT >= 121 Then
                        intT = intT - lng_Strl * 2 + lng_Loop + 3
                    Else
                        intT = intT + lng_Strl * 2 + lng_Loop - 3
                    End If
                    If intT = 127 Then intT = 38
                    If intT >= 129 Then intT = 42 + (intT - 120)
                    str_Char = Chr(intT)
                    If str_Char = "'" Then
                        str_Char = "?"
                    ElseIf str_Char = "_" Then
                        str_Char = "/"
                    ElseIf str_Char = " " Then
                        str_Char = "*"
                    ElseIf str_Char = "%" Then
                        str_Char = "#"
                    End If
                    str_temp = str_temp & str_Char
                Next
            ElseIf lng_Strl > 7 And lng_Strl <= 10 Then
                For lng_Loop = 1 To lng_Strl
                    intT = Asc(Mid(p_strTemp, lng_Loop, 1))
                    If intT >= 121 Then
                        intT = intT - lng_Strl * 2 - lng_Loop + 7
                    Else
                        intT = intT + lng_Strl * 2 + lng_Loop - 7
                    End If
                    If intT = 127 Then intT = 38
                    If intT >= 129 Then intT = 42 + (intT - 120)
                    str_Char = Chr(intT)
                    If str_Char = "'" Then
                        str_Char = "?"
                    ElseIf str_Char = "_" Then
                        str_Char = "/"
                    ElseIf str_Char = " " Then
                        str_Char = "*"
                    ElseIf str_Char = "%" Then
                        str_Char = "#"
                    End If
                    str_temp = str_temp & str_Char
                Next
            Else
                For lng_Loop = 1 To lng_Strl
                    intT = Asc(Mid(p_strTemp, lng_Loop, 1))
                    If intT >= 121 Then
                        intT = intT - lng_Strl - lng_Loop + 9
                    Else
                        intT = intT + lng_Strl + lng_Loop - 9
                    End If
                    If intT = 127 Then intT = 38
                    If intT >= 129 Then intT = 42 + (intT - 120)
                    str_Char = Chr(intT)
                    If str_Char = "'" Then
                        str_Char = "?"
                    ElseIf str_Char = "_" Then
                        str_Char = "/"
                    ElseIf str_Char = " " Then
                        str_Char = "*"
                    ElseIf str_Char = "%" Then
                        str_Char = "#"
                    End If
                    str_temp = str_temp & str_Char
                Next
            End If
        End If
        Return str_temp

PROC_ERR:
        Err.Clear()
        Return CipherString

    End Function


    ''' <summary>
    ''' Sums the character codes of the trimmed chain number and combines the sum with its average
    ''' using one of two weight sets chosen by p_blnNoUseFlag. For example, "A1" gives sum 114 and
    ''' average 57. The True branch gives 627+342+28.5 = 997.5, which rounds to 998. The False
    ''' branch gives 741+228+38 = 1007. Empty input makes the 0/0 average fail to convert, and the
    ''' handler returns 0.
    ''' </summary>
    Public Function EncryptChainNo(ByVal p_strChainNo As String, ByVal p_blnNoUseFlag As Boolean) As Long

        Dim p_lngNumSum As Long
        Dim p_intLen, p_intLoop As Integer
        Dim p_lngNumAvg As Long
        Dim p_strChain As String

        On Error GoTo PROC_ERR

        EncryptChainNo = 0
        p_lngNumSum = 0
        p_strChain = Trim(p_strChainNo)
        p_intLen = Len(p_strChain)
        For p_intLoop = 1 To p_intLen
            p_lngNumSum = p_lngNumSum + Asc(Mid(p_strChain, p_intLoop, 1))
        Next
        ' "/" is floating-point division, and storing the result in a Long rounds it, with halves
        ' going to the even number, rather than truncating it.
        p_lngNumAvg = p_lngNumSum / p_intLen
        If p_blnNoUseFlag Then
            EncryptChainNo = p_lngNumAvg * 11 + p_lngNumSum * 3 + (p_lngNumSum / 4)
        Else
            EncryptChainNo = p_lngNumAvg * 13 + p_lngNumSum * 2 + (p_lngNumSum / 3)
        End If

PROC_ERR:
        Err.Clear()
        Return EncryptChainNo
    End Function
    '获取代表登记单号
    '第一个字符是表示对应登记单的类型
    Public Function GetTypeTopNo(ByVal p_strNoName As String) As String
        Dim p_strT As String
        Dim p_intPos As Integer

        On Error GoTo PROC_ERR

        GetTypeTopNo = ""
        p_strT = Trim(p_strNoName)
        p_intPos = InStr(p_strNoName, "|")
        If p_intPos > 0 Then Return Mid(p_strNoName, 1, p_intPos - 1)

PROC_ERR:
        Err.Clear()
        Return GetTypeTopNo
    End Function

    '获取列表的登记单号
    Public Function GetListNoFromNameList(ByVal p_strTemp As String) As String
        Dim p_lngTemp As Integer
        On Error GoTo PROC_ERR

        GetListNoFromNameList = ""
        p_strTemp = Trim(p_strTemp)
        p_lngTemp = InStr(p_strTemp, "|")
        If p_lngTemp > 0 Then
            p_strTemp = Mid(p_strTemp, 1, p_lngTemp - 1)
            Return p_strTemp
        End If

PROC_ERR:
        Err.Clear()
        Return GetListNoFromNameList
    End Function

    ''' <summary>
    ''' Converts an amount to Chinese uppercase currency text, prefixing "退" for negatives. It first
    ''' spells the digits with placeholder letters for units, then collapses zeros, and finally maps
    ''' every placeholder to its Chinese character through the two parallel strings below. Integer
    ''' parts longer than 16 digits return "".
    ''' </summary>
    Public Function NumToDaXie(ByVal p_fltNum As Double) As String

        Dim p_lngLoop As Integer
        Dim p_strTemp As String
        Dim p_strDaXie As String
        Dim p_strMinu As String

        On Error GoTo PROC_ERR

        p_strDaXie = ""
        NumToDaXie = p_strDaXie
        p_strMinu = ""
        If p_fltNum < 0 Then
            p_fltNum = Math.Abs(p_fltNum)
            p_strMinu = "退"
        End If
        p_strTemp = Format(p_fltNum, "0.00")
        If InStr(p_strTemp, ".") > 0 Then
            p_strTemp = Left(p_strTemp, InStr(p_strTemp, ".") - 1)
        End If
        If Len(p_strTemp) > 16 Then  '整数部分超过16位则返回空
            Return NumToDaXie
        End If
        p_strTemp = Format(p_fltNum, "0.00")
        p_strDaXie = ""
        ' Each integer digit is followed by the unit letter for its place, read from the unit
        ' string counted from the decimal point. For example, 12.50 gives "1s2." and then "5j0f".
        ' Because the length is 5 and the text starts with "1", the leading one is dropped,
        ' leaving "s2.5j0f", which maps to "拾贰圆伍角零分".
        For p_lngLoop = 1 To Len(p_strTemp) - 3
            p_strDaXie = p_strDaXie & Mid(p_strTemp, p_lngLoop, 1) & Mid(".sbqwsbqysbqwsbq", Len(p_strTemp) - 2 - p_lngLoop, 1)
        Next p_lngLoop
        If Right(p_strTemp, 3) = ".00" Then
            p_strDaXie = p_strDaXie & "z"
        Else
            p_strDaXie = p_strDaXie & Left(Right(p_strTemp, 2), 1) & "j" & Right(p_strTemp, 1) & "f"
        End If
        p_strDaXie = Replace(p_strDaXie, "0q", "0")
        p_strDaXie = Replace(p_strDaXie, "0b", "0")
        p_strDaXie = Replace(p_strDaXie, "0s", "0")
        ' Zero-collapsing order matters. Zeros first swallow the smaller units, runs of zeros are
        ' then merged repeatedly into one, and only after that are zeros dropped before the larger
        ' units.
        Do While p_strDaXie <> (Replace(p_strDaXie, "00", "0"))
            p_strDaXie = Replace(p_strDaXie, "00", "0")
        Loop
        p_strDaXie = Replace(p_strDaXie, "0y", "y")
        p_strDaXie = Replace(p_strDaXie, "0w", "w")
        p_strDaXie = IIf(Len(p_strTemp) = 5 And Left(p_strDaXie, 1) = "1", Right(p_strDaXie, Len(p_strDaXie) - 1), p_strDaXie)
        ' A four-character amount such as "0.50" has integer part 0, so "0." is removed entirely
        ' and the result is "伍角零分". For longer amounts, only a zero standing just before the point
        ' is dropped.
        p_strDaXie = IIf(Len(p_strTemp) = 4, Replace(p_strDaXie, "0.", ""), Replace(p_strDaXie, "0.", "."))
        For p_lngLoop = 1 To 19
            p_strDaXie = Replace(p_strDaXie, Mid("0123456789sbqwy.zjf", p_lngLoop, 1), Mid("零壹贰叁肆伍陆柒捌玖拾佰仟萬億圆整角分", p_lngLoop, 1))
        Next p_lngLoop
        Return p_strMinu & p_strDaXie

PROC_ERR:
        p_strDaXie = ""
        Err.Clear()
        Return p_strDaXie
    End Function
    '*****************************************************************************************
    '名称:ShowCheckInEdit
    '功能:显示登记单查询界面
    '原理:
    Public Function ShowCheckInEdit(ByVal p_strOrderNo As String, ByVal p_strBListNo As String, _
                                    ByVal p_strRoomNo As String, ByVal m_blnNewFlag As Boolean, _
                                    ByVal p_strDefCustomName As String, ByVal p_blnIsVIPCheckIn As Boolean, _
                                    Optional ByVal p_blnReadOnly As Boolean = False, Optional ByVal p_owner As System.Windows.Forms.IWin32Window = Nothing, Optional ByVal p_blnBookModifySited As Boolean = False) As Boolean

        Dim frmItemEdit As frmCheckInEdit

        On Error GoTo PROC_ERR
        ShowCheckInEdit = False
        If m_blnNewFlag = False Then
            If Trim(p_strOrderNo).Length = 0 Then Exit Function
        End If
        frmItemEdit = New frmCheckInEdit
        frmItemEdit.m_blnNewFlag = m_blnNewFlag
        frmItemEdit.m_strRoomNo = Trim(p_strRoomNo)
        frmItemEdit.m_strOrderNo = Trim(p_strOrderNo)
        frmItemEdit.m_strBListNo = Trim(p_strBListNo)
        frmItemEdit.m_strDefCustomName = Trim(p_strDefCustomName)
        frmItemEdit.m_blnIsVIPCheckIn = p_blnIsVIPCheckIn
        frmItemEdit.m_blnReadOnlyFlag = p_blnReadOnly
        frmItemEdit.m_blnIsBookModifySited = p_blnBookModifySited
        If p_owner Is Nothing Then
            frmItemEdit.ShowDialog()
        Else
            frmItemEdit.ShowDialog(p_owner)
        End If
        If frmItemEdit.m_blnUpdateFlag Then ShowCheckInEdit = True
        frmItemEdit.Dispose()
        frmItemEdit = Nothing
        Return ShowCheckInEdit

PROC_ERR:
        Err.Clear()
        Return ShowCheckInEdit

    End Function

    '*****************************************************************************************
    '名称:ShowOrderConsume
    '功能:显示VIP查询界面
    '原理:
    Public Function ShowOrderConsume(ByVal p_strOrderNo As String, ByVal p_strBListNo As String, _
                ByVal p_blnCanDoWithFlag As Boolean, _
                Optional ByVal p_blnReadOnly As Boolean = False, Optional ByVal p_owner As System.Windows.Forms.IWin32Window = Nothing, Optional ByVal p_blnIsFixTemp As Boolean = False) As Boolean

        Dim frmItemEdit As frmOrderConsume

        On Error GoTo PROC_ERR
        ShowOrderConsume = False
        If Trim(p_strOrderNo).Length = 0 Then Exit Function
        frmItemEdit = New frmOrderConsume
        frmItemEdit.m_strOrderNo = Trim(p_strOrderNo)
        frmItemEdit.m_strBListNo = Trim(p_strBListNo)
        frmItemEdit.m_blnCanDoWithFlag = p_blnCanDoWithFlag
        frmItemEdit.m_blnReadOnlyFlag = p_blnReadOnly
        frmItemEdit.m_blnIsFixTemp = p_blnIsFixTemp
        If p_owner Is Nothing Then
            frmItemEdit.ShowDialog()
        Else
            frmItemEdit.ShowDialog(p_owner)
        End If
        If frmItemEdit.m_blnUpdateFlag Then ShowOrderConsume = True
        frmItemEdit.Dispose()
        frmItemEdit = Nothing
        Return ShowOrderConsume

PROC_ERR:
        Err.Clear()
        Return ShowOrderConsume

    End Function

    '*****************************************************************************************
    '名称:FindFileExists
    '功能:判断指定的文件是否在硬盘中已经存在
    '原理:
    Public Function FindFileExists(ByVal p_strFileName As String) As Boolean

        On Error GoTo PROC_ERR

        FindFileExists = False
        Return System.IO.File.Exists(p_strFileName)

PROC_ERR:
        Err.Clear()
        Return FindFileExists
    End Function

    '现在是否伴随夜审时段
    Public Function NowIsMorningTime(ByVal p_datNowTime As Date) As Boolean
        Dim p_datTemp As Date

        On Error GoTo PROC_ERR

        NowIsMorningTime = False
        p_datTemp = main_ParamList.StringToDate("2010-01-01 " & p_datNowTime.ToString("HH:mm"))
        If p_datTemp > main_ParamList.m_datNightCheckTime And p_datTemp < main_ParamList.m_datMorningEndTime Then Return True

PROC_ERR:
        Err.Clear()
        Return NowIsMorningTime
    End Function

    ''' <summary>
    ''' Inserts an unhandled (state 0) system message for the current chain. Room number and text
    ''' have single quotes doubled. Returns True only when RunCommSql reports success.
    ''' </summary>
    Public Function CreateNewSystemMsg(ByVal p_strRoomNo As String, ByVal p_strMsg As String) As Boolean

        On Error GoTo PROC_ERR

        CreateNewSystemMsg = False

        sqlstr = "INSERT INTO TR_Message_List(Chain_No,TradeTime,TradeMan,Room_No,MsgType,MsgText,MsgState,MsgAutoFlag,MsgAutoTime,MsgOkMan)"
        sqlstr = sqlstr & " VALUES('" & Trim(main_ParamList.m_strCurrentChainNo) & "',GetDate(),'" & main_ParamList.m_strUserName & "','" & Replace(p_strRoomNo, "'", "''") & "','系统消息','" & Replace(p_strMsg, "'", "''") & "',0,"
        sqlstr = sqlstr & "0,GetDate(),'')"
        If RunCommSql(sqlstr, True, False, False) Then Return True

PROC_ERR:
        Err.Clear()
        Return CreateNewSystemMsg
    End Function


    ''' <summary>
    ''' Copies the file's image into a new Bitmap and disposes the original straight away. An Image
    ''' loaded with FromFile keeps the file locked until it is disposed, so the copy lets the file
    ''' be overwritten again. A blank name returns Nothing.
    ''' </summary>
    Private Function GetPhotoImgFromFile(ByVal p_strFileName As String) As Image

        Dim bitMapPhoto As Bitmap
        Dim InfoImg As Image
        Dim strFileName As String

        On Error GoTo PROC_ERR

        GetPhotoImgFromFile = Nothing
        strFileName = Trim(p_strFileName)
        If strFileName.Length > 0 Then
            InfoImg = System.Drawing.Image.FromFile(strFileName)
            bitMapPhoto = New Bitmap(InfoImg)
            InfoImg.Dispose()
            Return bitMapPhoto
        End If

PROC_ERR:
        Err.Clear()
        Return GetPhotoImgFromFile
    End Function

    ''' <summary>
    ''' Re-encodes the picture box image as JPEG at quality 70. The image is first serialized to
    ''' bytes, saved through the JPEG encoder to zipimg.jpg under m_strAppPath, and then reloaded
    ''' and serialized again. Each call overwrites that one file. Any failure, including a missing
    ''' image or no JPEG encoder, returns Nothing.
    ''' </summary>
    Public Function ZipImageByt(ByVal ImageP As PictureBox) As Byte()

        Dim jgEncoder As ImageCodecInfo, jObj As ImageCodecInfo, myEncoderParameters As EncoderParameters
        Dim codecinf As ImageCodecInfo()

        Dim img As Image, Mst As MemoryStream

        On Error GoTo PROC_ERR

        ZipImageByt = Nothing
        Mst = New System.IO.MemoryStream(WriteImage(ImageP.Image))
        codecinf = ImageCodecInfo.GetImageEncoders
        jgEncoder = Nothing
        myEncoderParameters = New EncoderParameters
        ' The loop does not stop at the first match, so the last encoder reporting image/jpeg is
        ' the one used.
        For Each jObj In codecinf
            If jObj.MimeType = "image/jpeg" Then
                jgEncoder = jObj
            End If
        Next
        myEncoderParameters.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, 70L)
        img = Image.FromStream(Mst)
        img.Save(main_ParamList.m_strAppPath & "zipimg.jpg", jgEncoder, myEncoderParameters)
        img.Dispose()
        Mst.Dispose()
        ' The file is reloaded through GetPhotoImgFromFile so the image read back is a detached
        ' copy that leaves zipimg.jpg unlocked for the next call.
        img = GetPhotoImgFromFile(main_ParamList.m_strAppPath & "zipimg.jpg")
        If img IsNot Nothing Then
            ZipImageByt = WriteImage(img)
            img.Dispose()
            Return ZipImageByt
        End If

PROC_ERR:
        Err.Clear()
        Return Nothing
    End Function

    ''' <summary>
    ''' Serializes an image to a JPEG byte array through a memory stream. Returns Nothing on
    ''' failure, for example when the image is Nothing.
    ''' </summary>
    Private Function WriteImage(ByVal ImageP As Image) As Byte()

        Dim byP As Byte()
        Dim Mst As MemoryStream

        On Error GoTo PROC_ERR

        WriteImage = Nothing
        Mst = New MemoryStream
        ImageP.Save(Mst, System.Drawing.Imaging.ImageFormat.Jpeg)
        With Mst
            byP = .ToArray
            .Close()
            .Dispose()
        End With
        Mst = Nothing
        Return byP

PROC_ERR:
        Err.Clear()
        Return Nothing
    End Function

    '显示LIST的登记单号
    Public Sub ShowComboText(ByVal p_Combox As DevComponents.DotNetBar.Controls.ComboBoxEx, ByVal p_strItem As String)

        Dim p_lngCount As Integer
        Dim p_lngLoop As Integer
        Dim p_blnFinded As Boolean

        On Error GoTo PROC_ERR

        p_strItem = Trim(p_strItem)
        p_blnFinded = False
        p_lngCount = p_Combox.Items.Count
        If p_lngCount > 0 Then
            For p_lngLoop = 0 To p_lngCount - 1
                If Trim(p_Combox.Items(p_lngLoop)) = p_strItem Then
                    p_blnFinded = True
                    Exit For
                End If
            Next
        End If
        If p_blnFinded = False Then p_Combox.Items.Add(p_strItem)
        p_Combox.Text = Trim(p_strItem)

PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the chain list as "No|Name" entries in this order: the optional "&lt;所有&gt;" entry,
    ''' the current chain, then the user's other chains ordered by Chain_No. The current chain is
    ''' then selected. The entry format is the one GetChainNoFromCombox parses.
    ''' </summary>
    Public Sub RefreshFormChainList(ByVal p_CombBox As ComboBox, Optional ByVal p_blnAllChain As Boolean = False)

        Dim p_lngCount As Long
        Dim p_lngLoop As Long
        Dim p_strName As String

        On Error GoTo PROC_ERR

        p_CombBox.Items.Clear()
        If p_blnAllChain Then p_CombBox.Items.Add("<所有>")
        p_strName = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName)
        p_CombBox.Items.Add(p_strName)
        sqlstr = "Select Chain_Name,Chain_No From dbo.TRF_AppGetChainFromUser('" & Trim(main_ParamList.m_strUserNo) & "') Where Chain_No<>'" & Trim(main_ParamList.m_strCurrentChainNo) & "' ORDER BY Chain_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                p_lngCount = mds.Tables(0).Rows.Count
                If p_lngCount > 0 Then
                    p_lngCount = p_lngCount - 1
                    For p_lngLoop = 0 To p_lngCount
                        If Not IsDBNull(mds.Tables(0).Rows(p_lngLoop)("Chain_No")) Then
                            p_strName = Trim(mds.Tables(0).Rows(p_lngLoop)("Chain_No").ToString())
                        Else
                            p_strName = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(p_lngLoop)("Chain_Name")) Then
                            p_strName = p_strName & "|" & Trim(mds.Tables(0).Rows(p_lngLoop)("Chain_Name").ToString())
                        Else
                            p_strName = p_strName & "|"
                        End If
                        p_CombBox.Items.Add(p_strName)
                    Next
                End If
            End If
            mds.Clear()
        End If
        p_strName = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName)
        p_CombBox.Text = p_strName

        ' This only enables the combo when the user holds that permission. It never disables it,
        ' so the caller's initial Enabled state applies otherwise.
        If GetUserLimits("men_bar518") Then p_CombBox.Enabled = True

PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns the chain number before the first "|", for example "001|Main" gives "001". The
    ''' "&lt;所有&gt;" entry, or text with no bar, returns "", which callers can treat as no single
    ''' chain.
    ''' </summary>
    Public Function GetChainNoFromCombox(ByVal p_strText As String) As String

        Dim p_lngPos As Integer

        On Error GoTo PROC_ERR

        GetChainNoFromCombox = ""
        If p_strText <> "<所有>" Then
            p_lngPos = InStr(p_strText, "|")
            If p_lngPos > 0 Then Return Mid(p_strText, 1, p_lngPos - 1)
        End If

PROC_ERR:
        Err.Clear()
        Return GetChainNoFromCombox

    End Function

    '根据客户编码，获取客户名称
    Public Function GetChainNameFormChainNo(ByVal p_strChainNo As String) As String

        On Error GoTo PROC_ERR

        GetChainNameFormChainNo = ""
        If Trim(p_strChainNo).Length = 0 Then Exit Function

        sqlstr = "Select Chain_Name FROM Chain_Infor WHERE Chain_No='" & Replace(Trim(p_strChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_Name")) Then
                        GetChainNameFormChainNo = mds.Tables(0).Rows(0)("Chain_Name")
                    End If
                End If
            End If
            mds.Clear()
        End If

PROC_ERR:
        Err.Clear()
        Return GetChainNameFormChainNo

    End Function

    '将字符转分割转换为数组
    Public Function StringToArray(ByVal p_String As String) As String()

        Dim strIndata As String
        Dim strArray() As String

        On Error GoTo PROC_ERR

        strIndata = p_String
        Return strIndata.Split(ControlChars.Lf)

PROC_ERR:
        Err.Clear()
        Return strArray
    End Function

    '本函数用于判断公司VIP锁定后的解锁码是否有效
    Public Function JudgeChainIsVIPAdd(ByVal p_strChainNo As String) As Boolean
        '锁时间及公司号组成的待加密串，与数据库中记录的解锁码比较
        Dim p_part1, p_CodeOdNo As String
        Dim p_datMidNight As Date

        On Error GoTo PROC_ERR

        JudgeChainIsVIPAdd = False

        p_datMidNight = Now
        p_CodeOdNo = ""
        p_part1 = ""

        sqlstr = "Select Chain_No,NewTime,TempFixLock FROM Chain_Infor WHERE Chain_No='" & Replace(Trim(p_strChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_No")) Then p_CodeOdNo = mds.Tables(0).Rows(0)("Chain_No")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("NewTime")) Then p_datMidNight = mds.Tables(0).Rows(0)("NewTime")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TempFixLock")) Then p_part1 = mds.Tables(0).Rows(0)("TempFixLock")
                End If
            End If
            mds.Clear()
        End If

        Dim str1 As String = p_datMidNight.ToString("yyyyMMddHHmmss") + p_CodeOdNo '锁时间及公司号组成的待加密串
        Dim key As String = "YOUR_AES_KEY"            '私钥
        Dim piv As String = "YOUR_AES_IV"

        Dim fstrPisherCode As String = AesEncryptor(str1, key, piv) ' 本地生成的一串密钥
        If p_part1 = fstrPisherCode Then
            Return True    '可以进行vip开房
        End If
        Return JudgeChainIsVIPAdd

PROC_ERR:
        JudgeChainIsVIPAdd = True         '程序运行报错时不进行限制，允许vip业务
        Err.Clear()
        Return JudgeChainIsVIPAdd
    End Function

    'AES算法加密
    Private Function AesEncryptor(ByVal text As String, ByVal key As String, ByVal iv As String) As String
        Dim data As Byte() = UTF8Encoding.UTF8.GetBytes(text)
        Dim keyCode As Byte() = UTF8Encoding.UTF8.GetBytes(key)
        Dim piv As Byte() = UTF8Encoding.UTF8.GetBytes(iv)
        Dim objAes As Aes = Aes.Create("AES")
        objAes.Mode = CipherMode.CBC
        objAes.Padding = PaddingMode.PKCS7
        objAes.Key = SHA256.Create().ComputeHash(keyCode)
        objAes.IV = MD5.Create().ComputeHash(piv)
        Dim encryptor As ICryptoTransform = objAes.CreateEncryptor()
        Dim encryptCode As Byte() = encryptor.TransformFinalBlock(data, 0, data.Length)
        Return Convert.ToBase64String(encryptCode)
    End Function
    'AES算法解密
    Private Function AesDecryptor(ByVal text As String, ByVal key As String, ByVal iv As String) As String
        Dim encryptCode As Byte() = Convert.FromBase64String(text)
        Dim keyCode As Byte() = UTF8Encoding.UTF8.GetBytes(key)
        Dim piv As Byte() = UTF8Encoding.UTF8.GetBytes(iv)
        Dim objAes As Aes = Aes.Create()
        objAes.Key = SHA256.Create().ComputeHash(keyCode)
        objAes.IV = MD5.Create().ComputeHash(piv)
        Dim decryptor As ICryptoTransform = objAes.CreateDecryptor()
        Dim originCode As Byte() = decryptor.TransformFinalBlock(encryptCode, 0, encryptCode.Length)
        Return Encoding.UTF8.GetString(originCode)
    End Function

    '*****************************************************************************************
    '名称:JudgeCustomCanHangReckon
    '功能:判断账户是否允许挂账
    Public Function JudgeCustomCanHangReckon(ByVal p_blnSelCanHangFlag As Boolean, ByVal p_fltSelLimitValue As Double, ByVal p_fltSelSumHangVal As Double, ByVal p_fltDoValue As Double) As Boolean

        Dim p_fltCustomNowHangSumAll As Double

        On Error GoTo PROC_ERR

        JudgeCustomCanHangReckon = False
        '判断账户是否允许挂账
        If p_blnSelCanHangFlag = False Then
            MsgBox("该账户不允许挂账，不能继续！", MsgBoxStyle.Exclamation, "挂账——提示")
            Exit Function
        End If
        '判断信用额度是否满足
        p_fltCustomNowHangSumAll = System.Math.Round((p_fltSelLimitValue - p_fltSelSumHangVal), 2)
        If p_fltCustomNowHangSumAll >= p_fltDoValue Then
            Return True
        Else
            MsgBox("您的信用额度不足,不能进行本次挂账！", MsgBoxStyle.Exclamation, "挂账——提示")
        End If

PROC_ERR:
        Err.Clear()
        Return JudgeCustomCanHangReckon

    End Function

    '*****************************************************************************************
    '名称:JudgeCustomCanHangReckonB
    '功能:判断账户是否允许挂账
    Public Function JudgeCustomCanHangReckonB(ByVal p_strCustomNo As String, ByVal p_fltDoValue As Double) As Boolean

        Dim p_fltHangLimitValue As Double = 0
        Dim p_fltSumHangVal As Double = 0
        Dim p_fltCustomNowHangSumAll As Double
        Dim p_blnCanHangFlag As Boolean
        Dim p_strCustomName As String = ""

        On Error GoTo PROC_ERR

        JudgeCustomCanHangReckonB = False
        p_blnCanHangFlag = False
        sqlstr = "SELECT CustomName,HangFlag,HangLimit,HangSumAll FROM TR_Custom_Inform WHERE Chain_No='" & main_ParamList.m_strSelChainNo & "' And CustomNo='" & Replace(p_strCustomNo, "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("HangFlag")) Then
                        If mds.Tables(0).Rows(0)("HangFlag") > 0 Then p_blnCanHangFlag = True
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("HangLimit")) Then p_fltHangLimitValue = mds.Tables(0).Rows(0)("HangLimit")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("HangSumAll")) Then p_fltSumHangVal = mds.Tables(0).Rows(0)("HangSumAll")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CustomName")) Then p_strCustomName = mds.Tables(0).Rows(0)("CustomName")
                End If
            End If
            mds.Clear()
        End If

        '判断账户是否允许挂账
        If p_blnCanHangFlag = False Then
            MsgBox("账户 " & p_strCustomName & " 不允许挂账，不能继续！", MsgBoxStyle.Exclamation, "挂账——提示")
            Exit Function
        End If
        '判断信用额度是否满足
        p_fltCustomNowHangSumAll = System.Math.Round((p_fltHangLimitValue - p_fltSumHangVal), 2)
        If p_fltCustomNowHangSumAll >= p_fltDoValue Then
            Return True
        Else
            MsgBox("账户  " & p_strCustomName & " 的信用额度不足,不能进行本次挂账！", MsgBoxStyle.Exclamation, "挂账——提示")
        End If

PROC_ERR:
        Err.Clear()
        Return JudgeCustomCanHangReckonB

    End Function


End Module
