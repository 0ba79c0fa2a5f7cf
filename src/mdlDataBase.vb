Option Strict Off
Option Explicit On
Imports System.Data
Imports System.Data.OleDb
Imports System.Data.SqlClient '添加与SQLserver相连的命令

Module mdlDataBase

    Friend WithEvents conn As SqlConnection
    Public objDBConn As New DBConn

    ''' <summary>
    ''' Database name shared by both connection strings that GetDataConnString builds.
    ''' </summary>
    Public Const main_strDataBaseName As String = "HotelGXIF"
    Public mds As New DataSet
    Public sds As New DataSet '只查询一天的数据
    Public rdsA As New DataSet  '存放特殊库数据
    Public rdsB As New DataSet '存放特殊库数据
    Public rdsC As New DataSet
    Public rdsD As New DataSet
    Public rdsE As New DataSet

    Public main_user As New DataSet

    Public mdsPay As New DataSet

    Public sqlstr As String
    ''' <summary>
    ''' Time of the last web-service reconnect check. GetDateSet and RunCommSql compare it with
    ''' main_NewDBLinkTime and call ConnectWebService first when more than one minute has passed. It
    ''' starts at the default Date value, so the first remote call always reconnects.
    ''' </summary>
    Public main_LastDBLinkTime As Date
    Public main_NewDBLinkTime As Date
    ''' <summary>
    ''' Fills both connection strings from the server name and password in main_ParamList. String 1
    ''' adds the SQLOLEDB provider and is the one GetDateFromDB and RunCommSqlDB use. String 2 is
    ''' the SqlClient form, which has no Provider part. Returns True once both are set.
    ''' </summary>
    Public Function GetDataConnString() As Boolean
        GetDataConnString = False

        main_ParamList.m_strConnectionString1 = "Provider=SQLOLEDB;Server=" & _
            Trim(main_ParamList.m_strLocalServerName) & _
            ";uid=sa;pwd=" & _
            Trim(main_ParamList.m_strLocalDBPswd) & _
            ";database=" & Trim(main_strDataBaseName)

        main_ParamList.m_strConnectionString2 = "Server=" & _
            Trim(main_ParamList.m_strLocalServerName) & _
            ";database=" & _
            Trim(main_strDataBaseName) & _
            ";uid=sa;pwd=" & _
            Trim(main_ParamList.m_strLocalDBPswd)

        GetDataConnString = True
    End Function

    ''' <summary>
    ''' Runs a query through an OleDbDataAdapter on connection string 1 and returns the filled
    ''' DataSet. On any error it shows the message and returns Nothing, so callers must test for
    ''' Nothing before reading tables.
    ''' </summary>
    Public Function GetDateFromDB(ByVal p_strSql As String) As DataSet

        On Error GoTo ErrProcess

        Dim l_rdsSource As New DataSet
        Dim l_odbcCommand As OleDbDataAdapter
        Dim strSQL As String
        strSQL = p_strSql
        ' "NO" marks connection string 1 as not yet set, so it is loaded on first use from
        ' objDBConn.
        If Trim(main_ParamList.m_strConnectionString1) = "NO" Then
            main_ParamList.m_strConnectionString1 = _
                    objDBConn.GetConnectString(1)
        End If
        l_odbcCommand = New OleDbDataAdapter(strSQL, main_ParamList.m_strConnectionString1)
        l_odbcCommand.Fill(l_rdsSource)
        GetDateFromDB = l_rdsSource
        If (l_odbcCommand.SelectCommand.Connection.State = ConnectionState.Open) Then
            l_odbcCommand.SelectCommand.Connection.Close()
        End If
        l_odbcCommand.Dispose()
        l_rdsSource.Dispose()

        Exit Function

' Error path: closes and disposes the adapter's connection if one was created, frees the DataSet
' and reports the error. The function result is never assigned here, so it stays Nothing.
ErrProcess:
        If Not l_odbcCommand Is Nothing Then
            If (l_odbcCommand.SelectCommand.Connection.State = ConnectionState.Open) Then
                l_odbcCommand.SelectCommand.Connection.Close()
            End If
            l_odbcCommand.SelectCommand.Connection.Dispose()
        End If
        If Not l_rdsSource Is Nothing Then
            l_rdsSource.Dispose()
        End If


        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Executes a non-query statement on a new OleDbConnection that is opened and released on every
    ''' call. It returns True only if ExecuteNonQuery completes. Otherwise it shows the error and
    ''' keeps the False set below.
    ''' </summary>
    Public Function RunCommSqlDB(ByVal p_strSql As String) As Boolean
        On Error GoTo ErrProcess

        RunCommSqlDB = False
        Dim strSQL As String
        strSQL = p_strSql

        If Trim(main_ParamList.m_strConnectionString1) = "NO" Then
            main_ParamList.m_strConnectionString1 = _
                    objDBConn.GetConnectString(1)
        End If

        Dim cnTemp As OleDbConnection
        cnTemp = New OleDbConnection(main_ParamList.m_strConnectionString1)
        Dim cm As System.Data.OleDb.OleDbCommand
        cm = New System.Data.OleDb.OleDbCommand(strSQL, cnTemp)
        cnTemp.Open()
        cm.ExecuteNonQuery()
        If cnTemp.State <> ConnectionState.Closed Then
            cnTemp.Close()
        End If
        
        If Not cm Is Nothing Then
            cm.Dispose()
        End If
        If Not cnTemp Is Nothing Then
            cnTemp.Dispose()
        End If
        cnTemp = Nothing
        cm = Nothing
        RunCommSqlDB = True

        Exit Function

ErrProcess:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")

        If Not cm Is Nothing Then
            cm.Dispose()
        End If
        If Not cnTemp Is Nothing Then
            If cnTemp.State <> ConnectionState.Closed Then
                cnTemp.Close()
            End If
        End If
        Err.Clear()
        Exit Function
    End Function

    ''' <summary>
    ''' Routes a query by m_intDataSourceType: 0 reads the local database, and any other value calls
    ''' the web service. p_blnWebB selects the second service. main_blnDBNowIsGetFlag stays True
    ''' while the fetch runs and is cleared on both exits.
    ''' </summary>
    Public Function GetDateSet(ByVal p_strSql As String, Optional ByVal p_blnShowMsg As Boolean = True, Optional ByVal p_blnWebB As Boolean = False) As DataSet
        On Error GoTo ErrProcess
        main_blnDBNowIsGetFlag = True 

        If main_ParamList.m_intDataSourceType = 0 Then
            GetDateSet = GetDateFromDB(p_strSql)
        Else
            main_NewDBLinkTime = Now()
            ' DateDiff counts minute boundaries crossed. From 10:00:50 to 10:02:10 gives 2, so it
            ' reconnects; from 10:00:50 to 10:01:59 gives 1, so it does not. The time is saved
            ' even when the connection fails, and a failed connect yields an empty DataSet rather
            ' than Nothing.
            If DateDiff(DateInterval.Minute, main_LastDBLinkTime, main_NewDBLinkTime) > 1 Then
                If ConnectWebService() Then
                    If Not p_blnWebB Then
                        GetDateSet = webGXIFService.GXIFGetDateFromWeb(main_strWebAuthIdTemp, p_strSql)
                    Else
                        GetDateSet = webGXIFServiceB.GXIFGetDateFromWeb(main_strWebAuthIdTemp, p_strSql)
                    End If
                Else
                    GetDateSet = New DataSet
                End If
                main_LastDBLinkTime = main_NewDBLinkTime
            Else
                If Not p_blnWebB Then
                    GetDateSet = webGXIFService.GXIFGetDateFromWeb(main_strWebAuthIdTemp, p_strSql)
                Else
                    GetDateSet = webGXIFServiceB.GXIFGetDateFromWeb(main_strWebAuthIdTemp, p_strSql)
                End If
            End If
        End If
        main_blnDBNowIsGetFlag = False 

        Exit Function

' Errors leave the result as Nothing. The message shown depends on the data source and appears
' only if p_blnShowMsg is True.
ErrProcess:

        main_blnDBNowIsGetFlag = False 
        If p_blnShowMsg Then
            If main_ParamList.m_intDataSourceType = 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
            Else
                MsgBox("网络配置错误！", MsgBoxStyle.Exclamation, "连接错误")
            End If
        End If
        Err.Clear()
        Exit Function
    End Function
    ''' <summary>
    ''' Checks a statement, then sends it to the local database or to a web service. Chr(0) is
    ''' removed first. The WHERE checks ignore case and accept "WHERE" anywhere in the text. Their
    ''' messages show even when p_blnShowMsg is False.
    ''' </summary>
    Public Function RunCommSql(ByVal p_strSql As String, Optional ByVal p_blnShowMsg As Boolean = True, Optional ByVal p_blnHaveWHERE As Boolean = False, Optional ByVal p_blnWebB As Boolean = False) As Boolean
        On Error GoTo ErrProcess

        Dim blnResult As Boolean
        Dim strSqlIn As String
        Dim strSqlUp As String
        Dim strTemp As String

        RunCommSql = False

        strSqlIn = p_strSql.Replace(Chr(0), "")
        strSqlUp = UCase(strSqlIn)
        ' Only text that starts with "UPDATE " exactly is checked. A statement with a leading
        ' space skips this guard.
        If Mid(strSqlUp, 1, 7) = "UPDATE " Then
            If InStr(strSqlUp, "WHERE") = 0 Then
                MsgBox("保存数据失败！" & vbCr & vbCr & "SQL语句中没有包含条件语句！" & vbCr & vbCr & strSqlIn, MsgBoxStyle.Exclamation, "提示-远程服务器")
                Exit Function
            End If
        End If
        If p_blnHaveWHERE Then
            If InStr(strSqlUp, "WHERE") = 0 Then
                MsgBox("保存数据失败！" & vbCr & vbCr & "信息内容中指令不完整！" & vbCr & vbCr & strSqlIn, MsgBoxStyle.Exclamation, "提示-远程服务器")
                Exit Function
            End If
        End If

        If main_ParamList.m_intDataSourceType = 0 Then
            RunCommSql = RunCommSqlDB(strSqlIn)
            Exit Function
        End If

        ' Remote statements are wrapped before sending. For example, "DELETE FROM T WHERE id=1"
        ' with p_blnHaveWHERE becomes "<*#DELETE FROM T WHERE id=1*>"; without it, the wrapper is
        ' "<*...*>".
        If p_blnHaveWHERE Then
            strTemp = "<*#" & strSqlIn & "*>"
        Else
            strTemp = "<*" & strSqlIn & "*>"
        End If

        main_NewDBLinkTime = Now()
        ' This uses the same one-minute reconnect rule as GetDateSet. If the connection fails, the
        ' result is False and the link time is still updated.
        If DateDiff(DateInterval.Minute, main_LastDBLinkTime, main_NewDBLinkTime) > 1 Then
            If ConnectWebService() Then
                If Not p_blnWebB Then
                    blnResult = webGXIFService.GXIFUpdateSqlToWeb(main_strWebAuthIdTemp, strTemp)
                Else
                    blnResult = webGXIFServiceB.GXIFUpdateSqlToWeb(main_strWebAuthIdTemp, strTemp)
                End If
                If Not blnResult Then
                    MsgBox("保存数据失败！" & vbCr & vbCr & "信息内容中不能包含以下符号: ' %" & vbCr & vbCr & strSqlIn, MsgBoxStyle.Exclamation, "提示-远程服务器")
                End If
            Else
                MsgBox("连接远程服务器失败！", MsgBoxStyle.Exclamation, "提示-远程服务器")
                blnResult = False
            End If
            main_LastDBLinkTime = main_NewDBLinkTime
        Else
            If Not p_blnWebB Then
                blnResult = webGXIFService.GXIFUpdateSqlToWeb(main_strWebAuthIdTemp, strTemp)
            Else
                blnResult = webGXIFServiceB.GXIFUpdateSqlToWeb(main_strWebAuthIdTemp, strTemp)
            End If
            If Not blnResult Then
                MsgBox("保存数据失败！" & vbCr & vbCr & "信息内容中不能包含以下符号: ' %" & vbCr & vbCr & strSqlIn, MsgBoxStyle.Exclamation, "提示-远程服务器")
            End If
        End If
        RunCommSql = blnResult

        Exit Function

' Errors return the False set at entry. A message appears only if p_blnShowMsg is True.
ErrProcess:
        If p_blnShowMsg Then
            If main_ParamList.m_intDataSourceType = 0 Then
                MsgBox(Err.Description, MsgBoxStyle.Exclamation, "数据错误")
            Else
                MsgBox("网络配置错误！", MsgBoxStyle.Exclamation, "连接错误")
            End If
        End If
        Err.Clear()
        Exit Function
    End Function


End Module
