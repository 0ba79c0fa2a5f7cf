Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Configuration
''' <summary>
''' One SqlConnection is created lazily and reused by every later GetDBConnection call.
''' </summary>
Public Class DBConn
    Private m_conn As SqlConnection
    ''' <summary>
    ''' The string "NO" means build the connection string from app settings. Because the parameter
    ''' is ByRef, the caller sees the resolved string, or "NO" again after any error.
    ''' </summary>
    Public Function GetDBConnection(ByRef p_strConnectionString As String) As SqlConnection
        On Error GoTo L0

        If m_conn Is Nothing Then

            m_conn = New SqlConnection
        End If

        If Trim(p_strConnectionString) = "NO" Then
            p_strConnectionString = GetConnectString(0)
        End If

        ' A closed connection gets the new string and opens. Other non-open states are closed and
        ' reopened. An already open connection is returned as is, and the passed string is
        ' ignored.
        If m_conn.State = ConnectionState.Closed Then
            m_conn.ConnectionString = p_strConnectionString
            m_conn.Open()
        ElseIf m_conn.State <> ConnectionState.Open Then
            m_conn.Close()
            m_conn.ConnectionString = p_strConnectionString
            m_conn.Open()
        End If

        GetDBConnection = m_conn

        Exit Function
L0:
        ' On error the caller still gets m_conn, which may be unopened, so its State must be
        ' checked.
        GetDBConnection = m_conn
        p_strConnectionString = "NO"
        Err.Clear()

        Exit Function
    End Function
    ''' <summary>
    ''' When LocalServerIP is blank this returns "NO". GetDBConnection then assigns "NO" as a
    ''' connection string, which fails and ends in its error path.
    ''' </summary>
    Public Function GetConnectString(Optional ByVal p_intConnectType As Integer = 0) As String
        On Error GoTo L0


        Dim strDBName As String
        Dim strLocalServer As String
        Dim strLocalPSWD As String
        Const cstrDBName As String = "HotelGXIF"

        Dim strIP As String
        Dim strPassword As String


        strIP = ConfigurationManager.AppSettings("LocalServerIP")
        strPassword = ConfigurationManager.AppSettings("SERVER_DBPSW")

        strDBName = cstrDBName
        strLocalServer = strIP
        strLocalPSWD = strPassword

        If Len(Trim(strLocalServer)) < 1 Then
            GetConnectString = "NO"
            Exit Function
        End If

        ' Type 1 gives an OLE DB provider string; every other value gives the SqlClient form.
        If p_intConnectType = 1 Then
            GetConnectString = "Provider=SQLOLEDB;Server=" & Trim(strLocalServer) & ";uid=sa;pwd=" & Trim(strLocalPSWD) & ";database=" & Trim(strDBName)
        Else
            GetConnectString = "Server=" & Trim(strLocalServer) & ";database=" & Trim(strDBName) & ";uid=sa;pwd=" & Trim(strLocalPSWD)
        End If

        Exit Function
L0:

        Err.Clear()

    End Function
    ''' <summary>
    ''' Closes the connection if needed, then disposes it. Errors such as a Nothing argument return
    ''' False.
    ''' </summary>
    Public Function DisposeDBConnection(ByVal p_conn As SqlConnection) As Boolean
        On Error GoTo L0


        Dim l_Conn As SqlConnection
        DisposeDBConnection = False


        If p_conn.State <> ConnectionState.Closed Then
            p_conn.Close()
        End If

        p_conn.Dispose()

        DisposeDBConnection = True


        Exit Function
L0:

        Err.Clear()

    End Function
    ''' <summary>
    ''' Appends the text exactly as given, adding no newline, and returns True once written.
    ''' </summary>
    Public Function SaveErrorToFile(ByVal p_strError As String) As Boolean
        On Error GoTo L0

        Dim s As System.IO.StreamWriter
        Dim strFileName As String

        SaveErrorToFile = False
        strFileName = "C:\ChainGXIFClientLog.txt"


        s = New System.IO.StreamWriter(strFileName, True)
        s.Write(p_strError)

        s.Close()

        If Not s Is Nothing Then
            s = Nothing
        End If

        SaveErrorToFile = True

        Exit Function
L0:
        ' s is still Nothing when the StreamWriter constructor failed. CloseLogWriter swallows
        ' errors from a second Close.
        If Not s Is Nothing Then
            CloseLogWriter(s)
            s = Nothing
        End If
        Err.Clear()

    End Function
    Private Sub CloseLogWriter(ByVal p_s As System.IO.StreamWriter)
        Try
            p_s.Close()
        Catch
        End Try
    End Sub
End Class
