''' <summary>
''' Asks whether to go back and deal with rooms still not checked out when a bill is closed. The
''' caller reads m_blnUpdateFlag after the dialog. It is True only after Button1 or F1, and False
''' after Button2, Escape or closing the window, since Load resets it.
''' </summary>
Public Class frmOrderConsumeClose
    '关闭账单时还有未退房的客房：返回处理时 m_blnUpdateFlag=True
    Public m_blnUpdateFlag As Boolean

    Private Sub frmOrderConsumeClose_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnUpdateFlag = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        m_blnUpdateFlag = False
        Me.Close()
    End Sub

    Private Sub frmOrderConsumeClose_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
