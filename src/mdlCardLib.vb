' Stores a member number in one card block and reads it back through the native dcrf32.dll reader
' library, and also offers two helpers that reach a separately loaded VipCardLib.dll.
' WriteVipNoToCard and ReadVipNoFromCard each open the reader with OpenD3Reader (dc_init, then
' load the sector key) and call WriteDataToCard or ReadDataFromCard on block 16. They then beep
' and close the device. Those block routines find the card, authenticate sector 4 with the loaded
' key, then either write and verify or read 32 hex characters. The handle icdev, the status st and
' the buffers are module fields, so overlapping calls would share them. Option Strict Off lets the
' reflection-created object be called late-bound.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility.VB6

Module mdlCardLib
    '卡片密码
    Public Const main_strCardKey As String = "f0f1f2f3f4f5"
    '读取卡片支持两个(8位会员号,6位常住客房号)
    Public Const main_intModeID As Short = 4
    Public Const main_intAddres1 As Short = 16
    Public Const main_intAddres2 As Short = 17

    ''' <summary>
    ''' The methods in this module treat a Short status of 0 as success. dc_card also returns 1 when
    ''' no card is in the field, and dc_init returns a device handle rather than a status.
    ''' </summary>
    Declare Function add_s Lib "dcrf32.dll" (ByVal i As Short) As Short
    Declare Function dc_init Lib "dcrf32.dll" (ByVal port As Short, ByVal baud As Integer) As Integer
    Declare Function dc_exit Lib "dcrf32.dll" (ByVal icdev As Integer) As Short
    Declare Function dc_request Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByRef tagtype As Integer) As Short
    Declare Function dc_anticoll Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal bcnt As Short, ByRef snr As Integer) As Short
    Declare Function dc_select Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal snr As Integer, ByRef size As Byte) As Short
    Declare Function dc_card Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByRef snr As Integer) As Short
    Declare Function dc_load_key Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal secnr As Short, ByRef nkey As Byte) As Short
    Declare Function dc_load_key_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal secnr As Short, ByVal nkey As String) As Short
    Declare Function dc_authentication Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal scenr As Short) As Short

    Declare Function dc_read Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal sdata As String) As Short
    ''' <summary>
    ''' The hex variants exchange a 16-byte block as 32 hex characters, which is why data32,
    ''' databuff32 and the padded member-number text are all 32 long.
    ''' </summary>
    Declare Function dc_read_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal sdata As String) As Short

    Declare Function dc_write Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal sdata As String) As Short
    Declare Function dc_write_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal sdata As String) As Short

    Declare Function dc_changeb3 Lib "dcrf32.dll" (ByVal adr As Integer, ByVal secer As Short, ByRef KeyA As Byte, ByVal B0 As Short, ByVal B1 As Short, ByVal B2 As Short, ByVal B3 As Short, ByVal Bk As Short, ByRef KeyB As Byte) As Short


    Declare Function dc_read_allhex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal sdata As String) As Short
    Declare Function dc_write_allhex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal sdata As String) As Short
    Declare Function dc_set_autoflag Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal flag As Short) As Short
    Declare Function dc_check_writehex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal cardid As Integer, ByVal mode As Short, ByVal adr As Short, ByVal sdata As String) As Short

    Declare Function dc_HL_initval Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByVal value As Integer, ByRef snr As Integer) As Short
    Declare Function dc_HL_increment Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByVal value As Integer, ByVal snr As Integer, ByRef p5 As Integer, ByRef p6 As Integer) As Short
    Declare Function dc_HL_decrement Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByVal value As Integer, ByVal snr As Integer, ByRef p5 As Integer, ByRef p6 As Integer) As Short

    Declare Function dc_initval Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Integer) As Short
    Declare Function dc_readval Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByRef value As Integer) As Short
    Declare Function dc_increment Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Integer) As Short
    Declare Function dc_decrement Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Integer) As Short
    Declare Function dc_restore Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short) As Short
    Declare Function dc_transfer Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short) As Short
    Declare Function dc_halt Lib "dcrf32.dll" (ByVal icdev As Integer) As Short
    Declare Function dc_cpureset_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByRef rlen As Byte, ByVal sdata As String) As Short
    Declare Function dc_cpudown Lib "dcrf32.dll" (ByVal icdev As Integer) As Short
    Declare Function dc_cpuapdu_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal slen As Short, ByVal senddata As String, ByRef rlen As Byte, ByVal recdata As String) As Short
    Declare Function dc_srd_eepromhex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal lenth As Short, ByVal sdata As String) As Short
    Declare Function dc_swr_eepromhex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal lenth As Short, ByVal sdata As String) As Short
    Declare Function dc_gettime Lib "dcrf32.dll" (ByVal icdev As Integer, ByRef ctime As Byte) As Short
    Declare Function dc_settime Lib "dcrf32.dll" (ByVal icdev As Integer, ByRef ctime As Byte) As Short

    Declare Function dc_ctl_mode Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short) As Short
    Declare Function dc_disp_mode Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short) As Short
    Declare Function dc_reset Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal msec As Short) As Short
    Declare Function dc_disp_str Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal sdata As String) As Short
    Declare Function dc_high_disp Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal offset As Short, ByVal displen As Short, ByRef dispdata As Byte) As Short
    Declare Function dc_light Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal onoff As Short) As Short
    Declare Function dc_beep Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal time1 As Short) As Short


    ''' <summary>
    ''' Holds the handle from dc_init, shared by every call. It is -1 or below 0 when no device is
    ''' open, and OpenDevice and CloseDevice rely on that sign.
    ''' </summary>
    Public icdev As Integer '设备标识符
    Public st As Short '端口状态

    ''' <summary>
    ''' dc_card fills this with the card serial. The read and write routines turn it into text with
    ''' Str for their p_strCardRom output, and the verify step passes it back to dc_check_writehex.
    ''' </summary>
    Private snr As Object '序列号
    Private tagtype As Integer
    Private cardmode As Short
    Private sector As Short '扇区
    Private address As Short '地址

    ''' <summary>
    ''' FixedLengthString pads or cuts whatever is assigned to its set length, so these buffers
    ''' always hold exactly 12 or 32 characters when passed to the native calls.
    ''' </summary>
    Private hexkey As New FixedLengthString(12) '密码
    Private data32 As New FixedLengthString(32)
    Private databuff32 As New FixedLengthString(32)

    '名称:OpenDevice
    '功能:打开写卡器端口。

    Public Function OpenDevice() As Boolean
        ' Any exception falls through to ErrHandler, which returns False.
        On Error GoTo ErrHandler

        OpenDevice = False

        '打开默认端口  dc_init为整数型
        If icdev <= 0 Then icdev = dc_init(100, 115200)

        ' Only a negative handle counts as failure, and a handle already above 0 is reused without
        ' a second dc_init.
        If icdev < 0 Then
            Exit Function '接口未打开
        End If
        OpenDevice = True
        Exit Function
ErrHandler:
        Err.Clear()
    End Function

    '名称:SetDevicePswd
    '功能:设置写卡器密码。

    Public Function SetDevicePswd() As Boolean
        ' Must run after OpenDevice because it uses icdev. Authentication in the read and write
        ' routines depends on the key loaded here.
        On Error GoTo ErrHandler
        SetDevicePswd = False

        '十六进制密码
        hexkey.Value = main_strCardKey
        '加载密码到第4扇区，采用A密码认证
        st = dc_load_key_hex(icdev, 0, 4, hexkey.Value)
        ' A nonzero status leaves the result False, and OpenD3Reader then stops.
        If st <> 0 Then
            Exit Function
        End If
        SetDevicePswd = True
        Exit Function

ErrHandler:
        Err.Clear()
    End Function

    '名称:CloseDevice
    '功能:关闭所有设备。

    Public Sub CloseDevice()
        ' Errors from dc_exit are swallowed so closing never raises.
        On Error GoTo ErrHandler
        '关闭端口
        If icdev > 0 Then
            st = dc_exit(icdev)
            ' Resetting to -1 makes the next OpenDevice call dc_init again instead of reusing a
            ' stale handle.
            icdev = -1
        End If
        Exit Sub
ErrHandler:
        Err.Clear()
    End Sub

    '写卡
    Public Function WriteDataToCard(ByVal p_intAddr As Short, ByVal p_strBuf32 As String, ByRef p_strCardRom As String) As String
        ' Returns a status text: "OK" on success, a message for a known failure, or "" if an
        ' exception hits before any status is set. The caller compares against "OK".
        On Error GoTo ErrHandler
        Dim strRtn As String
        WriteDataToCard = ""
        strRtn = WriteDataToCard
        cardmode = 0
        address = p_intAddr
        sector = 4

        ' cardmode 0 is passed to dc_card, and st is checked for 0 (card found), 1 (no card) or
        ' anything else (device error).
        st = dc_card(icdev, cardmode, snr) '寻找卡片
        If (st <> 0 And st <> 1) Then
            WriteDataToCard = "调用 dc_card()函数出错,请检查设备连接是否正常"
            Exit Function
        End If
        ' The serial is copied out before the no-card check, so p_strCardRom is filled on the "no
        ' card" path too, from whatever snr already held.
        p_strCardRom = Trim(Str(snr))
        If st = 1 Then '没有找到卡片
            WriteDataToCard = "没有找到卡片"
            Exit Function
        End If
        ' Authentication uses the key that SetDevicePswd loaded for sector 4, and a failure is
        ' reported as an uninitialised card. The block address must lie in sector 4, for example
        ' 16, the first block of that sector.
        st = dc_authentication(icdev, 0, sector) '验证密码
        If st <> 0 Then '密码错误
            WriteDataToCard = "卡片未初始化!"
            Exit Function
        End If
        ' The text is padded or cut to 32 characters. For example, a 16-character input is sent
        ' with 16 trailing spaces.
        data32.Value = p_strBuf32
        st = dc_write_hex(icdev, address, data32.Value) '写数据到某一扇区
        If st <> 0 Then
            WriteDataToCard = "写数据到卡中失败!"
            Exit Function
        End If

        '校验写入的数据是否正确
        data32.Value = p_strBuf32
        ' Rewrites the same 32 characters into data32 and asks the reader to verify the block
        ' against the card serial, so a write that lands but does not match still fails.
        st = dc_check_writehex(icdev, snr, 0, address, data32.Value)
        If st <> 0 Then
            WriteDataToCard = "调用 dc_check_writehex()函数出错!"
            Exit Function
        End If
        WriteDataToCard = "OK"
        Exit Function
' Reads the status already set, clears the error and returns that status, so the caller sees the
' last message reached before the exception.
ErrHandler:
        strRtn = WriteDataToCard
        Err.Clear()
        WriteDataToCard = strRtn
    End Function

    '读卡
    Public Function ReadDataFromCard(ByVal p_intAddr As Short, ByRef p_strBuf32 As String, ByRef p_strCardRom As String) As String
        ' Works like WriteDataToCard, but reads instead of writing and returns the block through
        ' p_strBuf32. It returns "OK", a failure message, or "" after an early exception.
        On Error GoTo ErrHandler
        Dim strRtn As String
        ReadDataFromCard = ""
        strRtn = ReadDataFromCard
        cardmode = 0
        address = p_intAddr
        sector = 4
        p_strCardRom = ""
        st = dc_card(icdev, cardmode, snr) '寻找卡片
        If (st <> 0 And st <> 1) Then
            ReadDataFromCard = "调用 dc_card()函数出错,请检查设备连接是否正常"
            Exit Function
        End If
        If st = 1 Then '没有找到卡片
            ReadDataFromCard = "没有找到卡片"
            Exit Function
        End If
        st = dc_authentication(icdev, 0, sector) '验证密码
        If st <> 0 Then '密码错误
            ReadDataFromCard = "卡片未初始化!"
            Exit Function
        End If
        ' Unlike the write path, the serial is only reported after the card is found and
        ' authenticated, so failures leave p_strCardRom empty.
        p_strCardRom = Trim(Str(snr))
        ' databuff32 is the fixed 32-character buffer given to the native read, and p_strBuf32
        ' only receives it when the status is 0.
        st = dc_read_hex(icdev, address, databuff32.Value) '读位置卡内数据
        If st <> 0 Then
            ReadDataFromCard = "读卡数据失败!"
            Exit Function
        End If
        p_strBuf32 = databuff32.Value
        ReadDataFromCard = "OK"
        Exit Function
ErrHandler:
        strRtn = ReadDataFromCard
        Err.Clear()
        ReadDataFromCard = strRtn
    End Function
    '在设备上发声
    Public Sub BeepDevice()
        ' The status from dc_beep is ignored, so a beep failure does not affect the calling
        ' operation.
        dc_beep(icdev, 10)
    End Sub

    ''' <summary>
    ''' Encodes each character of the trimmed input as two hex digits of its character code. For
    ''' example, "A1" gives "4131" and empty input gives "". Codes above FF yield longer groups.
    ''' </summary>
    Public Function StrToHexStr(ByVal p_strTemp) As String
        On Error GoTo ErrHandler
        Dim i As Short
        Dim intLen As Short
        Dim strTemp1 As String
        Dim strTemp2 As String
        Dim strTemp3 As String
        Dim RtnVal As String
        RtnVal = ""
        strTemp2 = ""
        strTemp3 = Trim(p_strTemp)
        intLen = Len(strTemp3)
        If intLen > 0 Then
            For i = 1 To intLen
                strTemp1 = Mid(strTemp3, i, 1)
                strTemp1 = Hex(Asc(strTemp1)) '16进制转化
                ' Zero-padding keeps every code below 16 at two digits, so HexToCharStr can split
                ' the result in fixed pairs. For example, code 9 becomes "09".
                If (Len(strTemp1) = 1) Then strTemp1 = "0" & strTemp1
                strTemp2 = strTemp2 & strTemp1
            Next
        End If
        StrToHexStr = strTemp2
        Exit Function
ErrHandler:
        Err.Clear()
        StrToHexStr = RtnVal
    End Function

    ''' <summary>
    ''' Reverses StrToHexStr by reading the trimmed text two digits at a time. For example, "4131"
    ''' gives "A1". With an odd length, the last single digit is decoded alone.
    ''' </summary>
    Public Function HexToCharStr(ByVal p_strTemp) As String
        On Error GoTo ErrHandler
        Dim i As Short
        Dim intLen As Short
        Dim strTemp1 As String
        Dim strTemp2 As String
        Dim intTemp1 As Short
        Dim strTemp3 As String
        Dim RtnVal As String
        RtnVal = ""
        strTemp2 = ""
        strTemp3 = Trim(p_strTemp)
        intLen = Len(strTemp3)

        If intLen > 0 Then
            For i = 1 To intLen Step 2
                strTemp1 = "&H" & Mid(strTemp3, i, 2)
                ' Val on "&H" plus a non-hex pair yields 0, so bad pairs become Chr(0).
                ' ReadVipNoFromCard later removes those characters.
                intTemp1 = Val(strTemp1)
                strTemp1 = Chr(intTemp1)
                strTemp2 = strTemp2 & strTemp1
            Next
        End If

        HexToCharStr = strTemp2
        Exit Function
ErrHandler:
        Err.Clear()
        HexToCharStr = RtnVal
    End Function

    ''' <summary>
    ''' Scales by 10 and renders the result as hex, padded on the left to at least 8 digits. For
    ''' example, 12.5 gives 125, then "7D", then "0000007D".
    ''' </summary>
    Public Function DoubleToHex(ByVal p_fltValue) As String
        On Error GoTo ErrHandler
        Dim RtnVal As String
        Dim i As Short
        Dim intLen As Short
        Dim lngTemp As Double
        RtnVal = "00000000"
        lngTemp = p_fltValue * 10
        ' If Hex fails, for example on overflow, the handler returns the preset "00000000".
        RtnVal = Hex(lngTemp)
        intLen = Len(RtnVal)
        If intLen < 8 Then
            ' The loop runs 8 - intLen times. For example, with intLen = 2 it runs for i = 2 to 7,
            ' adding six zeros. Results already 8 or more digits long are left as they are.
            For i = intLen To 7
                RtnVal = "0" & RtnVal
            Next
        End If
        DoubleToHex = RtnVal
        Exit Function
ErrHandler:
        Err.Clear()
        DoubleToHex = RtnVal
    End Function

    ''' <summary>
    ''' Inverse of DoubleToHex: "0000007D" is read as 125 and scaled by 0.1 to give 12.5, within
    ''' floating-point rounding. An exception returns 0.
    ''' </summary>
    Public Function HexToDouble(ByVal p_strHex As String) As Double
        On Error GoTo ErrHandler
        Dim RtnVal As Double
        RtnVal = 0
        RtnVal = Val("&h" & p_strHex) * 0.1
        HexToDouble = RtnVal
        Exit Function
ErrHandler:
        Err.Clear()
        HexToDouble = RtnVal
    End Function

    '名称:WriteVipNoToCard
    '功能:将值写入指定卡片。
    Public Function WriteVipNoToCard(ByVal p_strVipNo As String, ByRef p_strCardRom As String) As Boolean
        ' Returns True only when the block is written and verified. Card errors are shown in a
        ' message box, while a failure to open the reader returns False silently.
        On Error GoTo ErrHandler
        Dim intLen, i As Integer
        Dim RtnVal As Boolean
        Dim strRtn As String
        Dim strTemp1 As String
        RtnVal = False
        p_strCardRom = ""
        If Not OpenD3Reader() Then
            Exit Function
        End If
        ' The short pauses around the reader calls give the device time after opening and before
        ' closing.
        System.Threading.Thread.Sleep(100)
        BeepDevice()
        strTemp1 = Trim(p_strVipNo)
        strTemp1 = StrToHexStr(strTemp1)
        intLen = Len(strTemp1)
        ' Pads with "F" to 32 hex characters, so the unused bytes read back as 255. For example,
        ' "12345678" becomes "3132333435363738" followed by sixteen F's. Input over 16 characters
        ' is cut to 32 hex characters by data32.
        If intLen < 32 Then
            For i = intLen To 31
                strTemp1 = strTemp1 & "F"
            Next
        End If
        strRtn = WriteDataToCard(16, strTemp1, p_strCardRom)
        If strRtn = "OK" Then
            BeepDevice()
            RtnVal = True
        Else
            ' An empty status means an exception interrupted WriteDataToCard before it set any
            ' message, so a generic failure text is shown instead.
            If strRtn = "" Then
                MsgBox("发制会员卡失败！", MsgBoxStyle.Exclamation, "提示——发卡")
            Else
                MsgBox(strRtn, MsgBoxStyle.Exclamation, "提示——发卡")
            End If
        End If
        System.Threading.Thread.Sleep(100)
        ' Closing here lets the next call reopen a fresh handle through OpenD3Reader.
        CloseDevice()
        WriteVipNoToCard = RtnVal
        Exit Function
ErrHandler:
        Err.Clear()
        WriteVipNoToCard = RtnVal
    End Function

    '名称:ReadVipNoFromCard
    '功能:读取卡片中的会员号。
    Public Function ReadVipNoFromCard(ByRef p_strCardRom As String) As String
        ' Returns the decoded member number, or "" on any failure, without showing a message.
        ' p_strCardRom receives the card serial when the card is found and authenticated.
        On Error GoTo ErrHandler
        Dim RtnVal As String '读取信息返回值
        Dim strRtn As String '返回输出值
        Dim strTemp1 As String
        Dim varData As String
        RtnVal = ""
        p_strCardRom = ""
        ' Pre-sized to 32 characters to match the block text. It is only replaced when the read
        ' succeeds.
        varData = Space(32)
        If Not OpenD3Reader() Then
            Exit Function
        End If
        System.Threading.Thread.Sleep(100)
        '读4扇区的第0块
        strRtn = ReadDataFromCard(16, varData, p_strCardRom)
        If strRtn = "OK" Then
            BeepDevice()
            strTemp1 = HexToCharStr(varData)
            ' Strips the 0xFF padding written by WriteVipNoToCard and any Chr(0) produced from
            ' invalid hex pairs, leaving only the member number characters.
            strTemp1 = Replace(strTemp1, Chr(255), "")
            strTemp1 = Replace(strTemp1, Chr(0), "")
            RtnVal = Trim(strTemp1)
        End If
        System.Threading.Thread.Sleep(100)
        CloseDevice()
        ReadVipNoFromCard = RtnVal
        Exit Function
ErrHandler:
        Err.Clear()
        ReadVipNoFromCard = RtnVal
    End Function

    ''' <summary>
    ''' Always closes first and forces the handle to -1 so OpenDevice calls dc_init again. Returns
    ''' True only when both the port opens and the sector key loads.
    ''' </summary>
    Public Function OpenD3Reader() As Boolean
        On Error GoTo ErrHandler
        OpenD3Reader = False
        ' Closes any earlier handle still held, so OpenDevice calls dc_init again.
        CloseDevice()
        icdev = -1 '解决关闭端口问题
        ' Order matters: the key load needs the handle that OpenDevice sets.
        If Not OpenDevice() Then Exit Function
        If Not SetDevicePswd() Then Exit Function
        OpenD3Reader = True
        Exit Function
ErrHandler:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Loads VipCardLib.dll from the relative path at run time and creates its VipCardLib type
    ''' through reflection, including non-public constructors. The members are then called
    ''' late-bound. The card number is returned only when OpenLockIF reports True, and any error
    ''' yields "".
    ''' </summary>
    Public Function ReadVipNoFromCardLock() As String
        On Error GoTo ErrHandler
        Dim varImportantWord As Object
        Dim RtnVal As String
        Dim objType As System.Type
        RtnVal = ""
        Dim objScriptClass As Object
        Dim objAssembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom("VipCardLib.dll")
        objType = objAssembly.GetType("VipCardLib.VipCardLib")
        ' CreateInstance with no arguments calls the parameterless constructor. The NonPublic flag
        ' lets a non-public one be used.
        objScriptClass = objType.InvokeMember(vbNullString, System.Reflection.BindingFlags.DeclaredOnly Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.CreateInstance, Nothing, Nothing, Nothing)
        varImportantWord = objScriptClass.OpenLockIF(main_ParamList.m_strAppPath)
        If varImportantWord = True Then
            System.Threading.Thread.Sleep(50)
            RtnVal = objScriptClass.ReadCardNoOnly
            System.Threading.Thread.Sleep(50)
        End If
        ' CloseLockIF is called whether or not OpenLockIF succeeded, but an exception before this
        ' line skips it.
        objScriptClass.CloseLockIF()
        ReadVipNoFromCardLock = RtnVal
        Exit Function
ErrHandler:
        Err.Clear()
        ReadVipNoFromCardLock = RtnVal
    End Function

    ''' <summary>
    ''' Creates the same reflected VipCardLib object and returns True only when SetLockConfig, given
    ''' the application path, returns True. Any exception yields False.
    ''' </summary>
    Public Function VipCardLibShowPart() As Boolean
        On Error GoTo ErrHandler
        Dim varImportantWord As Object
        Dim RtnVal As Boolean
        Dim objType As System.Type
        RtnVal = False
        Dim objScriptClass As Object
        Dim objAssembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom("VipCardLib.dll")
        objType = objAssembly.GetType("VipCardLib.VipCardLib")
        objScriptClass = objType.InvokeMember(vbNullString, System.Reflection.BindingFlags.DeclaredOnly Or System.Reflection.BindingFlags.Instance Or System.Reflection.BindingFlags.Public Or System.Reflection.BindingFlags.NonPublic Or System.Reflection.BindingFlags.CreateInstance, Nothing, Nothing, Nothing)
        varImportantWord = objScriptClass.SetLockConfig(main_ParamList.m_strAppPath)
        If varImportantWord = True Then
            Return True
        End If
        Return RtnVal
ErrHandler:
        Err.Clear()
        VipCardLibShowPart = RtnVal
    End Function


End Module
