''' <summary>
''' Reads an incoming caller number from a caller-ID device through the native library swind.dll.
''' Each GetTelNo call opens the device with SW_Init and SW_SetType, counts lines, reads into the
''' shared buffer buf, and frees the device again. m_blnHaveOpen records whether an open succeeded,
''' so DeviceClose frees only when still needed.
''' </summary>
Public Class mdlTel
    Dim m_intLineCount As Integer
    Dim m_strTelNo As String
    Dim m_blnHaveOpen As Boolean = False
    Public m_intDeviceType As Integer = 1

    Private Declare Function SW_Init Lib "swind.dll" () As Integer

    Private Declare Function SW_Free Lib "swind.dll" () As Integer

    Private Declare Function SW_SetType Lib "swind.dll" (ByVal DeviceType As Integer) As Integer

    '//获取子机个数，开机后需要调用两次
    Private Declare Function SW_GetCount Lib "swind.dll" () As Integer

    '//暂时不提供判断此序列号是否有效
    Private Declare Function SW_GetSN Lib "swind.dll" (ByVal nIndex As Integer) As Integer


    Private Declare Function SW_ReceiveCID Lib "swind.dll" (ByVal nIndex As Integer, ByRef lpBuf As String) As Integer


    ''' <summary>
    ''' Passed ByRef to SW_ReceiveCID and never reset here, so it keeps the text of the last read
    ''' between calls.
    ''' </summary>
    Dim buf As String = "1234567890000"
    Dim intRet As Integer

    Public Function GetTelIsOpen() As Boolean
        GetTelIsOpen = m_blnHaveOpen
    End Function
    ''' <summary>
    ''' Returns "" on success, or "ERR:" plus the error text if a call raises. GetTelNo tests for
    ''' that prefix.
    ''' </summary>
    Private Function TelDeviceOpen() As String
        On Error GoTo L0

        TelDeviceOpen = ""
        intRet = SW_Init()
        intRet = SW_SetType(m_intDeviceType)
        m_blnHaveOpen = True

        Exit Function
L0:
        TelDeviceOpen = "ERR:" & Err.Description
        Err.Clear()
    End Function
    Private Sub TelDeviceClose()
        On Error GoTo L0

        intRet = SW_Free()
        m_blnHaveOpen = False
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Frees only while the flag is set. Because GetTelNo frees before each return, calling this
    ''' afterwards does nothing.
    ''' </summary>
    Public Sub DeviceClose()
        On Error GoTo L0

        If m_blnHaveOpen Then
            TelDeviceClose()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Returns the caller's number, cut at its first NUL character. Returns "" when there are no lines
    ''' or no number is waiting, and text starting "ERR:" on failure. The device is freed before
    ''' every return.
    ''' </summary>
    Public Function GetTelNo() As String
        On Error GoTo L0

        Dim strMsg As String = ""
        GetTelNo = ""

        strMsg = TelDeviceOpen()

        If Mid(strMsg, 1, 4) = "ERR:" Then
            GetTelNo = strMsg
            TelDeviceClose()
            Exit Function
        End If

        m_intLineCount = SW_GetCount()

        ' With zero lines no read is made, and strMsg keeps the "" from a successful open.
        If (m_intLineCount > 0) Then
            m_strTelNo = ""

            If m_intDeviceType = 1 Then
                intRet = SW_ReceiveCID(0, buf)
                ' A result of -1 becomes an error text and 0 leaves "". Any other value takes buf
                ' up to its first NUL, e.g. "5551234" & vbNullChar & "00" gives "5551234".
                If intRet = -1 Then
                    strMsg = "ERR:未发现设备."
                ElseIf intRet = 0 Then

                Else
                    m_strTelNo = buf
                    m_strTelNo = Split(m_strTelNo, vbNullChar)(0)
                    strMsg = m_strTelNo
                End If
            Else
                For i As Integer = 0 To m_intLineCount - 1
                    m_strTelNo = ""
                    ' Reads index 0 for i = 0 and index 1 for every later i, so with three lines
                    ' index 1 is read twice. The loop stops at the first -1 or the first number.
                    If (i = 0) Then
                        intRet = SW_ReceiveCID(0, buf)
                    Else
                        intRet = SW_ReceiveCID(1, buf)
                    End If
                    If intRet = -1 Then
                        strMsg = "ERR:未发现设备."
                        Exit For
                    ElseIf intRet = 0 Then

                    Else
                        m_strTelNo = buf
                        m_strTelNo = Split(m_strTelNo, vbNullChar)(0)
                        strMsg = m_strTelNo
                        Exit For
                    End If
                Next
            End If
        End If
        GetTelNo = strMsg
        TelDeviceClose()
        Exit Function
L0:
        GetTelNo = "ERR:" & Err.Description
        TelDeviceClose()
        Err.Clear()
    End Function

End Class
