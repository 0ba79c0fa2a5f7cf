' Reads a contactless card's serial number through the native reader library mwrf32.dll and
' returns it as hex text. ReadVipNoFromCardMTM1 is the public path: it opens the reader with
' OpenMTReader, makes one card request through ReadMTCardNo, then closes with MT_CloseDevice, with
' 50 ms pauses between these steps. Every step shares the device handle in MT_icdev; a positive
' value means open, and closing sets it to -1 so each read starts with a fresh rf_init. Each
' routine catches its own raised errors and turns them into empty or error results.
Imports Microsoft.VisualBasic.Compatibility
Module mdlMTURF_R300

    ''' <summary>
    ''' Starts at 0 and is set to -1 on close. OpenMTReader calls rf_init for either value, so only
    ''' a positive handle counts as an open reader.
    ''' </summary>
    Private MT_icdev As Integer   'LONG 设备标识符		
    ''' <summary>
    ''' Each device call overwrites this. Only ReadMTCardNo tests it, and it treats 0 as success.
    ''' </summary>
    Private MT_st As Short        'INT    函数返回值
    Private Declare Function rf_config Lib "mwrf32.dll" (ByVal icdev As Short, ByVal mode As Short, ByVal baud As Short) As Short
    ''' <summary>
    ''' Returns the handle that OpenMTReader stores in MT_icdev. A value of zero or below is taken
    ''' as failure.
    ''' </summary>
    Private Declare Function rf_init Lib "mwrf32.dll" (ByVal port As Short, ByVal baud As Integer) As Integer
    Private Declare Function rf_exit Lib "mwrf32.dll" (ByVal icdev As Integer) As Short
    Private Declare Function rf_request Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByRef atr_type As Short) As Short
    Private Declare Function rf_anticoll Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal bcnt As Short, ByRef snr As Integer) As Short
    Private Declare Function rf_select Lib "mwrf32.dll" (ByVal icdev As Short, ByVal snr As Integer, ByRef size As Short) As Short
    ''' <summary>
    ''' Fills snr ByRef with the card serial as a 32-bit integer, which ReadMTCardNo then formats
    ''' with Hex.
    ''' </summary>
    Private Declare Function rf_card Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByRef snr As Integer) As Short
    Private Declare Function rf_load_key Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal secnr As Short, ByRef nkey As Byte) As Short
    Private Declare Function rf_load_key_hex Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal secnr As Short, ByRef nkey As String) As Short
    Private Declare Function rf_authentication Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal scenr As Short) As Short
    Private Declare Function rf_read Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByRef sdata As String) As Short
    Private Declare Function rf_read_hex Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByRef sdata As String) As Short
    Private Declare Function rf_write Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByRef sdata As String) As Short
    Private Declare Function rf_write_hex Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByRef sdata As String) As Short
    Private Declare Function rf_check_write Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal snr As Integer, ByVal mode As Short, ByVal adr As Short, ByRef sdata As String) As Short
    Private Declare Function rf_check_writehex Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal snr As Integer, ByVal mode As Short, ByVal adr As Short, ByRef sdata As String) As Short

    Private Declare Function rf_initval Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Integer) As Short
    Private Declare Function rf_readval Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByRef value As Integer) As Short
    Private Declare Function rf_increment Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Integer) As Short
    Private Declare Function rf_decrement Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Integer) As Short
    Private Declare Function rf_restore Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short) As Short
    Private Declare Function rf_transfer Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short) As Short
    Private Declare Function rf_halt Lib "mwrf32.dll" (ByVal icdev As Integer) As Short
    Private Declare Function rf_HL_increment Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal secnr As Short, ByVal value As Integer, ByRef snr As Integer, ByRef svalue As Integer, ByRef ssnr As Integer) As Short
    Private Declare Function rf_HL_decrement Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal secnr As Short, ByVal value As Integer, ByRef snr As Integer, ByRef svalue As Integer, ByRef ssnr As Integer) As Short
    Private Declare Function rf_HL_write Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByRef snr As Integer, ByRef sdata As String) As Short
    Private Declare Function rf_HL_read Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByRef snr As Integer, ByRef sdata As String, ByRef ssnr As Integer) As Short
    Private Declare Function rf_HL_writehex Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByRef snr As Integer, ByRef sdata As String) As Short
    Private Declare Function rf_HL_readhex Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal adr As Short, ByRef snr As Integer, ByRef sdata As String, ByRef Rsnr As Integer) As Short
    Private Declare Function rf_HL_initval Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal secnr As Short, ByVal value As Integer, ByRef snr As Integer) As Short
    Private Declare Function rf_initval_ml Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal value As Short) As Short
    Private Declare Function rf_readval_ml Lib "mwrf32.dll" (ByVal icdev As Integer, ByRef value As Short) As Short
    Private Declare Function rf_decrement_ml Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal value As Short) As Short
    Private Declare Function rf_decrement_transfer Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal adr As Short, ByVal value As Short) As Short
    Private Declare Function rf_authentication_2 Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short, ByVal keynr As Short, ByVal adr As Short) As Short
    Private Declare Function rf_reset Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal msec As Short) As Short
    Private Declare Function rf_get_status Lib "mwrf32.dll" (ByVal icdev As Integer, ByRef status As String) As Short
    Private Declare Function rf_encrypt Lib "mwrf32.dll" (ByRef key As String, ByRef ptrsource As String, ByVal msglen As Short, ByRef ptrdest As String) As Short
    Private Declare Function rf_decrypt Lib "mwrf32.dll" (ByRef key As String, ByRef ptrsource As String, ByVal msglen As Short, ByRef ptrdest As String) As Short
    Private Declare Function lib_ver Lib "mwrf32.dll" (ByRef str_ver As String) As Short
    Private Declare Function rf_beep Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal time1 As Short) As Short

    Private Declare Function rf_srd_snr Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal offset As Short, ByRef rec_buffer As String) As Short
    Private Declare Function rf_srd_eeprom Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal offset As Short, ByVal lenth As Short, ByRef rec_buffer As String) As Short
    Private Declare Function rf_swr_eeprom Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal offset As Short, ByVal lenth As Short, ByRef send_buffer As String) As Short
    Private Declare Function rf_changeb3 Lib "mwrf32.dll" (ByVal adr As Integer, ByVal secer As Short, ByRef KeyA As Byte, ByVal B0 As Short, ByVal B1 As Short, ByVal B2 As Short, ByVal B3 As Short, ByVal Bk As Short, ByRef KeyB As Byte) As Short

    Private Declare Function rf_disp8 Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal pt_mode As Short, ByRef digit As Byte) As Short
    Private Declare Function rf_gettimehex Lib "mwrf32.dll" (ByVal icdev As Integer, ByRef time As String) As Short
    Private Declare Function rf_settimehex Lib "mwrf32.dll" (ByVal icdev As Integer, ByRef time As String) As Short
    Private Declare Function rf_setbright Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal value As Short) As Short
    Private Declare Function rf_ctl_mode Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short) As Short
    Private Declare Function rf_disp_mode Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short) As Short
    Private Declare Function rf_comm_check Lib "mwrf32.dll" (ByVal icdev As Integer, ByVal mode As Short) As Short

    Private Declare Function set_host_check Lib "mwrf32.dll" (ByVal mode As Short) As Short
    Private Declare Function set_host_485 Lib "mwrf32.dll" (ByVal mode As Short) As Short
    ''' <summary>
    ''' Returns "" when the reader cannot be opened, no card answers, or an error is raised.
    ''' Otherwise it returns the card serial in hex.
    ''' </summary>
    Public Function ReadVipNoFromCardMTM1() As String
        On Error GoTo L0

        ReadVipNoFromCardMTM1 = ""
        Dim x_strMTResult As String

        Dim x_strCardID As New VB6.FixedLengthString(32)
        ReadVipNoFromCardMTM1 = ""

        ' Any result other than the literal "OK" ends the call with "" and no close. A non-OK
        ' result means no positive handle was stored, because a raising rf_init never assigns
        ' MT_icdev.
        x_strMTResult = OpenMTReader()
        If x_strMTResult <> "OK" Then
            Exit Function
        End If
        ' Waits a fixed 50 ms between opening and the card request. With the wait before closing,
        ' each read takes at least about 100 ms.
        System.Threading.Thread.Sleep(50)
        ReadVipNoFromCardMTM1 = ReadMTCardNo()

        System.Threading.Thread.Sleep(50)
        ' Closing after every read resets MT_icdev to -1, so the next call opens the reader again
        ' instead of reusing the handle.
        MT_CloseDevice()

        Exit Function
L0:
        ' The error path also closes, so a failed read does not leave a positive handle for the
        ' next call.
        MT_CloseDevice()
        Err.Clear()
    End Function
    ''' <summary>
    ''' Sounds the reader with a 50 argument. It has its own handler that swallows errors, so a beep
    ''' failure cannot clear a card number that ReadMTCardNo has already assigned.
    ''' </summary>
    Private Sub BeepMT()
        On Error GoTo L0
        MT_st = rf_beep(MT_icdev, 50)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Makes one rf_card request in mode 1. It returns the serial as uppercase hex without zero
    ''' padding, or "" for any non-zero status or raised error.
    ''' </summary>
    Private Function ReadMTCardNo() As String
        On Error GoTo L0

        Dim x_intRCardSnr As Integer
        ReadMTCardNo = ""
        Dim x_Mode As Short
        x_intRCardSnr = 0
        x_Mode = 1
        MT_st = rf_card(MT_icdev, x_Mode, x_intRCardSnr)
        If MT_st = 0 Then
            ' Hex of the 32-bit serial: 255 gives "FF", &H0A1B2C3D gives the seven characters
            ' "A1B2C3D", and a negative value such as -1 gives the eight characters "FFFFFFFF".
            ReadMTCardNo = Hex(x_intRCardSnr)
            ' Beeps only after a status of 0, once the hex text has already been assigned.
            BeepMT()
        Else
            Exit Function
        End If

        Exit Function
L0:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Returns "OK" while a positive handle is held, "" when rf_init gives zero or below, and the
    ''' error description if a call raises.
    ''' </summary>
    Private Function OpenMTReader() As String
        On Error GoTo L0

        OpenMTReader = ""
        ' Reuses a handle that is already open. rf_init runs only when MT_icdev is zero or below,
        ' such as the initial 0 or the -1 left by MT_CloseDevice.
        If MT_icdev <= 0 Then
            MT_icdev = rf_init(0, 115200)    'USB Port
        End If

        ' Checked again after rf_init. A failed open returns "" and keeps the failing value, so
        ' the next call retries rf_init.
        If MT_icdev <= 0 Then   'open failed
            Exit Function
        End If

        OpenMTReader = "OK"
        Exit Function
L0:
        OpenMTReader = Err.Description
        Err.Clear()
    End Function
    Private Sub MT_BeepDevice()
        On Error GoTo L0

        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Does nothing unless the handle is positive. It resets the device, releases it with rf_exit,
    ''' then stores -1, so a second close does nothing and the next open calls rf_init again.
    ''' </summary>
    Private Sub MT_CloseDevice()
        On Error GoTo L0

        If MT_icdev > 0 Then
            MT_st = rf_reset(MT_icdev, 10)
            MT_st = rf_exit(MT_icdev)
            MT_icdev = -1 '整数0-65535 为读卡器标识符
        End If


        Exit Sub
L0:
        Err.Clear()
    End Sub
End Module
