Public Class frmPayForIFMsg
    '与扫码支付服务(PayForIF)通讯的辅助窗体：发送支付请求文件，等待服务返回结果
    Private m_lngOldWndProc As Int32
    Private m_intWaitSeconds As Integer

    Private Const TEM_WaitSecondsMax As Integer = 120

    ''' <summary>
    ''' Writes the request of main_payItem to the exchange file and tells the helper to read it.
    ''' </summary>
    Public Sub ShowStartGXIF()
        On Error GoTo err_
        Dim strData As String
        PayForCreateIFPath()
        strData = "ItemName=" & main_payItem.m_strItemName & vbCrLf
        strData = strData & "Remarks=" & main_payItem.m_strRemarks & vbCrLf
        strData = strData & "PayForVal=" & Trim(main_payItem.m_lngPayForVal.ToString) & vbCrLf
        strData = strData & "OrderNo=" & main_payItem.m_strOrderNo & vbCrLf
        strData = strData & "MchBillNo=" & main_payItem.m_strMchBillNo
        Text1.Text = strData
        If PayForSaveData(strData, TEM_PayForReadTxt) Then
            PostMessage(New IntPtr(main_lngPayForIFHwnd), WMA_PayForInterPro, New IntPtr(WM_PayForReadSend), New IntPtr(main_lngPayForMeHwnd))
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Called from the window procedure with the code the helper sent in wParam.
    ''' </summary>
    Public Sub ReturnVal(ByVal p_lngCode As Int32)
        On Error GoTo err_
        If p_lngCode = WM_PayForReadRecv Or p_lngCode = WM_MyPayForOkSend Then
            ReadPayForResult(PayForReadData(TEM_PayForSaveTxt))
            Timer1.Enabled = False
            Me.Close()
        ElseIf p_lngCode = WM_PayForLinkTest Then
            m_intWaitSeconds = 0
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The helper answers with key=value lines; anything but ReturnID=1 leaves the payment unpaid.
    ''' </summary>
    Private Sub ReadPayForResult(ByVal p_strData As String)
        Dim strLine As String
        Dim intPos As Integer
        Dim strKey As String
        Dim strVal As String
        For Each strLine In Split(p_strData, vbNewLine)
            intPos = InStr(strLine, "=")
            If intPos > 1 Then
                strKey = Trim(Microsoft.VisualBasic.Left(strLine, intPos - 1))
                strVal = Trim(Mid(strLine, intPos + 1))
                Select Case strKey
                    Case "ReturnID"
                        main_payItem.m_intReturnID = CShort(Val(strVal))
                    Case "ReturnText"
                        main_payItem.m_strReturnText = strVal
                    Case "RetPayVal"
                        main_payItem.m_lngRetPayVal = CLng(Val(strVal))
                    Case "TradeTypeName"
                        main_payItem.m_strTradeTypeName = strVal
                End Select
            End If
        Next
    End Sub

    Private Sub frmPayForIFMsg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_intWaitSeconds = 0
        m_lngOldWndProc = PayForHook(Me.Handle.ToInt32)
        Timer1.Enabled = True
    End Sub

    Private Sub frmPayForIFMsg_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
        If m_lngOldWndProc <> 0 Then PayForUnhook(Me.Handle.ToInt32, m_lngOldWndProc)
        m_lngOldWndProc = 0
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        '超时未返回则按未支付处理
        m_intWaitSeconds = m_intWaitSeconds + 1
        Label1.Text = "正在等待支付服务返回结果... " & Trim((TEM_WaitSecondsMax - m_intWaitSeconds).ToString)
        If m_intWaitSeconds >= TEM_WaitSecondsMax Then
            Timer1.Enabled = False
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
