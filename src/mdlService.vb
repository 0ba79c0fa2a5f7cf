Imports System
Imports System.Math
Imports System.Data.OleDb
Imports System.Security
Imports System.ServiceModel
Imports Microsoft.VisualBasic

''' <summary>
''' Web Service 操作
''' </summary>
''' <remarks></remarks>
Module mdlService

#Region "定义全局变量"
    ''' <summary>
    ''' 定义全局变量
    ''' </summary>
    ''' <remarks></remarks>

    Public Const main_strAuthHead As String = "AUTH_HEAD_PLACEHOLDER"
    ''' <summary>
    ''' Head and end strings wrap the rearranged key in CreateNewAuthID before every character is
    ''' shifted, so changing either changes every generated ID.
    ''' </summary>
    Public Const main_strAuthEnd As String = "AUTH_END_PLACEHOLDER"
    Public Const main_fltAuthPeriod As Double = 3

    ''' <summary>
    ''' 链接是否成功
    ''' </summary>
    ''' <remarks></remarks>
    Public main_blnHadLinkServer As Boolean

    ''' <summary>
    ''' Holds the ID built from the last GXIFConnect reply; it is reset to empty at the start of
    ''' each ConnectWebService call, so a failed connect leaves it empty.
    ''' </summary>
    Public main_strWebAuthIdTemp As String
    ''' <summary>
    ''' 酒店接口Webservice链接操作对象
    ''' </summary>
    ''' <remarks></remarks>
    Public webGXIFService As ZennoLio.ZennoLioSoapClient = New ZennoLio.ZennoLioSoapClient

    ''' <summary>
    ''' 酒店接口Webservice链接操作备用对象
    ''' </summary>
    ''' <remarks></remarks>
    Public webGXIFServiceB As ZennoLio.ZennoLioSoapClient = New ZennoLio.ZennoLioSoapClient
#End Region

#Region "对外开放方法：酒店接口Webservice链接控制"
    ''' <summary>
    ''' 7.1.1. 链接酒店接口Web Service
    ''' </summary>
    ''' <remarks>
    ''' </remarks>
    Public Function ConnectWebService() As Boolean
        ' Any runtime error jumps to the handler, which shows a message and returns the False set
        ' just below.
        On Error GoTo ErrorHandler
        ConnectWebService = False
        main_blnHadLinkServer = False
        main_strWebAuthIdTemp = ""
        ' Clients are recreated here because DisposeWebService sets them to Nothing, so connecting
        ' again after disposal still works.
        If webGXIFService Is Nothing Then webGXIFService = New ZennoLio.ZennoLioSoapClient
        If webGXIFServiceB Is Nothing Then webGXIFServiceB = New ZennoLio.ZennoLioSoapClient

        Dim tmp_strTemp As String
        '先获取WCF地址
        main_ParamList.m_strWebWCFAddress = webGXIFService.Endpoint.Address.ToString

        tmp_strTemp = webGXIFService.GXIFConnect

        ' The trimmed reply must be at least 14 characters, matching the minimum CreateNewAuthID
        ' needs; shorter replies return False.
        If Len(Trim(tmp_strTemp)) > 13 Then
            main_strWebAuthIdTemp = CreateNewAuthID(tmp_strTemp)
            Return True
        End If
        '失败返回 False
        Exit Function
ErrorHandler:
        MsgBox("网络配置错误！", MsgBoxStyle.Exclamation, "连接错误")
        Err.Clear()
    End Function

    ''' <summary>
    ''' 释放Webservice提供 
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub DisposeWebService()
        If Not (webGXIFService Is Nothing) Then
            CloseServiceClient(webGXIFService)
            webGXIFService = Nothing
        End If
        If Not (webGXIFServiceB Is Nothing) Then
            CloseServiceClient(webGXIFServiceB)
            webGXIFServiceB = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Close on a faulted channel throws, so faulted clients are aborted instead, and a failed
    ''' Close also falls back to Abort.
    ''' </summary>
    Private Sub CloseServiceClient(ByVal p_objClient As ZennoLio.ZennoLioSoapClient)
        Try
            If p_objClient.State = CommunicationState.Faulted Then
                p_objClient.Abort()
            Else
                p_objClient.Close()
            End If
        Catch
            p_objClient.Abort()
        End Try
    End Sub

    ''' <summary>
    ''' 根据服务端返回的字符串生成认证ID
    ''' </summary>
    ''' <param name="p_strDate"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function CreateNewAuthID(ByVal p_strDate As String) As String
        On Error GoTo ErrorHandler
        CreateNewAuthID = ""

        Dim tmp_strTemp As String
        Dim tmp_strAuthId As String
        Dim tmp_lngAuthLen As Integer
        Dim tmp_lngI As Integer

        '取关键数
        tmp_strTemp = p_strDate
        If Len(tmp_strTemp) < 14 Then Exit Function
        ' Reorders the first 14 characters as 3-6, 1-2, 13-14, 7-10, 11-12; for example
        ' "ABCDEFGHIJKLMN" becomes "CDEFABMNGHIJKL".
        tmp_strAuthId = Mid(tmp_strTemp, 3, 4) & Mid(tmp_strTemp, 1, 2) & Mid(tmp_strTemp, 13, 2) & Mid(tmp_strTemp, 7, 4) & Mid(tmp_strTemp, 11, 2)

        '生成 Auth ID
        tmp_strTemp = main_strAuthHead & tmp_strAuthId & main_strAuthEnd
        tmp_strAuthId = ""
        tmp_lngAuthLen = Len(tmp_strTemp)
        If tmp_lngAuthLen > 0 Then
            ' Shifts each character code by position: odd positions add 29 and even positions add
            ' 22, so "A" (65) at position 1 becomes code 94.
            For tmp_lngI = 1 To tmp_lngAuthLen
                '偶数序号时加值
                If tmp_lngI Mod 2 = 0 Then
                    tmp_strAuthId = tmp_strAuthId & Chr(Asc(Mid(tmp_strTemp, tmp_lngI, 1)) + 22)
                Else
                    '奇数号时加另一值
                    tmp_strAuthId = tmp_strAuthId & Chr(Asc(Mid(tmp_strTemp, tmp_lngI, 1)) + 29)
                End If
            Next
        End If
        Return tmp_strAuthId
' Success returns before this label; on error the result stays the empty string set at the start.
ErrorHandler:

    End Function
#End Region

End Module
