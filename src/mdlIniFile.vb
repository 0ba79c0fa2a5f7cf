Option Explicit On
Module mdlIniFile

    Private Const m_strReportConfigName As String = "TReportCFHT.ini"

    ''' <summary>
    ''' Reads a key from the ReportConfig section of TReportCFHT.ini. The file path is m_strAppPath
    ''' joined directly to the file name, so the application path must already end with a separator.
    ''' The result is trimmed and is empty when no value is read.
    ''' </summary>
    Public Function ReadReportConfig(ByVal p_strItemName As String) As String
        On Error GoTo ErrProcess

        Dim objLobini As Lob_ini.clsFileIni

        Dim strIniMdbName As String
        Dim strValue As String

        strIniMdbName = (main_ParamList.m_strAppPath & m_strReportConfigName)
        objLobini = New Lob_ini.clsFileIni(strIniMdbName)

        ReadReportConfig = ""
        strValue = objLobini.ReadValue("ReportConfig", Trim(p_strItemName), "")
        ReadReportConfig = Trim(strValue)

        objLobini = Nothing

        Exit Function
ErrProcess:
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Writes a value under the trimmed key. The value itself is not trimmed. Returns True only if
    ''' WriteValue raises no error.
    ''' </summary>
    Public Function SaveReportConfig(ByVal p_strItemName As String, ByVal p_strItemValue As String) As Boolean
        On Error GoTo ErrProcess
        Dim objLobini As Lob_ini.clsFileIni
        Dim strIniMdbName As String

        strIniMdbName = (main_ParamList.m_strAppPath & m_strReportConfigName)
        objLobini = New Lob_ini.clsFileIni(strIniMdbName)

        SaveReportConfig = False
        objLobini.WriteValue("ReportConfig", Trim(p_strItemName), p_strItemValue)
        SaveReportConfig = True

        objLobini = Nothing

        Exit Function
ErrProcess:
        Err.Clear()
        Exit Function
    End Function


    ''' <summary>
    ''' Tells whether a ListView setting is switched on. The key is the owning form's name followed
    ''' by the control name, so form "frmRoom" and list "lvGuest" give "frmRoomlvGuest". It returns
    ''' True only if the stored value contains a comma and starts with "1". For example, "1,x" gives
    ''' True, while "1" and "0,x" give False.
    ''' </summary>
    Public Function ReadReportConfigSub(ByVal p_lvListView As ListView) As Boolean
        On Error GoTo ErrProcess
        Dim strConfigName As String
        Dim strValue As String
        Dim strValue1 As String
        Dim i As Integer

        ReadReportConfigSub = False
        strConfigName = GetListViewConfigName(p_lvListView)
        If strConfigName.Length < 1 Then
            Exit Function
        End If

        strValue = Trim(ReadReportConfig(strConfigName & p_lvListView.Name))
        If Len(strValue) < 1 Then
            Exit Function
        End If

        i = InStr(1, strValue, ",")
        If i > 0 Then
            strValue1 = Mid(strValue, 1, 1)
        Else
            strValue1 = "0"
        End If
        If strValue1 = "1" Then
            ReadReportConfigSub = True
        End If


        Exit Function
ErrProcess:
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Walks up to five Parent levels and returns the first name longer than three characters that
    ''' starts with "FRM" in any case. A control named just "Frm" is skipped. If a Parent is
    ''' missing, the error handler returns "", and ReadReportConfigSub then gives False.
    ''' </summary>
    Private Function GetListViewConfigName(ByVal p_lvListView As ListView) As String
        On Error GoTo ErrProcess
        GetListViewConfigName = ""
        Dim strTemp As String
        strTemp = Trim(p_lvListView.Parent.Name())
        If strTemp.Length > 3 Then
            If UCase(Mid(strTemp, 1, 3)) = "FRM" Then
                GetListViewConfigName = strTemp
                Exit Function
            End If
        End If
        strTemp = Trim(p_lvListView.Parent.Parent.Name())
        If strTemp.Length > 3 Then
            If UCase(Mid(strTemp, 1, 3)) = "FRM" Then
                GetListViewConfigName = strTemp
                Exit Function
            End If
        End If

        strTemp = Trim(p_lvListView.Parent.Parent.Parent.Name())
        If strTemp.Length > 3 Then
            If UCase(Mid(strTemp, 1, 3)) = "FRM" Then
                GetListViewConfigName = strTemp
                Exit Function
            End If
        End If

        strTemp = Trim(p_lvListView.Parent.Parent.Parent.Parent.Name())
        If strTemp.Length > 3 Then
            If UCase(Mid(strTemp, 1, 3)) = "FRM" Then
                GetListViewConfigName = strTemp
                Exit Function
            End If
        End If

        strTemp = Trim(p_lvListView.Parent.Parent.Parent.Parent.Parent.Name())
        If strTemp.Length > 3 Then
            If UCase(Mid(strTemp, 1, 3)) = "FRM" Then
                GetListViewConfigName = strTemp
                Exit Function
            End If
        End If

        Exit Function
ErrProcess:
        Err.Clear()
        Exit Function
    End Function

End Module
