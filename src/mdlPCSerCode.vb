Option Strict Off
Option Explicit On
Imports System.Management
''' <summary>
''' Machine-identifier and registration-code helpers; the public functions share the private
''' padding, WMI lookup and character-shift helpers, and GetPCNoAndEndDayFromKey runs its decoded
''' date through GetScrDateCheckSum and CreateEnrolDate.
''' </summary>
Module mdlPCSerCode
    '获取后面追加的字符串
    Private Function GetLastString(ByVal p_intCount As Integer) As String
        On Error GoTo ErrHandler
        GetLastString = ""
        Select Case p_intCount
            Case 1
                Return "X"
            Case 2
                Return "BX"
            Case 3
                Return "AKD"
            Case 4
                Return "MHDK"
            Case 5
                Return "AKSXW"
            Case 6
                Return "CXDNTE"
            Case 7
                Return "BDEWXCH"
            Case 8
                Return "HDXMACLT"
            Case 9
                Return "EMADGKBKQ"
            Case 10
                Return "DXWCDEHAPJ"
            Case 11
                Return "5A8HJGTXWGP"
            Case 12
                Return "AK3M6JBT25HT"
            Case 13
                Return "FS6IHK5LGPQSH"
            Case 14
                Return "KB7N3PXTBGASDK"
            Case 15
                Return "LGH8FSKDL6EAMTQ"
            Case 16
                Return "QH89TMHXDFC54GXL"
            Case 17
                Return "XD5DSCBHEMQHC4WXG"
            Case 18
                Return "GDHEIS54LK2EMSNGPL"
            Case 19
                Return "LEIGG83HFSPQWMCDSAE"
            Case 20
                Return "SEADCAXWDHEFPQI4TMCA"
        End Select
        Exit Function
ErrHandler:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Builds a 20-character uppercase machine identifier, with a leading letter that records which
    ''' source produced it.
    ''' </summary>
    Public Function GetPCDiskNo() As String
        On Error GoTo ErrHandler
        Dim p_strDiskNo As String, p_intCount As Integer
        p_strDiskNo = clsDiskNo.GetSerialNumber(0)
        ' NUL, CRLF, dashes and spaces are stripped first so only visible serial characters count
        ' against the 5-character minimum below.
        p_strDiskNo = Replace(p_strDiskNo, Chr(0), "")
        p_strDiskNo = Replace(p_strDiskNo, vbCrLf, "")
        p_strDiskNo = Replace(p_strDiskNo, "-", "")
        p_strDiskNo = Replace(p_strDiskNo, " ", "")
        p_strDiskNo = Trim(p_strDiskNo)
        ' Fallback chain: a serial of 5 or more characters gets prefix "A"; otherwise the disk
        ' model, if it has 8 or more characters, gets "B"; otherwise the first IP-enabled
        ' adapter's MAC gets "M". Example: a model of "ABC DISK DEVICE" reduces to "ABC" in
        ' GetDiskModel, which is under 8, so the MAC path runs.
        If p_strDiskNo.Length < 5 Then
            p_strDiskNo = GetDiskModel()
            p_strDiskNo = Trim(p_strDiskNo)
            If p_strDiskNo.Length < 8 Then
                p_strDiskNo = GetPCMACID()
                p_strDiskNo = Trim(p_strDiskNo)
                p_strDiskNo = "M" & p_strDiskNo
            Else
                p_strDiskNo = "B" & p_strDiskNo
            End If
        Else
            p_strDiskNo = "A" & p_strDiskNo
        End If
        p_strDiskNo = p_strDiskNo.Replace(Chr(0), "")
        p_strDiskNo = p_strDiskNo.Replace(vbCrLf, "")
        p_strDiskNo = UCase(p_strDiskNo)
        p_intCount = p_strDiskNo.Length
        ' Normalises to exactly 20 characters: shorter values get GetLastString's tail and longer
        ' ones keep their rightmost 20. Example: "AXY12345" has 8 characters and receives the
        ' 12-character padding string.
        If p_intCount < 20 Then
            p_strDiskNo = p_strDiskNo + GetLastString(20 - p_intCount)
        ElseIf p_intCount > 20 Then
            p_strDiskNo = Right(p_strDiskNo, 20)
        End If
        ' These run after padding, so no O or Z remains anywhere in the result, and the
        ' one-for-one swaps keep the length at 20.
        p_strDiskNo = Replace(p_strDiskNo, "O", "0")
        p_strDiskNo = Replace(p_strDiskNo, "Z", "2")
        Return p_strDiskNo
' On an error the return value was never assigned, so the caller receives Nothing.
ErrHandler:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Reads only the first instance WMI returns for Win32_DiskDrive; any error, such as a missing
    ''' Model value, returns the empty string preset below.
    ''' </summary>
    Private Function GetDiskModel() As String
        On Error GoTo ErrHandler
        GetDiskModel = ""
        Dim odiskDrives As New ManagementClass("Win32_DiskDrive")
        Dim odskCollections As ManagementObjectCollection = odiskDrives.GetInstances()
        Dim p_strMode As String = ""
        For Each odsk As ManagementObject In odskCollections
            p_strMode = odsk.Properties("Model").Value.ToString()
            Exit For
        Next
        ' Spaces and dashes go first, so "DISK DEVICE" becomes "DISKDEVICE" and both words are
        ' removed; uppercasing before the removals lets them match any casing in the model text.
        p_strMode = p_strMode.Replace(" ", "")
        p_strMode = p_strMode.Replace("-", "")
        p_strMode = UCase(p_strMode)
        p_strMode = Replace(p_strMode, "DISK", "")
        p_strMode = Replace(p_strMode, "DEVICE", "")
        p_strMode = Replace(p_strMode, "SCSI", "")
        ' Right with 20 only shortens models longer than 20 characters; lengths 16 to 20 pass
        ' through unchanged.
        If p_strMode.Length > 15 Then
            p_strMode = Right(p_strMode, 20)
        End If
        odskCollections = Nothing
        odiskDrives = Nothing
        Return p_strMode
ErrHandler:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Takes the MACAddress of the first adapter configuration whose IPEnabled is true, minus
    ''' colons and spaces; with no such adapter, or on any error, the result is the empty string
    ''' preset below.
    ''' </summary>
    Private Function GetPCMACID() As String
        On Error GoTo ErrHandler
        GetPCMACID = ""
        Dim p_mo As ManagementObject
        Dim p_strMac As String = ""
        Dim p_enu As ManagementObjectSearcher = New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration")
        For Each p_mo In p_enu.Get()
            ' The late-bound index and truth test compile because Option Strict is Off.
            If p_mo("IPEnabled") Then
                p_strMac = p_mo("MACAddress")
                Exit For
            End If
        Next
        p_strMac = Replace(p_strMac, ":", "")
        p_strMac = Replace(p_strMac, " ", "")
        Return Trim(p_strMac)
ErrHandler:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Turns each character into its digit value, with Val giving 0 for a non-digit, then emits one
    ''' character per digit in reverse order.
    ''' </summary>
    Public Function GetEncryptStr(ByVal p_strTemp As String) As String
        On Error GoTo ErrHandler
        GetEncryptStr = ""
        Dim p_intASC As Integer
        Dim p_intArray() As Integer
        Dim strCode As String = ""
        Dim p_intPasswordLen As Integer, intI As Integer
        p_intPasswordLen = Len(p_strTemp)
        If p_intPasswordLen > 0 Then
            ReDim p_intArray(p_intPasswordLen)
            For intI = 1 To p_intPasswordLen
                p_intArray(intI - 1) = CInt(Int(Val(Mid(p_strTemp, intI, 1))))
            Next
            ' Each output code is the digit read back to front plus 65, the input length and the
            ' 1-based output position. Example: "12" has length 2; the first output is 2+65+2+1 =
            ' 70 and the second is 1+65+2+2 = 70, giving "FF".
            For intI = 1 To p_intPasswordLen
                p_intASC = p_intArray(p_intPasswordLen - intI) + 65 + p_intPasswordLen + intI
                ' Codes 91 to 96, the punctuation between "Z" and "a", become digit codes 55 down
                ' to 50; lowercase "o" becomes "P" and uppercase "O" becomes "T", so no letter O
                ' survives the UCase below.
                If p_intASC = 91 Then p_intASC = 55
                If p_intASC = 92 Then p_intASC = 54
                If p_intASC = 93 Then p_intASC = 53
                If p_intASC = 94 Then p_intASC = 52
                If p_intASC = 95 Then p_intASC = 51
                If p_intASC = 96 Then p_intASC = 50
                If p_intASC = 111 Then p_intASC = 80
                If p_intASC = 79 Then p_intASC = 84
                strCode = strCode & Chr(p_intASC)
            Next
        End If
        strCode = UCase(strCode)
        strCode = Replace(strCode, "0", "O")
        Return UCase(strCode)
ErrHandler:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Decodes a 6-character code into a date in the 2000s; a trimmed length other than 6, or a
    ''' string CType cannot parse, leaves the preset 1900-01-01.
    ''' </summary>
    Public Function CreateEnrolDate(ByVal p_strTemp As String) As Date
        On Error GoTo ErrHandler
        Dim p_strCode As String
        p_strCode = Trim(p_strTemp)
        CreateEnrolDate = "1900-01-01"
        If Len(p_strCode) <> 6 Then Exit Function
        Dim p_strTemp1 As String
        p_strTemp1 = ""
        ' Reorders the input to its characters 3, 5, 6, 2, 4 and 1 before the shift.
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 3, 1)
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 5, 1)
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 6, 1)
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 2, 1)
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 4, 1)
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 1, 1)
        p_strCode = ""
        ' StringToInt shifts each character down by 18 plus its index, so by 18 to 23, and the six
        ' results are read as two-digit year, month and day. Example: "C" at index 0 gives
        ' Chr(67-18) = "1".
        p_strCode = p_strCode & StringToInt(Mid(p_strTemp1, 1, 1), 0)
        p_strCode = p_strCode & StringToInt(Mid(p_strTemp1, 2, 1), 1)
        p_strCode = p_strCode & StringToInt(Mid(p_strTemp1, 3, 1), 2)
        p_strCode = p_strCode & StringToInt(Mid(p_strTemp1, 4, 1), 3)
        p_strCode = p_strCode & StringToInt(Mid(p_strTemp1, 5, 1), 4)
        p_strCode = p_strCode & StringToInt(Mid(p_strTemp1, 6, 1), 5)
        p_strTemp1 = "20" & Mid(p_strCode, 1, 2) & "-" & Mid(p_strCode, 3, 2) & "-" & Mid(p_strCode, 5, 2)
        Return CType(p_strTemp1, Date)
ErrHandler:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Subtracts 18 plus p_intPos from the first character's code; IntToString adds the same
    ''' amount, so the pair undo each other at any position. An empty input makes Asc raise, and the
    ''' preset empty string is returned.
    ''' </summary>
    Private Function StringToInt(ByVal p_strCode As String, ByVal p_intPos As Integer) As String
        On Error GoTo ErrHandler
        StringToInt = ""
        Dim p_strTemp As String
        p_strTemp = Chr(Asc(p_strCode) - 17 - (p_intPos + 1))
        Return p_strTemp
ErrHandler:
        Err.Clear()
    End Function
    Private Function IntToString(ByVal p_strCode As String, ByVal p_intPos As Integer) As String
        On Error GoTo ErrHandler
        IntToString = ""
        Dim p_strTemp As String
        p_strTemp = Chr(Asc(p_strCode) + 17 + (p_intPos + 1))
        Return p_strTemp
ErrHandler:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Reorders a 4-character string to its characters 2, 4, 1 and 3, then shifts them up with
    ''' positions 5, 3, 0 and 4, that is by 23, 21, 18 and 22; any other trimmed length returns "".
    ''' Example: "1234" becomes "2413", then "IICI".
    ''' </summary>
    Public Function CreateEnrolNum(ByVal p_strTemp As String) As String
        On Error GoTo ErrHandler
        Dim p_strCode As String
        p_strCode = Trim(p_strTemp)
        CreateEnrolNum = ""
        If Len(p_strCode) <> 4 Then Exit Function
        Dim p_strTemp1 As String
        p_strTemp1 = ""
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 2, 1)
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 4, 1)
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 1, 1)
        p_strTemp1 = p_strTemp1 & Mid(p_strCode, 3, 1)
        p_strCode = ""
        p_strCode = p_strCode & IntToString(Mid(p_strTemp1, 1, 1), 5)
        p_strCode = p_strCode & IntToString(Mid(p_strTemp1, 2, 1), 3)
        p_strCode = p_strCode & IntToString(Mid(p_strTemp1, 3, 1), 0)
        p_strCode = p_strCode & IntToString(Mid(p_strTemp1, 4, 1), 4)
        CreateEnrolNum = p_strCode
        Exit Function
ErrHandler:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Inverse of CreateEnrolNum: it shifts down by the same per-slot amounts, then reads slots 3,
    ''' 1, 4 and 2, so "IICI" gives "1234". The input is not trimmed or length-checked, and a
    ''' missing character yields "" from StringToInt, so the result is shorter.
    ''' </summary>
    Public Function CreateNumEnrol(ByVal p_strTemp As String) As String
        On Error GoTo ErrHandler
        Dim p_strCode As String
        p_strCode = p_strTemp
        Dim p_strTemp1 As String
        p_strTemp1 = ""
        p_strTemp1 = p_strTemp1 & StringToInt(Mid(p_strCode, 1, 1), 5)
        p_strTemp1 = p_strTemp1 & StringToInt(Mid(p_strCode, 2, 1), 3)
        p_strTemp1 = p_strTemp1 & StringToInt(Mid(p_strCode, 3, 1), 0)
        p_strTemp1 = p_strTemp1 & StringToInt(Mid(p_strCode, 4, 1), 4)
        p_strCode = ""
        p_strCode = p_strCode & Mid(p_strTemp1, 3, 1)
        p_strCode = p_strCode & Mid(p_strTemp1, 1, 1)
        p_strCode = p_strCode & Mid(p_strTemp1, 4, 1)
        p_strCode = p_strCode & Mid(p_strTemp1, 2, 1)
        Return p_strCode
ErrHandler:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Sums the character codes of the trimmed input and always returns two characters: a single
    ''' hex digit is prefixed with "H", and a longer hex string keeps its last two digits.
    ''' </summary>
    Public Function GetScrDateCheckSum(ByVal p_strScrDate As String) As String
        On Error GoTo ErrHandler
        GetScrDateCheckSum = ""
        Dim p_intLen, p_intI As Integer
        Dim p_strTemp As String, p_lngCheckSum As Long

        p_lngCheckSum = 0
        p_strTemp = Trim(p_strScrDate)
        p_intLen = Len(p_strTemp)
        If p_intLen > 0 Then
            For p_intI = 1 To p_intLen
                p_lngCheckSum = p_lngCheckSum + Asc(Mid(p_strTemp, p_intI, 1))
            Next
        End If
        p_strTemp = Trim(Hex(p_lngCheckSum))
        If Len(p_strTemp) = 1 Then p_strTemp = "H" & p_strTemp
        If Len(p_strTemp) > 2 Then p_strTemp = Right(p_strTemp, 2)
        ' Digits become letters while A to F stay, so the output holds letters only; no
        ' replacement inserts a digit, so their order does not matter. Example: "12" sums to 49+50
        ' = 99, hex "63", giving "NZ"; empty input sums to 0 and gives "HW".
        p_strTemp = Replace(p_strTemp, "0", "W")
        p_strTemp = Replace(p_strTemp, "1", "X")
        p_strTemp = Replace(p_strTemp, "2", "Y")
        p_strTemp = Replace(p_strTemp, "3", "Z")
        p_strTemp = Replace(p_strTemp, "4", "M")
        p_strTemp = Replace(p_strTemp, "5", "T")
        p_strTemp = Replace(p_strTemp, "6", "N")
        p_strTemp = Replace(p_strTemp, "7", "S")
        p_strTemp = Replace(p_strTemp, "8", "V")
        p_strTemp = Replace(p_strTemp, "9", "K")
        Return p_strTemp
ErrHandler:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Returns True only when the embedded checksum matches the encoded date; an error, such as a
    ''' key too short for the inner Mid, returns False with the outputs left at their presets.
    ''' </summary>
    Public Function GetPCNoAndEndDayFromKey(ByVal p_strKey As String, ByRef p_strPCPswdNo As String, ByRef p_datEndDay As Date) As Boolean
        On Error GoTo ErrHandler
        Dim p_strCheckSum As String, p_strTemp As String
        Dim p_strDate As String, p_strDateSum As String
        GetPCNoAndEndDayFromKey = False
        p_strPCPswdNo = ""
        p_datEndDay = "1900-01-01"
        p_strKey = Trim(p_strKey)
        ' Gathers key positions 3, 5-7, 10-11, 16-17, 19-20, 24-25, 30-33, 36, 40-42, 45-48, 52-53
        ' and 55-56, 28 characters in all; every other key character is ignored, so a full key has
        ' at least 56 characters.
        p_strTemp = Mid(p_strKey, 3, 1)
        p_strTemp = p_strTemp & Mid(p_strKey, 5, 3)
        p_strTemp = p_strTemp & Mid(p_strKey, 10, 2)
        p_strTemp = p_strTemp & Mid(p_strKey, 16, 2)
        p_strTemp = p_strTemp & Mid(p_strKey, 19, 2)
        p_strTemp = p_strTemp & Mid(p_strKey, 24, 2)
        p_strTemp = p_strTemp & Mid(p_strKey, 30, 4)
        p_strTemp = p_strTemp & Mid(p_strKey, 36, 1)
        p_strTemp = p_strTemp & Mid(p_strKey, 40, 3)
        p_strTemp = p_strTemp & Mid(p_strKey, 45, 4)
        p_strTemp = p_strTemp & Mid(p_strKey, 52, 2)
        p_strTemp = p_strTemp & Mid(p_strKey, 55, 2)
        ' The checksum is the gathered string's last character followed by its first; the 26
        ' characters between them carry the data.
        p_strCheckSum = Mid(p_strTemp, 1, 1)
        p_strCheckSum = Right(p_strTemp, 1) & p_strCheckSum
        p_strTemp = Mid(p_strTemp, 2, Len(p_strTemp) - 2)
        ' The date comes from inner positions 6, 11, 7, 15, 3 and 9, still encoded; the checksum
        ' covers these encoded characters, and CreateEnrolDate decodes them afterwards.
        p_strDate = Mid(p_strTemp, 6, 1)
        p_strDate = p_strDate & Mid(p_strTemp, 11, 1)
        p_strDate = p_strDate & Mid(p_strTemp, 7, 1)
        p_strDate = p_strDate & Mid(p_strTemp, 15, 1)
        p_strDate = p_strDate & Mid(p_strTemp, 3, 1)
        p_strDate = p_strDate & Mid(p_strTemp, 9, 1)
        p_strDateSum = GetScrDateCheckSum(p_strDate)
        If p_strDateSum <> p_strCheckSum Then
            MsgBox("注册号错误,请重新输入！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        ' CreateEnrolDate gives 1900-01-01 for a code it cannot decode while this function still
        ' returns True, so p_datEndDay needs its own check.
        p_datEndDay = CreateEnrolDate(p_strDate)
        ' The PC number takes inner positions 1-2, 4-5, 8, 10, 12-14 and 16-26, exactly those the
        ' date did not use, giving 20 characters, the length GetPCDiskNo produces.
        p_strPCPswdNo = Mid(p_strTemp, 1, 2)
        p_strPCPswdNo = p_strPCPswdNo & Mid(p_strTemp, 4, 2)
        p_strPCPswdNo = p_strPCPswdNo & Mid(p_strTemp, 8, 1)
        p_strPCPswdNo = p_strPCPswdNo & Mid(p_strTemp, 10, 1)
        p_strPCPswdNo = p_strPCPswdNo & Mid(p_strTemp, 12, 3)
        p_strPCPswdNo = p_strPCPswdNo & Mid(p_strTemp, 16)
        p_strPCPswdNo = Trim(p_strPCPswdNo)
        GetPCNoAndEndDayFromKey = True
        Exit Function
ErrHandler:
        Err.Clear()
    End Function

End Module
