Option Strict Off
Option Explicit On
Public Class clsPswdEnrol

    ''' <summary>
    ''' Walks the input from last character to first, putting one random character before each, and
    ''' prefixes "+". Example: "ab" becomes "+" &amp; r1 &amp; "b" &amp; r2 &amp; "a", e.g. "+XbYa",
    ''' length 2n+1. Empty or failing input gives "".
    ''' </summary>
    Public Function PswdStringToEnrol(ByVal p_strString As String) As String
        On Error GoTo L0

        Dim intLeng As Integer
        Dim i As Integer
        Dim strOut As String
        Dim strTemp As String

        PswdStringToEnrol = ""

        intLeng = p_strString.Length


        If intLeng > 0 Then

            strOut = ""

            For i = intLeng To 1 Step -1

                strTemp = RadGetTempStringA(1)

                strOut = strOut & strTemp & Mid(p_strString, i, 1)

            Next

            PswdStringToEnrol = "+" & strOut

        End If


        Exit Function
L0:

        Err.Clear()

    End Function
    ''' <summary>
    ''' Reverses PswdStringToEnrol by dropping "+" and reading every second character from the end.
    ''' Example: "+XbYa" becomes "XbYa", then i=4 gives "a" and i=2 gives "b", so the result is
    ''' "ab". Input without a leading "+" is returned unchanged.
    ''' </summary>
    Public Function PswdEnrolToString(ByVal p_strString As String) As String
        On Error GoTo L0


        Dim intLeng As Integer
        Dim i As Integer
        Dim strOut As String

        PswdEnrolToString = ""

        If p_strString.Length > 0 Then

            If Mid(p_strString, 1, 1) = "+" Then

                p_strString = Mid(p_strString, 2)

                intLeng = p_strString.Length
                If intLeng > 0 Then

                    strOut = ""

                    For i = intLeng To 1 Step -2

                        strOut = strOut & Mid(p_strString, i, 1)

                    Next

                    PswdEnrolToString = strOut

                End If

            Else
                PswdEnrolToString = p_strString

            End If

        Else
            PswdEnrolToString = ""

        End If

        Exit Function
L0:

        Err.Clear()

    End Function
    Private Function RadGetTempStringA(ByVal p_intLength As Short) As String
        On Error GoTo L0


        Dim intLength As Short
        Dim i As Short
        Dim intPosit As Short
        Dim strTemp As String
        Dim strChr As String


        strChr = "982ABCD1234EFGHIJK56789LMNPQRSTUVWXYZ8"
        strTemp = ""

        intLength = p_intLength


        For i = 1 To intLength

            ' Rnd() is in [0,1), so positions run from 1 to 37 of strChr.
            intPosit = Int(Rnd() * 37) + 1

            strTemp = strTemp & Mid(strChr, intPosit, 1)

        Next

        RadGetTempStringA = strTemp

        Exit Function
L0:

        Err.Clear()
        RadGetTempStringA = ""

    End Function

End Class
