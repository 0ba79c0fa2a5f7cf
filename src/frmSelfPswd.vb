''' <summary>
''' The self-service kiosk's exit password. frmSelfRoomView and frmSelfRoomPhoto show it and close
''' the kiosk only when m_blnUpdateFlag is True, that is when the password typed is the one of the
''' user logged in on this workstation (main_ParamList.m_strUserPswd, kept in cipher form).
''' </summary>
Public Class frmSelfPswd
    Public m_blnUpdateFlag As Boolean

    Private Sub frmSelfPswd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub frmSelfPswd_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnUpdateFlag = False
        TextBoxX1.Text = ""
    End Sub

    Private Sub frmSelfPswd_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TextBoxX1.Focus()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ButtonX1_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrorHand
        If CipherString(TextBoxX1.Text) = main_ParamList.m_strUserPswd Then
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        End If
        MsgBox("退出密码错误,请重新输入！", MsgBoxStyle.Exclamation, "提示")
        TextBoxX1.Text = ""
        TextBoxX1.Focus()
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        m_blnUpdateFlag = False
        Me.Close()
    End Sub
End Class
