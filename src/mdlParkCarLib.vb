Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic.Compatibility
''' <summary>
''' Talks to the dcrf32 card reader. The public calls open the reader, load the key, authenticate
''' sector 4, read or write block 16, and close the reader again. All state is held in module
''' fields, so only one card operation can run at a time.
''' </summary>
Module mdlParkCarLib
    ''停车卡锁库函数
    '1．初始化通讯端口
    'int _stdcall dc_init(short port,long baud)
    'port=100，baud=115200

    ''2．关闭通讯端口
    'short _stdcall dc_exit(int icdev)
    '3．读卡片序列号
    'short _stdcall dc_request_nolocked(int icdev,short mode,int *tagtype);
    'short _stdcall dc_anticoll(int icdev,short bcnt,int *snr);
    'short _stdcall dc_select(int icdev,int snr,unsigned char *size);
    'short _stdcall dc_card(int icdev,short mode,int *snr);
    '4．装入密码
    'short _stdcall dc_load_key_hex(int icdev, short mode, short secnr, char *nkey);
    '5．认证密码
    'short _stdcall dc_authentication(int icdev, short mode, short secnr);
    '6．读/写卡
    'short __stdcall dc_read_hex(int icdev, short adr, char *sdata);
    'short __stdcall dc_write_hex(int icdev, short adr, char *sdata);
    '7．读.写十六进制字符数组
    'short __stdcall dc_read_allhex(int icdev, char *sdata);
    'short __stdcall dc_write_allhex(int icdev, char *sdata);
    '8．自动密码认证
    'short __stdcall dc_set_autoflag(int icdev,unsigned short flag);
    '9．单字节加密补偿
    'short __stdcall dc_check_writehex(int icdev,int cardid,short mode,short adr,char *sdata);
    '10.钱包的初始化
    'short __stdcall dc_HL_initval(int  icdev,unsigned short mode,unsigned short adr,long value,long *snr);
    '11.电子钱包自动加密增值
    'short _stdcall dc_HL_increment(int icdev, short mode, short adr, long value, int snr, int *p5, int *p6);
    '12.电子钱包自动加密减值
    'short _stdcall dc_HL_decrement(int icdev, short mode, short adr, long value, int snr, int *p5, int *p6);
    '13.初始化电子钱包（单字节加密）
    'short _stdcall dc_initval(int icdev, unsigned short adr, long value);
    '14.读取钱包值（单字节加密）
    'short _stdcall dc_readval(int icdev, unsigned short adr, long *value);
    '15.钱包增值（单字节加密）
    'short _stdcall dc_increment(int icdev, unsigned short adr, long value);
    '16.钱包减值（单字节加密）
    'short _stdcall dc_decrement(int icdev, unsigned short adr, long value);
    '17.恢复数据（单字节加密）
    'short _stdcall dc_restore(int icdev, unsigned short adr);
    '18.传送数据（单字节加密）
    'short _stdcall dc_transfer(int icdev, short adr);
    '19.中止操作
    'short _stdcall dc_halt(int icdev);
    '20.复位CPU卡，同时返回CPU卡数据
    'short _stdcall dc_cpureset_hex(int icdev, unsigned char *rlen, char *sdata);
    '21.接触式CPU卡下电
    'short _stdcall dc_cpudown(int icdev);
    '22.CPU卡片指令交换
    'short _stdcall dc_cpuapdu_hex(int icdev, short slen, char *senddata, char *rlen, char *recdata);
    '23.AT88SC1604B的读/写操作
    'short _stdcall dc_srd_eepromhex(int icdev, short adr, short lenth, char *sdata);
    'short _stdcall dc_swr_eepromhex(int icdev, short adr, short lenth, char *sdata);
    '24.读写时间
    'short _stdcall dc_gettime(int icdev,unsigned char *ctime);
    'short _stdcall dc_settime(int icdev,unsigned char *ctime);
    '1．控制蜂鸣器的输出模式
    'short _stdcall dc_ctl_mode(int icdev, short mode);
    '2．读写七段数码管
    'short _stdcall dc_disp_mode(int icdev, short mode);
    'short _stdcall dc_reset(int icdev, short msec);
    'short _stdcall dc_disp_str(int icdev, char *sdata);
    'short _stdcall dc_high_disp(int icdev, short offset, short displen, unsigned char *dispdata);
    '3.控制灯光
    'short _stdcall dc_light(int icdev,short onoff);
    '4.控制蜂鸣器
    'short _stdcall dc_beep(int icdev,short time1);
    Private Declare Function add_s Lib "dcrf32.dll" (ByVal i As Short) As Short
    Private Declare Function dc_init Lib "dcrf32.dll" (ByVal port As Short, ByVal baud As Integer) As Integer
    Private Declare Function dc_exit Lib "dcrf32.dll" (ByVal icdev As Integer) As Short
    Private Declare Function dc_request Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByRef tagtype As Integer) As Short
    Private Declare Function dc_anticoll Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal bcnt As Short, ByRef snr As Integer) As Short
    Private Declare Function dc_select Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal snr As Integer, ByRef size As Byte) As Short
    Private Declare Function dc_card Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByRef snr As Integer) As Short
    Private Declare Function dc_load_key Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal secnr As Short, ByRef nkey As Byte) As Short
    Private Declare Function dc_load_key_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal secnr As Short, ByVal nkey As String) As Short
    Private Declare Function dc_authentication Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal scenr As Short) As Short
    Private Declare Function dc_read Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal sdata As String) As Short
    Private Declare Function dc_read_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal sdata As String) As Short
    Private Declare Function dc_write Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal sdata As String) As Short
    Private Declare Function dc_write_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal sdata As String) As Short
    Private Declare Function dc_changeb3 Lib "dcrf32.dll" (ByVal adr As Integer, ByVal secer As Short, ByRef KeyA As Byte, ByVal B0 As Short, ByVal B1 As Short, ByVal B2 As Short, ByVal B3 As Short, ByVal Bk As Short, ByRef KeyB As Byte) As Short
    Private Declare Function dc_read_allhex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal sdata As String) As Short
    Private Declare Function dc_write_allhex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal sdata As String) As Short
    Private Declare Function dc_set_autoflag Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal flag As Short) As Short
    Private Declare Function dc_check_writehex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal cardid As Integer, ByVal mode As Short, ByVal adr As Short, ByVal sdata As String) As Short
    Private Declare Function dc_HL_initval Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByVal value As Integer, ByRef snr As Integer) As Short
    Private Declare Function dc_HL_increment Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByVal value As Integer, ByVal snr As Integer, ByRef p5 As Integer, ByRef p6 As Integer) As Short
    Private Declare Function dc_HL_decrement Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByVal value As Integer, ByVal snr As Integer, ByRef p5 As Integer, ByRef p6 As Integer) As Short
    Private Declare Function dc_initval Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Integer) As Short
    Private Declare Function dc_readval Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByRef value As Integer) As Short
    Private Declare Function dc_increment Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Integer) As Short
    Private Declare Function dc_decrement Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Integer) As Short
    Private Declare Function dc_restore Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short) As Short
    Private Declare Function dc_transfer Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short) As Short
    Private Declare Function dc_halt Lib "dcrf32.dll" (ByVal icdev As Integer) As Short
    Private Declare Function dc_cpureset_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByRef rlen As Byte, ByVal sdata As String) As Short
    Private Declare Function dc_cpudown Lib "dcrf32.dll" (ByVal icdev As Integer) As Short
    Private Declare Function dc_cpuapdu_hex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal slen As Short, ByVal senddata As String, ByRef rlen As Byte, ByVal recdata As String) As Short
    Private Declare Function dc_srd_eepromhex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal lenth As Short, ByVal sdata As String) As Short
    Private Declare Function dc_swr_eepromhex Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal lenth As Short, ByVal sdata As String) As Short
    Private Declare Function dc_gettime Lib "dcrf32.dll" (ByVal icdev As Integer, ByRef ctime As Byte) As Short
    Private Declare Function dc_settime Lib "dcrf32.dll" (ByVal icdev As Integer, ByRef ctime As Byte) As Short
    Private Declare Function dc_ctl_mode Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short) As Short
    Private Declare Function dc_disp_mode Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal mode As Short) As Short
    Private Declare Function dc_reset Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal msec As Short) As Short
    Private Declare Function dc_disp_str Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal sdata As String) As Short
    Private Declare Function dc_high_disp Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal offset As Short, ByVal displen As Short, ByRef dispdata As Byte) As Short
    Private Declare Function dc_light Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal onoff As Short) As Short
    Private Declare Function dc_beep Lib "dcrf32.dll" (ByVal icdev As Integer, ByVal time1 As Short) As Short
    ''' <summary>
    ''' Twelve hex digits, which exactly fills hexkey. A longer value would be cut to 12 characters
    ''' by the fixed-length string.
    ''' </summary>
    Private Const main_strCardKey As String = "f0f1f2f3f4f5"

    ''' <summary>
    ''' Used as the sector for dc_authentication. SetDevicePswd loads the key for sector 4 as a
    ''' literal, so the two values must stay equal or authentication fails.
    ''' </summary>
    Private Const main_intModeID As Short = 4

    ''' <summary>
    ''' The block that holds the card number. It is read and written as 32 hex digits.
    ''' </summary>
    Private Const main_intAddres1 As Short = 16

    Private Const main_intAddres2 As Short = 17

    Private icdev As Integer

    Private st As Short

    Private snr As Object

    Private tagtype As Integer

    Private cardmode As Short

    Private sector As Short

    Private address As Short

    Private hexkey As New VB6.FixedLengthString(12)

    Private data32 As New VB6.FixedLengthString(32)

    Private databuff32 As New VB6.FixedLengthString(32)


    Private Function OpenDevice() As Boolean
        On Error GoTo Err_

        Dim nRet As Boolean
        nRet = False

        ' Only a handle of zero or below triggers a new dc_init. OpenD3Reader sets icdev to -1
        ' first, so each public call opens the port again.
        If icdev <= 0 Then icdev = dc_init(100, 115200)


        ' A negative handle means dc_init failed. OpenDevice then returns False.
        If icdev < 0 Then
            Exit Function
        End If
        OpenDevice = True
        Exit Function

Err_:
        Err.Clear()
        Exit Function
    End Function

    Private Function SetDevicePswd() As Boolean
        On Error GoTo Err_


        Dim nRet As Boolean
        nRet = False

        hexkey.Value = main_strCardKey
        ' Mode 0 must match the mode passed to dc_authentication. The key is loaded for sector 4.
        st = dc_load_key_hex(icdev, 0, 4, hexkey.Value)
        If st <> 0 Then
            Exit Function
        End If
        SetDevicePswd = True
        Exit Function

Err_:
        Err.Clear()
        Exit Function
    End Function

    Private Sub CloseDevice()
        On Error GoTo Err_
        If icdev > 0 Then
            '关闭连接
            st = dc_exit(icdev)
            ' Marks the handle as closed, so the next OpenDevice calls dc_init again.
            icdev = -1
        End If
        Exit Sub

Err_:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub BeepDevice()
        Call dc_beep(icdev, 10)
        Exit Sub

    End Sub

    '功能：把原字符串转化为十六进制可显示ASC码
    '入口参数：原字符串
    '返回参数：字符串十六进制的ASC码
    Private Function StrToHexStr(ByVal p_strTemp As Object) As String
        On Error GoTo Err_
        '------------------------------------------------------=====
        Dim strReturnValue As String = ""
        Dim intI As Short
        Dim intJ As Short
        Dim strSource As String = ""
        Dim strChar As String
        Dim strHex As String

        strSource = CStr(p_strTemp)
        strSource = Trim(strSource)

        intJ = Len(strSource)

        If intJ > 0 Then

            For intI = 1 To intJ

                strChar = Mid(strSource, intI, 1)
                strHex = Hex(Asc(strChar))

                ' Keeps every character at exactly two digits, for example a tab (9) becomes "09".
                ' HexToCharStr depends on reading in pairs.
                If Len(strHex) = 1 Then strHex = "0" & strHex

                strReturnValue = strReturnValue & strHex

            Next


            StrToHexStr = strReturnValue

        Else

            StrToHexStr = ""

        End If


        Exit Function

Err_:

        Err.Clear()
        Exit Function
        '=================================================

    End Function

    '功能：把十六进制可显示ASC码转化为字符串
    '入口参数：字符串十六进制的ASC码
    '返回参数：原字符串
    Private Function HexToCharStr(ByVal p_strTemp As Object) As String
        On Error GoTo Err_
        '------------------------------------------------=================
        Dim strReturnValue As String = ""
        Dim intTemp As Short
        Dim intI As Short
        Dim intJ As Short
        Dim strSource As String = ""
        Dim strHex As String
        Dim strChar As String

        strSource = CStr(p_strTemp)
        strSource = Trim(strSource)

        intJ = Len(strSource)
        If intJ > 0 Then

            For intI = 1 To intJ Step 2
                strHex = "&H" & Mid(strSource, intI, 2)
                ' Val stops at the first character that is not hex. A pair such as "ZZ" gives 0
                ' and so Chr(0), which ReadCardNoFromCard strips out.
                intTemp = CInt(Val(strHex))

                strChar = CStr(Chr(intTemp))

                strReturnValue = strReturnValue & strChar
            Next
            HexToCharStr = strReturnValue
        Else
            HexToCharStr = ""
        End If


        Exit Function

Err_:

        Err.Clear()
        Exit Function
        '=================================================

    End Function

    '功能：把金额数据转化为16进制
    '入口参数：金额数据
    '返回参数：16进制数据
    Private Function DoubleToHex(ByVal p_fltValue As Object) As String
        On Error GoTo Err_

        '--------------------------------------------------------
        Dim strReturnValue As String = "00000000"
        Dim dblT As Double
        Dim intI As Short
        Dim strTemp As String

        dblT = p_fltValue * 10

        strTemp = Hex(CObj(dblT))

        intI = Len(strTemp)

        If intI < 8 Then

            ' Runs 8 minus the length times, padding on the left up to 8 digits.
            For intI = intI To 7

                strTemp = "0" & strTemp

            Next

        End If

        DoubleToHex = strTemp

        Exit Function

Err_:

        Err.Clear()
        Exit Function
        '====================================================
    End Function

    ''' <summary>
    ''' Reverses DoubleToHex: "0000007D" becomes 125, which becomes 12.5.
    ''' </summary>
    Private Function HexToDouble(ByVal p_strHex As String) As Double
        On Error GoTo Err_
        '-----------------------------------------------------
        Dim dblReturnValue As Double = 0
        Dim dblT As Double

        dblT = Val("&h" & p_strHex)

        dblT = dblT * 0.1

        HexToDouble = dblT

        Exit Function

Err_:

        Err.Clear()
        Exit Function
        '====================================================
    End Function
    Private Function OpenD3Reader() As Boolean
        On Error GoTo Err_
        Dim nRet As Boolean
        nRet = False

        ' Closes and discards any earlier handle, so OpenDevice always initialises the port.
        Call CloseDevice()
        icdev = -1

        If OpenDevice() = False Then
            Exit Function
        End If

        If SetDevicePswd() = False Then
            Call CloseDevice()
            Exit Function
        End If

        OpenD3Reader = True

        Exit Function
Err_:

        Err.Clear()
        Exit Function
    End Function
    ''功能：写 卡（D3读写器）
    ''入口参数：p_strCardNo－卡号
    ''返回参数：True－成功  False－失败
    Public Function WriteCardRomToCard(ByVal p_strCardNo As String) As Boolean
        On Error GoTo Err_

        Dim nRet As Boolean
        Dim i As Integer
        Dim intJ As Integer
        Dim strStatus As String
        Dim strBuffer As String

        nRet = False
        '---读卡
        If OpenD3Reader() = False Then Exit Function

        System.Threading.Thread.Sleep(100)
        Call BeepDevice()
        ' 把卡号转化为16进制数据字符串
        strBuffer = Trim(p_strCardNo)
        strBuffer = StrToHexStr(strBuffer)
        intJ = Len(strBuffer)
        ' Pads to one 16-byte block with "F" digits: "A12" becomes "413132" followed by 26 F's.
        ' Input longer than 16 characters gives more than 32 digits, and data32 in WriteDataToCard
        ' keeps only the first 32.
        If intJ < 32 Then
            For i = intJ To 31
                strBuffer = strBuffer & "F"
            Next
        End If

        strStatus = WriteDataToCard(main_intAddres1, strBuffer)

        ' WriteDataToCard returns "" only when its error handler ran. Every other failure returns
        ' a message.
        If strStatus = "OK" Then
            Call BeepDevice()
            nRet = True

        ElseIf strStatus = "" Then
            MsgBox("发制停车卡失败！", MsgBoxStyle.Exclamation, "提示——发卡")

        Else
            MsgBox(strStatus, MsgBoxStyle.Exclamation, "提示——发卡")
        End If

        ' Reached on every status path, so the reader is closed after a success or after a
        ' message.
        System.Threading.Thread.Sleep(100)
        Call CloseDevice()

        WriteCardRomToCard = nRet

        Exit Function

Err_:

        Err.Clear()
        Exit Function

    End Function

    '从卡中读出卡号。
    Public Function ReadCardNoFromCard(Optional ByVal p_blnSound As Boolean = True) As String '读出卡号
        On Error GoTo Err_


        Dim strReturnvalue As String = ""
        Dim strBuffer As String = Space(32)


        If (OpenD3Reader() = False) Then Exit Function

        System.Threading.Thread.Sleep(100)
        If p_blnSound Then Call BeepDevice()

        Dim strStatus As String = ReadDataFromCard(main_intAddres1, strBuffer)

        If strStatus = "OK" Then
            If p_blnSound Then Call BeepDevice()
            strStatus = HexToCharStr(strBuffer)
            ' The "F" padding from WriteCardRomToCard reads back as Chr(255) bytes. Removing them
            ' and Chr(0) leaves only the card number.
            strStatus = Replace(strStatus, Chr(255), "")
            strStatus = Replace(strStatus, Chr(0), "")
            strReturnvalue = Trim(strStatus)  '卡号
        End If

        System.Threading.Thread.Sleep(100)
        Call CloseDevice()

        ReadCardNoFromCard = strReturnvalue

        Exit Function

Err_:
        Err.Clear()
        Exit Function
    End Function

    '功能：写卡
    Private Function WriteDataToCard(ByVal p_intAddr As Short, ByVal p_strBuf32 As String) As String
        On Error GoTo Err_

        Dim nRet As String = ""

        WriteDataToCard = nRet
        cardmode = 0 '模式对于接触式卡不起作用
        address = p_intAddr
        sector = main_intModeID '扇区地址
        ' Must come before authentication, because it selects the card. It also fills snr, which
        ' dc_check_writehex uses later.
        st = dc_card(icdev, cardmode, snr)
        ' 1 only means no card is present and is reported separately below. Any other non-zero
        ' code is treated as a device or connection fault.
        If st <> 0 And st <> 1 Then '0――调用成功,1――没有找到卡片
            nRet = "调用 dc_card()函数出错,请检查设备连接是否正常"
            WriteDataToCard = nRet
            Exit Function
        End If

        If st = 1 Then '0――调用成功,1――没有找到卡片
            nRet = "没有找到卡片"
            WriteDataToCard = nRet
            Exit Function
        End If
        ' Uses the key loaded in mode 0 by SetDevicePswd. A wrong key fails here and is reported
        ' as an uninitialised card.
        st = dc_authentication(icdev, 0, sector)

        If st <> 0 Then
            nRet = "卡片未初始化!"
            WriteDataToCard = nRet
            Exit Function
        End If
        ' data32 is fixed at 32 characters, so the value passed is always 32 hex digits. Longer
        ' input is cut, and shorter input is padded with spaces.
        data32.Value = p_strBuf32
        st = dc_write_hex(icdev, address, data32.Value)

        If st <> 0 Then
            nRet = "写数据到卡中失败!"
            WriteDataToCard = nRet
            Exit Function
        End If
        ' Assigned again so the check compares against the same 32 digits that were written.
        data32.Value = p_strBuf32
        ' Relies on the card number in snr from dc_card above.
        st = dc_check_writehex(icdev, snr, 0, address, data32.Value)

        If st <> 0 Then
            nRet = "调用 dc_check_writehex()函数出错!"
            WriteDataToCard = nRet
            Exit Function
        End If
        nRet = "OK"
        WriteDataToCard = nRet
        Exit Function

Err_:

        ' nRet is still "" unless a status had already been set. The caller shows its generic
        ' failure message for "".
        WriteDataToCard = nRet

        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Returns "OK" and the block's 32 hex digits in p_strBuf32. Otherwise it returns a message and
    ''' leaves p_strBuf32 unchanged.
    ''' </summary>
    Private Function ReadDataFromCard(ByVal p_intAddr As Short, ByRef p_strBuf32 As String) As String '读卡
        On Error GoTo Err_
        '----------------------------------------------------------=================
        Dim nRet As String = ""
        ReadDataFromCard = nRet

        cardmode = 0 '模式对于接触式卡不起作用
        address = p_intAddr
        sector = main_intModeID '扇区地址

        ' Same order as in WriteDataToCard: select the card, then authenticate sector 4, then
        ' read.
        st = dc_card(icdev, cardmode, snr)

        If st <> 0 And st <> 1 Then '0――调用成功,1――没有找到卡片
            nRet = "调用 dc_card()函数出错,请检查设备连接是否正常"
            ReadDataFromCard = nRet
            Exit Function
        End If

        If st = 1 Then '0――调用成功,1――没有找到卡片
            nRet = "没有找到卡片"
            ReadDataFromCard = nRet
            Exit Function
        End If

        st = dc_authentication(icdev, 0, sector)

        If st <> 0 Then
            nRet = "卡片未初始化!"
            ReadDataFromCard = nRet
            Exit Function
        End If

        ' databuff32 gives the reader a 32-character buffer, which is the size of one block in
        ' hex.
        st = dc_read_hex(icdev, address, databuff32.Value)

        If st <> 0 Then
            nRet = "读卡数据失败!"
            ReadDataFromCard = nRet
            Exit Function
        End If

        p_strBuf32 = databuff32.Value
        nRet = "OK"
        ReadDataFromCard = nRet
        Exit Function

Err_:
        ReadDataFromCard = nRet

        Err.Clear()
        Exit Function
        '=======================================================================
    End Function
End Module
