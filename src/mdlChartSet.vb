''' <summary>
''' Maps the first character of a string to an uppercase letter through fixed ranges of its Asc
''' code. It also manages one shared cHztoSM instance, loaded from a library file in the application
''' folder. StartGBConv has to return True before mHZtoSM is relied on, and ReleaseGBConv drops the
''' instance.
''' </summary>
Module mdlChartSet
    ''' <summary>
    ''' Returned by ReturnSM for a first character whose code falls outside every listed range.
    ''' </summary>
    Public Const ERR_RESULT As String = "?"     'HZ_To_SM标准
    Public mHZtoSM As New cHztoSM   '全局转换类
    ''' <summary>
    ''' Only the first character is examined. An empty string returns an empty string, and an
    ''' unmatched code returns ERR_RESULT. Characters with positive Asc codes never match the
    ''' negative ranges, so they also return ERR_RESULT. The table contains no I, U or V.
    ''' </summary>
    Public Function ReturnSM(ByVal Str_Renamed As String) As String
        ReturnSM = ""

        Dim iAsc As Integer
        Dim sTmp As String = ""

        sTmp = Microsoft.VisualBasic.Left(Str_Renamed, 1)

        If Len(sTmp) > 0 Then
            iAsc = Asc(sTmp)
            ' Ranges are inclusive. For example, a code of -20300 lies in -20319 To -20284 and
            ' returns A.
            Select Case iAsc
                Case -20319 To -20284
                    ReturnSM = "A"
                Case -20283 To -20226, -20063 To -19970, -19807 To -19776
                    ReturnSM = "B"
                Case -19775 To -19714, -19551 To -19458, -19295 To -19219
                    ReturnSM = "C"
                Case -19218 To -19202, -19039 To -18946, -18783 To -18711
                    ReturnSM = "D"
                Case -18710 To -18690, -18527
                    ReturnSM = "E"
                Case -18526 To -18434, -18271 To -18240
                    ReturnSM = "F"
                Case -18239 To -18178, -18015 To -17923
                    ReturnSM = "G"
                Case -17922, -17759 To -17666, -17503 To -17418
                    ReturnSM = "H"
                Case -17417 To -17410, -17247 To -17154, -16991 To -16898, -16735 To -16642, -16479 To -16475
                    ReturnSM = "J"
                Case -16474 To -16386, -16223 To -16213
                    ReturnSM = "K"
                Case -16212 To -16130, -15967 To -15874, -15711 To -15641
                    ReturnSM = "L"
                Case -15640 To -15618, -15455 To -15362, -15199 To -15166
                    ReturnSM = "M"
                Case -15165 To -15106, -14943 To -14923
                    ReturnSM = "N"
                Case -14922 To -14915
                    ReturnSM = "O"
                Case -14914 To -14850, -14687 To -14631
                    ReturnSM = "P"
                Case -14630 To -14594, -14431 To -14338, -14175 To -14150
                    ReturnSM = "Q"
                Case -14149 To -14091
                    ReturnSM = "R"
                Case -14090 To -14082, -13919 To -13826, -13663 To -13570, -13407 To -13319
                    ReturnSM = "S"
                Case -13318 To -13314, -13151 To -13058, -12895 To -12839
                    ReturnSM = "T"
                Case -12838 To -12802, -12639 To -12557
                    ReturnSM = "W"
                Case -12556 To -12546, -12383 To -12290, -12127 To -12034, -11871 To -11848
                    ReturnSM = "X"
                Case -11847 To -11778, -11615 To -11522, -11359 To -11266, -11103 To -11056
                    ReturnSM = "Y"
                Case -11055 To -11010, -10847 To -10754, -10591 To -10498, -10335 To -10247
                    ReturnSM = "Z"
                Case Else
                    ReturnSM = ERR_RESULT
            End Select

        End If

    End Function
    ''' <summary>
    ''' 启动转换并测试是否成功
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function StartGBConv() As Boolean
        On Error GoTo Err_LocalAddr
        Dim stLibPath As String

        StartGBConv = False
        stLibPath = main_ParamList.m_strAppPath

        ' A backslash is added only when the path lacks a trailing one, so the file name is joined
        ' with exactly one separator.
        If Microsoft.VisualBasic.Right(stLibPath, 1) = "\" Then

            stLibPath = stLibPath + "GB2312SM.Lib"

        Else

            stLibPath = stLibPath + "\GB2312SM.Lib"

        End If
        ' Success is judged afterwards from LoadLibSuccess, not from an exception. A raised error
        ' also returns False.
        mHZtoSM.LoadLibFile(stLibPath)

        If mHZtoSM.LoadLibSuccess = False Then Exit Function
        StartGBConv = True
        Exit Function
Err_LocalAddr:
        Err.Clear()
    End Function
    Public Sub ReleaseGBConv()
        ' After this, mHZtoSM is Nothing, so a later StartGBConv call fails inside LoadLibFile and
        ' returns False through its error handler.
        mHZtoSM = Nothing
    End Sub
End Module
