''' <summary>
''' Staff card swipe. The caller shows it and, when m_blnUpdateFlag is True, reads the card's
''' physical number from m_strUserCardRom (frmLogin, frmLoginUserAdd, frmRoomPriceSet).
''' Keyboard readers type the number into TextBoxX1 and end with Enter; reader types 4 and 5
''' (main_ParamList.m_intVIPCardType) are polled by Timer1 as frmVIPReadCard does.
''' </summary>
Public Class frmUserCard
    Public m_blnUpdateFlag As Boolean
    Public m_strUserCardRom As String = ""

    Private Sub frmUserCard_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call ButtonX2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            Call ButtonX1_Click(sender, e)
        End If
    End Sub

    Private Sub frmUserCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHand
        m_blnUpdateFlag = False
        m_strUserCardRom = ""
        TextBoxX1.Text = ""
        If main_ParamList.m_intVIPCardType = 4 Or main_ParamList.m_intVIPCardType = 5 Then
            Timer1.Enabled = True
        End If
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub frmUserCard_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        TextBoxX1.Focus()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ButtonX1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Takes the number when it has at least two characters, as the callers require.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        If Trim(TextBoxX1.Text).Length < 2 Then
            LabelX2.Text = "未读到员工卡,请重新刷卡！"
            TextBoxX1.Text = ""
            TextBoxX1.Focus()
            Exit Sub
        End If
        Timer1.Enabled = False
        m_strUserCardRom = Trim(TextBoxX1.Text)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Timer1.Enabled = False
        m_blnUpdateFlag = False
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrorHand
        Dim buffer As String = ""
        Timer1.Enabled = False
        If main_ParamList.m_intVIPCardType = 5 Then
            buffer = ReadVipNoFromCardMTM1()
        ElseIf main_ParamList.m_intVIPCardType = 4 Then
            buffer = ReadVipNoFromCardLock()
        End If
        If Trim(buffer).Length > 0 Then
            TextBoxX1.Text = Trim(buffer)
            Call ButtonX1_Click(sender, e)
            Exit Sub
        End If
        Timer1.Enabled = True
        Exit Sub
ErrorHand:
        Err.Clear()
    End Sub
End Class
