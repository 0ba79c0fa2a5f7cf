''' <summary>
''' Maps each character of a string to a single uppercase letter taken from a lookup text loaded by
''' LoadLibFile into mGB2312SM, so LoadLibFile should run before HZtoSM or HZtoSMEx. HZtoSM turns a
''' character's two-byte code into a position in that text, and falls back to the uppercased input
''' when no usable letter is found. HZtoSMEx applies HZtoSM to every character.
''' </summary>
Friend Class cHztoSM
    Private Const ERR_RESULT As String = "?"  'abnormal return
    Dim mGB2312SM As String
    Dim mLoadLibSuccess As Boolean

    Private Sub Class_Initialize_Renamed()
        mGB2312SM = ""
        mLoadLibSuccess = False
    End Sub

    Public Sub New()
        MyBase.New()
        Class_Initialize_Renamed()
    End Sub

    Private Sub Class_Terminate_Renamed()
        mGB2312SM = ""
        mLoadLibSuccess = False
    End Sub


    Public ReadOnly Property LoadLibSuccess() As Boolean
        Get
            LoadLibSuccess = mLoadLibSuccess
        End Get
    End Property
    Public Sub LoadLibFile(ByVal LibFileName As String)
        Dim filenum As Integer
        Dim TmpStr As String
        ' The file's lines are joined with no separator, so positions count across line breaks; on
        ' any error the lookup text is emptied and LoadLibSuccess becomes False.
        On Error GoTo ERR_PROCESS

        filenum = FreeFile()
        FileOpen(filenum, LibFileName, OpenMode.Input)
        Do Until EOF(filenum)
            TmpStr = LineInput(filenum)
            mGB2312SM = mGB2312SM & TmpStr
        Loop
        FileClose(filenum)
        mLoadLibSuccess = True
        Exit Sub

ERR_PROCESS:
        mGB2312SM = ""
        mLoadLibSuccess = False
    End Sub

    Public Function HZtoSM(ByVal Str_Renamed As String) As String
        Dim iSMaddr As Integer
        HZtoSM = ""
        Dim Str1 As String, Str2 As String
        Dim sHZ As String
        Dim iHZSM, iHZFT As Integer
        Dim sHEXMA As String, Str3 As String

        sHZ = Str_Renamed
        Str1 = Left(sHZ, 1)
        ' An empty input returns an empty string.
        If Len(Str1) > 0 Then
            sHEXMA = Hex(Asc(Str1))
            ' Codes with fewer than four hex digits are single-byte characters and take the Else
            ' branch; longer codes keep only their last four digits.
            If Len(sHEXMA) >= 4 Then
                If Len(sHEXMA) > 4 Then sHEXMA = Right(sHEXMA, 4)
                Str2 = Left(sHEXMA, 2)
                Str3 = Right(sHEXMA, 2)
                iHZSM = CInt(Val("&H" & Str2))
                iHZFT = CInt(Val("&H" & Str3))
                ' The high byte picks a block of 191 entries and the low byte the offset within
                ' it; for hex B0A1 this gives (176-129)*191 + (161-63) = 9075.
                iSMaddr = ((iHZSM - 129) * 191) + (iHZFT - 63)  '汉字在库中的位置
                If iSMaddr < 0 Or iSMaddr > Len(mGB2312SM) Then GoTo NON_GB2312
                HZtoSM = UCase(Mid(mGB2312SM, iSMaddr, 1))
                ' A looked-up character whose code is outside 65 to 144 is rejected, and the
                ' uppercased input is returned instead.
                If Asc(HZtoSM) < 65 Or Asc(HZtoSM) > 144 Then GoTo NON_GB2312
            Else
NON_GB2312:     'undefined character
                HZtoSM = UCase(Str_Renamed)
            End If
        End If
    End Function

    Public Function HZtoSMEx(ByVal Str_Renamed As String) As String
        Dim iCount As Integer
        HZtoSMEx = ""
        ' Each character maps to exactly one output character, so the result is as long as the
        ' input.
        For iCount = 1 To Len(Str_Renamed)
            HZtoSMEx = HZtoSMEx & HZtoSM(Mid(Str_Renamed, iCount, 1))
        Next iCount
    End Function
End Class
