' Derives a person's home area and birth date from an ID number string. The area comes from
' matching the first six characters against TR_Area_List through the form's shared mds dataset.
' The birth date is read from fixed character positions. On any error, each function clears it and
' returns the value held so far, which starts as an empty string or 1900-01-01.
Imports System.Data.SqlClient
Partial Public Class frmBookRoomEdit
    Inherits DevComponents.DotNetBar.OfficeForm
#Region "Function"
    Private Function GetManAreaFromManID(ByVal p_strManID As String) As String
        On Error GoTo ErrHand
        GetManAreaFromManID = ""
        Dim strCodeSub As String = Trim(p_strManID)
        ' Inputs shorter than six characters return an empty string without querying.
        If strCodeSub.Length < 6 Then Exit Function
        strCodeSub = Mid(strCodeSub, 1, 6)
        ' The prefix may match either code column, and quotes are doubled first. Only the first
        ' row's Area_Name is used.
        sqlstr = "SELECT Area_Name FROM TR_Area_List WHERE Area_Code='" & Replace(Trim(strCodeSub), "'", "''") & "' OR " _
                & "Area_CodeB='" & Replace(Trim(strCodeSub), "'", "''") & "'"
        ' mds is shared form state, so it is cleared before reuse and again after reading.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Area_Name")) Then GetManAreaFromManID = Trim(mds.Tables(0).Rows(0)("Area_Name"))
                End If
            End If
            mds.Clear()
        End If
        Exit Function
ErrHand:
        Err.Clear()
    End Function
    Private Function GetManBorthFromManID(ByVal p_strManID As String) As Date
        On Error GoTo ErrHand
        GetManBorthFromManID = "1900-01-01"
        Dim strCode As String = Trim(p_strManID)
        ' Inputs shorter than 12 characters keep the 1900-01-01 default.
        If strCode.Length < 12 Then Exit Function
        Dim strYear As String = Mid(strCode, 7, 2)
        Dim strMonth As String
        Dim strDay As String
        Dim strFullYear As String
        ' Characters 7-8 reading "19" or "20" mean a four-digit year, with month at 11-12 and day
        ' at 13-14, unless the number has 15 characters.
        If (strYear = "19" Or strYear = "20") And strCode.Length <> 15 Then
            strFullYear = Mid(strCode, 7, 4)
            strMonth = Mid(strCode, 11, 2)
            strDay = Mid(strCode, 13, 2)
            ' For example, "110101198507150011" gives year 1985, month 07 and day 15.
            GetManBorthFromManID = main_ParamList.StringToDate(strFullYear & "-" & strMonth & "-" & strDay)
        Else
            ' A two-digit year pivots at 30: "85" gives 1985 and "30" gives 2030; a 15-character
            ' number reading "19" or "20" gives 1919 or 1920.
            If main_ParamList.StringToLong(strYear) > 30 Or (strCode.Length = 15 And (strYear = "19" Or strYear = "20")) Then
                strFullYear = Mid(strCode, 7, 2)
                strFullYear = (1900 + main_ParamList.StringToLong(strFullYear)).ToString("0000")
            Else
                strFullYear = Mid(strCode, 7, 2)
                strFullYear = (2000 + main_ParamList.StringToLong(strFullYear)).ToString("0000")
            End If
            ' For example, "110101850715001" gives "85", so the year is 1985, the month 07 and the
            ' day 15.
            strMonth = Mid(strCode, 9, 2)
            strDay = Mid(strCode, 11, 2)
            GetManBorthFromManID = main_ParamList.StringToDate(strFullYear & "-" & strMonth & "-" & strDay)
        End If
        Exit Function
ErrHand:
        Err.Clear()
    End Function
#End Region

End Class
