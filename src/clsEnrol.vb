''' <summary>
''' Encodes a text value and eight on/off flags into one scrambled string, and decodes it back.
''' CreateEnrolString builds a four-character flag code with CreateModleCode, appends the text
''' padded to eight characters, shifts every character down by 12, swaps quote and space for x and
''' y, and interleaves the pieces with random filler from GetRndString. ExpliEnrolString reads the
''' pieces from fixed positions, undoes the swap and shift, and passes the first four characters to
''' ExplainModleCode, which checks a hex checksum before setting the flags. Every method traps its
''' own errors with On Error and returns a fallback value instead of throwing.
''' </summary>
Public Class clsEnrol

    Public Function CreateEnrolString(ByVal p_strTemp As String, _
                                      ByVal p_blnFlag1 As Boolean _
                                      , ByVal p_blnFlag2 As Boolean _
                                      , ByVal p_blnFlag3 As Boolean _
                                      , ByVal p_blnFlag4 As Boolean _
                                      , ByVal p_blnFlag5 As Boolean _
                                      , ByVal p_blnFlag6 As Boolean _
                                      , ByVal p_blnFlag7 As Boolean _
                                      , ByVal p_blnFlag8 As Boolean) As String

        ' Any error, such as a character whose code is below 12 making Chr fail, ends in the
        ' handler and returns an empty string.
        On Error GoTo exit_

        Dim strModleCode As String
        Dim intLenght As Integer
        Dim intCount As Integer
        Dim strBuffer As String = ""
        Dim strTemptext As String

        CreateEnrolString = ""

        strModleCode = CreateModleCode(p_blnFlag1, p_blnFlag2, p_blnFlag3, p_blnFlag4, p_blnFlag5, p_blnFlag6, p_blnFlag7, p_blnFlag8)
        intLenght = p_strTemp.Length()
        '把代码补齐在
        strTemptext = p_strTemp
        ' Left-pads with spaces to eight characters, e.g. "AB12" becomes four spaces then AB12; an
        ' empty string or one of eight or more characters is left as is.
        If intLenght < 8 Then
            Select Case intLenght
                Case 1
                    strTemptext = "       " & p_strTemp
                Case 2
                    strTemptext = "      " & p_strTemp
                Case 3
                    strTemptext = "     " & p_strTemp
                Case 4
                    strTemptext = "    " & p_strTemp
                Case 5
                    strTemptext = "   " & p_strTemp
                Case 6
                    strTemptext = "  " & p_strTemp
                Case 7
                    strTemptext = " " & p_strTemp
            End Select
        End If

        ' Flag code first, then the text, so an eight-character text gives a 12-character buffer.
        strModleCode = strModleCode & strTemptext

        intLenght = strModleCode.Length

        Dim i As Integer

        For i = 1 To intLenght
            ' Shifts each character code down by 12; padding spaces become control character 20.
            strBuffer = strBuffer & Chr(Asc(Mid(strModleCode, i, 1)) - 12)
        Next

        ' After the shift a quote comes from '3' and a space from ','; ExpliEnrolString maps x and
        ' y back before shifting up.
        strBuffer = strBuffer.Replace("'", "x")
        strBuffer = strBuffer.Replace(" ", "y")

        Dim strOutPut(5) As String

        ' Layout: 6 random, buffer characters 5-7, 5 random, buffer characters 1-4 (the flag
        ' code), 8 random, then the buffer from character 8; a 12-character buffer gives a
        ' 31-character string.
        strOutPut(0) = GetRndString(6)
        strOutPut(1) = Mid(strBuffer, 5, 3)
        strOutPut(2) = GetRndString(5)
        strOutPut(3) = Mid(strBuffer, 1, 4)
        strOutPut(4) = GetRndString(8)
        strOutPut(5) = Mid(strBuffer, 8)

        strModleCode = strOutPut(0) & strOutPut(1) & strOutPut(2) & strOutPut(3) & strOutPut(4) & strOutPut(5)

        CreateEnrolString = strModleCode

        Exit Function

exit_:
        Err.Clear()
        CreateEnrolString = ""

    End Function


    Public Function ExpliEnrolString(ByVal p_strTemp As String, _
                                      ByRef p_strCode As String, _
                                      ByRef p_blnFlag1 As Boolean, _
                                      ByRef p_blnFlag2 As Boolean, _
                                      ByRef p_blnFlag3 As Boolean, _
                                      ByRef p_blnFlag4 As Boolean, _
                                      ByRef p_blnFlag5 As Boolean, _
                                      ByRef p_blnFlag6 As Boolean, _
                                      ByRef p_blnFlag7 As Boolean, _
                                      ByRef p_blnFlag8 As Boolean) As Boolean
        On Error GoTo exit_

        Dim strTemp As String
        Dim strTempCode As String
        Dim strModleCode As String
        Dim strBuffer As String
        Dim strTemptext As String
        Dim strCode As String
        Dim intLenght As Integer
        Dim intCount As Integer

        ExpliEnrolString = False

        ' Shorter strings are rejected with all ByRef arguments left untouched.
        If p_strTemp.Length() < 28 Then
            Exit Function
        End If

        ' Takes 4 characters from position 15, 3 from position 7 and the remainder from position
        ' 28, skipping the random filler.
        strTempCode = Mid(p_strTemp, 15, 4) & Mid(p_strTemp, 7, 3) & Mid(p_strTemp, 28)
        strTempCode = strTempCode.Replace("x", "'")
        strTempCode = strTempCode.Replace("y", " ")

        strBuffer = ""

        intLenght = strTempCode.Length
        Dim i As Integer

        For i = 1 To intLenght
            strBuffer = strBuffer & Chr(Asc(Mid(strTempCode, i, 1)) + 12)
        Next

        ' The first four decoded characters are the flag code; the rest is the padded text.
        strModleCode = Mid(strBuffer, 1, 4)
        strCode = Mid(strBuffer, 5)

        ' A failed checksum or an error inside ExplainModleCode clears all eight flags, so no
        ' partly set flags are returned.
        If ExplainModleCode(strModleCode, _
                            p_blnFlag1, _
                            p_blnFlag2, _
                            p_blnFlag3, _
                            p_blnFlag4, _
                            p_blnFlag5, _
                            p_blnFlag6, p_blnFlag7, p_blnFlag8) = False Then
            p_blnFlag1 = False
            p_blnFlag2 = False
            p_blnFlag3 = False
            p_blnFlag4 = False
            p_blnFlag5 = False
            p_blnFlag6 = False
            p_blnFlag7 = False
            p_blnFlag8 = False

            Exit Function
        End If

        ' Trim removes the padding spaces restored by the upward shift.
        p_strCode = Trim(strCode)

        ExpliEnrolString = True

        Exit Function

exit_:
        Err.Clear()
        ExpliEnrolString = False

    End Function

    Private Function CreateModleCode(ByVal p_blnFlag1 As Boolean _
                                    , ByVal p_blnFlag2 As Boolean _
                                    , ByVal p_blnFlag3 As Boolean _
                                    , ByVal p_blnFlag4 As Boolean _
                                    , ByVal p_blnFlag5 As Boolean _
                                    , ByVal p_blnFlag6 As Boolean _
                                    , ByVal p_blnFlag7 As Boolean _
                                    , ByVal p_blnFlag8 As Boolean) As String
        On Error GoTo exit_
        Dim intSum(4) As Integer
        Dim intSumN(4) As Integer
        Dim intSuma As Integer
        Dim intSumaN As Integer

        Dim intZero As Integer
        Dim strTemp As String

        CreateModleCode = ""

        ' Flags 1-4 and 5-8 become two 4-bit numbers, flag 1 and flag 5 being the lowest bits.
        If p_blnFlag1 = True Then
            intSum(0) = 1
        Else
            intSum(0) = 0
        End If

        If p_blnFlag2 = True Then
            intSum(1) = 1
        Else
            intSum(1) = 0
        End If

        If p_blnFlag3 = True Then
            intSum(2) = 1
        Else
            intSum(2) = 0
        End If

        If p_blnFlag4 = True Then
            intSum(3) = 1
        Else
            intSum(3) = 0
        End If

        If p_blnFlag5 = True Then
            intSumN(0) = 1
        Else
            intSumN(0) = 0
        End If

        If p_blnFlag6 = True Then
            intSumN(1) = 1
        Else
            intSumN(1) = 0
        End If

        If p_blnFlag7 = True Then
            intSumN(2) = 1
        Else
            intSumN(2) = 0
        End If

        If p_blnFlag8 = True Then
            intSumN(3) = 1
        Else
            intSumN(3) = 0
        End If

        Dim i As Integer

        intSuma = 0
        intZero = 1
        ' Weights 1, 2, 4, 8: e.g. flags 1 and 3 set give intSuma 5.
        For i = 0 To 3
            intSuma = intSuma + (intZero * intSum(i))
            intZero = intZero * 2
        Next

        intSumaN = 0
        intZero = 1
        For i = 0 To 3
            intSumaN = intSumaN + (intZero * intSumN(i))
            intZero = intZero * 2
        Next


        strTemp = ""

        Dim strA As String
        Dim Lenght As Integer

        Lenght = 0
        ' Maps 0-15 to 'D'-'S', except 11, which would give 'O' and is written as '8'; e.g. 5
        ' gives 'I'.
        If intSuma + 68 = 79 Then
            strA = "8"
        Else
            strA = Chr(intSuma + 68)
        End If

        Lenght = Lenght + intSuma

        strTemp = strTemp & Trim(strA)

        ' Maps 0-15 to 'G'-'V', except 8, which would give 'O' and is written as '6'; e.g. 1 gives
        ' 'H'.
        If intSumaN + 71 = 79 Then
            strA = "6"
        Else
            strA = Chr(intSumaN + 71)
        End If

        Lenght = Lenght + intSumaN
        strTemp = strTemp & Trim(strA)

        Dim HexNum As String

        ' The two sums total 0-30, written as two hex digits; a trailing '0' is replaced by 'W',
        ' e.g. 16 gives "1W".
        HexNum = Hex(Lenght)
        If Len(Trim(HexNum)) = 1 Then
            HexNum = "0" & Trim(HexNum)
        End If
        If Mid(HexNum, 2, 1) = "0" Then
            HexNum = Mid(HexNum, 1, 1) & "W"
        End If

        ' First hex digit shifted up by 20 ('0' becomes 'D', '1' becomes 'E'), then the two sum
        ' letters, then the second digit; flags 1, 3 and 5 give "DIH6".
        strTemp = Chr(20 + Asc(Mid(HexNum, 1, 1))) & strTemp & Chr(Asc(Mid(HexNum, 2, 1)))

        CreateModleCode = strTemp

        Exit Function

exit_:
        Err.Clear()
        CreateModleCode = ""

    End Function

    Private Function ExplainModleCode(ByVal strEncrypt As String _
                                , ByRef p_blnFlag1 As Boolean _
                                , ByRef p_blnFlag2 As Boolean _
                                , ByRef p_blnFlag3 As Boolean _
                                , ByRef p_blnFlag4 As Boolean _
                                , ByRef p_blnFlag5 As Boolean _
                                , ByRef p_blnFlag6 As Boolean _
                                , ByRef p_blnFlag7 As Boolean _
                                , ByRef p_blnFlag8 As Boolean) As Boolean
        On Error GoTo exit_

        Dim strModleCode As String
        Dim Lenght1, Lenght2, HexNum As Integer
        Dim strTemp, strHexNum As String
        Dim Num As Integer
        Dim strPower As String

        strTemp = strEncrypt
        ' Rebuilds the checksum from characters 1 and 4, turning 'W' back to '0' and shifting
        ' character 1 down by 20; "DIH6" gives 0*16+6 = 6.
        strHexNum = Mid(strTemp, 1, 1) & Mid(strTemp, 4, 1)
        If Mid(strHexNum, 2, 1) = "W" Then
            strHexNum = Mid(strHexNum, 1, 1) & "0"
        End If
        HexNum = HexToDec(Chr(Asc(Mid(strHexNum, 1, 1)) - 20)) * 16 + HexToDec(Mid(strHexNum, 2, 1))

        strPower = Mid(strTemp, 2, 4)
        ' Inverse of the letter maps in CreateModleCode, including the '8' and '6' substitutes;
        ' "DIH6" gives 5 and 1. Only the first two characters of strPower are read.
        If Mid(strPower, 1, 1) = "8" Then
            Lenght1 = 11
        Else
            Lenght1 = Asc(Mid(strPower, 1, 1)) - 68
        End If

        If Mid(strPower, 2, 1) = "6" Then
            Lenght2 = 8
        Else
            Lenght2 = Asc(Mid(strPower, 2, 1)) - 71
        End If

        ' Flags are set only when the checksum equals the two sums; otherwise False is returned
        ' with the ByRef flags unchanged.
        If HexNum = Lenght1 + Lenght2 Then
            ' Four binary digits with the lowest bit last, so character 4 is flag 1: 5 gives
            ' "0101", setting flags 1 and 3.
            strTemp = DecimalToBinary(Lenght1)

            If Mid(strTemp, 4, 1) = "1" Then
                p_blnFlag1 = True
            Else
                p_blnFlag1 = False
            End If
            If Mid(strTemp, 3, 1) = "1" Then
                p_blnFlag2 = True
            Else
                p_blnFlag2 = False
            End If
            If Mid(strTemp, 2, 1) = "1" Then
                p_blnFlag3 = True
            Else
                p_blnFlag3 = False
            End If
            If Mid(strTemp, 1, 1) = "1" Then
                p_blnFlag4 = True
            Else
                p_blnFlag4 = False
            End If

            strTemp = DecimalToBinary(Lenght2)

            If Mid(strTemp, 4, 1) = "1" Then
                p_blnFlag5 = True
            Else
                p_blnFlag5 = False
            End If
            If Mid(strTemp, 3, 1) = "1" Then
                p_blnFlag6 = True
            Else
                p_blnFlag6 = False
            End If
            If Mid(strTemp, 2, 1) = "1" Then
                p_blnFlag7 = True
            Else
                p_blnFlag7 = False
            End If
            If Mid(strTemp, 1, 1) = "1" Then
                p_blnFlag8 = True
            Else
                p_blnFlag8 = False
            End If

        Else
            Return False
        End If

        Return True
exit_:
        ExplainModleCode = False
        Err.Clear()
    End Function

    Private Function HexToDec(ByVal strHex As String) As Integer
        On Error GoTo exit_

        Dim strTemp As String

        ' Letters A-F in either case map to 10-15; anything else goes through Val, so digits give
        ' their value and other text gives 0.
        strTemp = UCase(Trim(strHex))
        Select Case strTemp
            Case "A"
                Return 10
            Case "B"
                Return 11
            Case "C"
                Return 12
            Case "D"
                Return 13
            Case "E"
                Return 14
            Case "F"
                Return 15
            Case Else
                Return CInt(Val(strHex))
        End Select

exit_:
        HexToDec = 0
        Err.Clear()

    End Function

    Private Function DecimalToBinary(ByVal DecimalValue As Integer) As String

        On Error GoTo exit_

        Dim DecimalCount, DecimalTotal As Integer
        Dim Str As String
        Dim strTemp As String

        ' Builds the digits by repeated division by 2, prepending each remainder; the sign is
        ' dropped.
        DecimalTotal = Math.Abs(DecimalValue)
        strTemp = ""

        Do
            strTemp = (DecimalTotal Mod 2) & strTemp
            DecimalTotal = DecimalTotal \ 2
        Loop While DecimalTotal > 0

        ' Left-pads to four digits, e.g. 5 becomes "0101"; values of 16 or more keep their longer
        ' length.
        Select Case Len(Trim(strTemp))
            Case 0
                strTemp = "0000"
            Case 1
                strTemp = "000" & strTemp
            Case 2
                strTemp = "00" & strTemp
            Case 3
                strTemp = "0" & strTemp
            Case 4
        End Select

        DecimalToBinary = strTemp

        Exit Function

exit_:
        DecimalToBinary = "0000"
        Err.Clear()
    End Function

    '-------------------------------------------------
    Private Function GetRndString(ByVal lngNum As Long) As String
        'return random string
        On Error GoTo exit_

        Dim strString As String = "!#@%&*{[]}:;<>?/\,0123456789ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz"
        Dim lngMaxChr As Integer
        Dim i As Long
        Dim strResult As String

        strResult = ""
        ' A count of zero or less returns Nothing, since the function result is never assigned on
        ' that path.
        If lngNum <= 0 Then Exit Function

        lngMaxChr = Len(strString) - 1

        ' Reseeds from the system timer on each call before drawing lngNum characters.
        Randomize()
        For i = 1 To lngNum
            ' Scales Rnd's value in [0, 1) into a 1-based index into strString.
            strResult = strResult & Mid(strString, CInt(Int(Rnd() * lngMaxChr + 1)), 1)
        Next

        GetRndString = strResult

        Exit Function

exit_:
        Err.Clear()

    End Function


End Class
