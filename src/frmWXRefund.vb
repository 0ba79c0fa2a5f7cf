' Asks a remote refund script to refund a payment and hands the outcome back to the caller through
' public fields. The caller sets m_strMchBillNo and the two amounts before showing the form. Load
' starts Timer1, and its tick runs BackgroundWorker1 while pumping UI messages. DoWork posts a
' query-string URL through GetHttpPostRet and stores the trimmed reply in m_strResault.
' RunWorkerCompleted then parses that reply, sets m_blnUpdateFlag and m_strMchBillNoNew on
' success, and closes the form on every branch.
Imports System.Net
Imports System.IO

Public Class frmWXRefund
    ''' <summary>
    ''' Becomes True only when the server reply starts with "1"; the caller reads it after the form
    ''' closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean     '程序是否已经升级修改
    Public m_strMchBillNo As String
    Public m_lngFreeTotle As Int64
    Public m_lngFreeRet As Int64
    ''' <summary>
    ''' Holds the reply text that follows the leading "1" on success; it stays empty otherwise.
    ''' </summary>
    Public m_strMchBillNoNew As String
    ''' <summary>
    ''' Written on the worker thread in DoWork and read on the UI thread in RunWorkerCompleted.
    ''' </summary>
    Private m_strResault As String = ""

    ' 超时时间 
    Private Const m_timeout As Integer = 20000

    ''' <summary>
    ''' Read/write timeout for the response stream, in milliseconds; m_timeout covers getting the
    ''' response itself.
    ''' </summary>
    Private Const m_readWriteTimeout As Integer = 60000

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo Timer1_Tick_Error

        ' Disabling the timer first makes the refund request run once per Load.
        Timer1.Enabled = False
        Call ThreadProcSub()

        Exit Sub
Timer1_Tick_Error:
        Err.Clear()
    End Sub

    Private Sub frmWXRefund_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        m_strMchBillNoNew = ""
        m_blnUpdateFlag = False

        Timer1.Enabled = True
    End Sub

    Private Function ThreadProcSub() As Boolean
        On Error GoTo ThreadProcSub_Error

        ThreadProcSub = False
        If BackgroundWorker1.IsBusy = True Then Exit Function
        BackgroundWorker1.RunWorkerAsync()

        ' Pumps messages while the worker is busy so the form stays responsive.
        Do Until Not BackgroundWorker1.IsBusy
            Application.DoEvents()
        Loop

        ThreadProcSub = True
        BackgroundWorker1.CancelAsync()
        Exit Function
ThreadProcSub_Error:
        Err.Clear()
    End Function

    Private Sub BackgroundWorker1_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BackgroundWorker1.DoWork

        On Error GoTo BackgroundWorker1_DoWork_Error

        Dim strReturn As String
        Dim strUrl As String
        Dim Uri As String

        ' The script path is appended directly, so the configured base URL must end with a slash.
        Uri = Trim(mdlPublic.main_ParamList.m_strWeiXinPayUrl) & "wxbooksk/refund.php" '微信支付调用PHP通讯函数URL地址

        If Uri.Length > 0 Then
            ' Values are not URL-encoded; bill "A1" with 100 and 50 gives
            ' ?mchid=A1&freeT=100&freeR=50.
            strUrl = Uri & "?mchid=" & Trim(m_strMchBillNo) & "&freeT=" & Trim(m_lngFreeTotle.ToString) & "&freeR=" & Trim(m_lngFreeRet.ToString)
            ' On any request failure this returns "", which RunWorkerCompleted reports as a
            ' connection error.
            strReturn = GetHttpPostRet(strUrl)
            m_strResault = Trim(strReturn) 'Unicode
        End If

        BackgroundWorker1.CancelAsync()
        Exit Sub
BackgroundWorker1_DoWork_Error:
        Err.Clear()
    End Sub

    Private Sub BackgroundWorker1_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BackgroundWorker1.RunWorkerCompleted
        On Error GoTo BackgroundWorker1_RunWorkerCompleted_Error

        If m_strResault.Length > 0 Then
            ' A leading "1" means success, and the rest is the new bill number ("1ABC" gives
            ' "ABC"). Exactly "2" means the refund was refused. Anything else is treated as a
            ' network error.
            If Mid(m_strResault, 1, 1) = "1" Then
                m_strMchBillNoNew = Mid(m_strResault, 2)
                m_blnUpdateFlag = True
                Me.Close()
            Else
                If Trim(m_strResault) = "2" Then
                    MsgBox("微信支付退款失败！退款失败！", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "提示")
                Else
                    MsgBox("微信支付退款失败！连接服务器网络错误！", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "提示")
                End If
                Me.Close()
            End If
        Else
            MsgBox("微信支付退款失败！连接服务器网络错误！", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "提示")
            Me.Close()
        End If

        Exit Sub
BackgroundWorker1_RunWorkerCompleted_Error:
        Err.Clear()
    End Sub

    Private Function GetHttpPostRet(ByVal p_strApiUrl As String) As String
        On Error GoTo GetHttpPostRet_Error

        GetHttpPostRet = ""
        ' The request is a POST with no body, so all data travels in the query string.
        Dim req As HttpWebRequest = DirectCast(WebRequest.Create(p_strApiUrl), HttpWebRequest)
        ' Turning off Expect100Continue stops the request from waiting for an interim 100 reply.
        req.ServicePoint.Expect100Continue = False
        req.Method = "POST"
        req.KeepAlive = True
        req.Accept = "text/xml,text/javascript"
        req.Timeout = m_timeout
        req.ReadWriteTimeout = m_readWriteTimeout
        req.ContentType = "application/x-www-form-urlencoded;charset=utf-8"
        Dim respons As HttpWebResponse = DirectCast(req.GetResponse(), HttpWebResponse)

        ' Get the response stream.  
        Dim reader As StreamReader
        Dim ReceiveStream As Stream = respons.GetResponseStream()

        ' The body is decoded as UTF-8 whatever charset the server declares.
        reader = New StreamReader(ReceiveStream, System.Text.Encoding.GetEncoding("UTF-8"))
        Dim retSource As String = reader.ReadToEnd
        reader.Close()
        ReceiveStream.Close()
        respons.Close()

        GetHttpPostRet = retSource
        Exit Function
GetHttpPostRet_Error:
        ' Timeouts and error statuses thrown by GetResponse end here, leaving the result "".
        Err.Clear()
        If Not reader Is Nothing Then reader.Close()
        If Not respons Is Nothing Then respons.Close()
    End Function
End Class
