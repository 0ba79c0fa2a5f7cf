Option Strict Off
Option Explicit On
' Stand-in for the chain's WeChat pay service, whose address is 系统参数配置's WeChat address
' (main_ParamList.m_strWeiXinPayUrl). The real service can't be had; this one answers, on
' 127.0.0.1, the refund that frmWXRefund posts: wxbooksk/refund.php?mchid=<bill>&freeT=<paid, fen>
' &freeR=<refund, fen>, with "2" (refused) or "1" and a new refund number. The POST has no body
' and, from Mono's client, no Content-Length, which HttpListener refuses (411); so the request is
' read off the socket: its first line and headers. Start: mono WXPayServer.exe <port> [approve].
' A payment service's stand-in refuses every refund; only with the switch "approve" (which a test
' passes) does it approve a refund greater than 0 and not above the total, under a number made up
' from the time and a count. Each request is written as a line to the output.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

Namespace WXPayServer
    Module Program
        Function Main(ByVal args() As String) As Integer
            Dim blnApprove As Boolean = args.Length > 1 AndAlso args(1) = "approve"
            Dim intCount As Integer = 0
            Dim listener As New TcpListener(IPAddress.Loopback, CInt(args(0)))
            listener.Start()
            Console.WriteLine("WXPayServer listening on http://127.0.0.1:" & args(0) & "/" & If(blnApprove, " (approve)", ""))
            While True
                Using cli As TcpClient = listener.AcceptTcpClient()
                    Try
                        Dim rd As New StreamReader(cli.GetStream(), Encoding.ASCII)
                        Dim strLine As String = rd.ReadLine() & ""       ' POST /wxbooksk/refund.php?... HTTP/1.1
                        Do While (rd.ReadLine() & "").Length > 0
                        Loop
                        Dim uri As New Uri("http://127.0.0.1" & (strLine & "  ").Split(" "c)(1))
                        Dim qs = Web.HttpUtility.ParseQueryString(uri.Query)
                        Dim strReply As String = "2"
                        Dim strStatus As String = "200 OK"
                        If uri.AbsolutePath <> "/wxbooksk/refund.php" Then
                            strStatus = "404 Not Found"
                        ElseIf blnApprove AndAlso Val(qs("freeR")) > 0 AndAlso Val(qs("freeR")) <= Val(qs("freeT")) Then
                            intCount += 1
                            strReply = "1WXR" & Now.ToString("yyyyMMddHHmmss") & intCount.ToString("0000")
                        End If
                        Console.WriteLine(strLine & " -> " & strReply)
                        Dim b() As Byte = Encoding.UTF8.GetBytes("HTTP/1.1 " & strStatus & vbCrLf & "Content-Type: text/plain; charset=utf-8" & vbCrLf &
                            "Content-Length: " & Encoding.UTF8.GetByteCount(strReply) & vbCrLf & "Connection: close" & vbCrLf & vbCrLf & strReply)
                        cli.GetStream().Write(b, 0, b.Length)
                    Catch ex As Exception
                        Console.Error.WriteLine("WXPayServer: " & ex.Message)
                    End Try
                End Using
            End While
            Return 0
        End Function
    End Module
End Namespace
