''' <summary>
''' The payment interface's message window (missing from the first commit, written from mdlPayForLib):
''' a small window whose handle the PayForIF helper posts its messages to; Text1 shows the last
''' message, and ShowStartGXIF shows that the helper is being started.
''' </summary>
Public Class frmPayForIFMsg

    Public Sub ShowStartGXIF()
        Text1.Text = "正在启动扫码支付服务..."
    End Sub

    ''' <summary>The helper's reply code: when it has written its answer, read it and close.</summary>
    Public Sub ReturnVal(ByVal wParam As Int32)
        If wParam = WM_PayForReadRecv Then
            main_payItem.m_strReturnText = PayForReadData(TEM_PayForSaveTxt)
            Me.Close()
        End If
    End Sub

End Class
