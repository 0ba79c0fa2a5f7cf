''' <summary>
''' Shows a waiting panel with a message at a fixed 442×101 size, which it forces again on load and
''' on every resize. ShowWaitFor can arm Timer1 to hide the panel automatically; otherwise
''' CloseWaitFor must hide it.
''' </summary>
Public Class ucWaiterFor
#Region "部件初始化"
    Private Sub ucWaiterFor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 442
        Me.Height = 101
    End Sub

    Private Sub ucWaiterFor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Me.Width = 442
        Me.Height = 101
    End Sub
#End Region

#Region "显示"
    Sub ShowWaitFor(ByVal p_strText As String, Optional ByVal p_lngMs As Long = 0)
        ' Only 1 to 59999 ms arms the one-shot timer. A value of 0 or larger keeps the panel up
        ' until it is closed.
        If p_lngMs > 0 And p_lngMs < 60000 Then
            Timer1.Interval = CInt(p_lngMs)
            Timer1.Enabled = True
        Else
            Timer1.Enabled = False
        End If
        Label1.Text = p_strText
        Me.Visible = True
        Me.Refresh()
    End Sub

    Sub CloseWaitFor()
        Me.Visible = False
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo L0

        Timer1.Enabled = False
        Me.CloseWaitFor()
        Exit Sub
L0:
        Err.Clear()
    End Sub
#End Region

End Class
