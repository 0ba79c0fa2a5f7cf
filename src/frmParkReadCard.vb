' Gets a card number from a reader device or from typed input, puts it in m_strCardRomNo, sets
' m_blnUpdateFlag and closes the form. On load, card types 3, 4 and 5 start Timer1, which polls
' the device until it returns a number. Other types start Timer2, which focuses TextBox0 so that
' Enter can accept the typed text. m_blnIsWriteCard must be set before the form loads, so that
' type 3 writes a new number to the card instead of reading one. Every handler clears and ignores
' errors.
Imports System.Windows.Forms

Public Class frmParkReadCard
    Public m_blnUpdateFlag As Boolean                            '是否调用刷卡更新过房态标志
    Public m_strCardRomNo As String = ""                         '读到的Room/No.
    Public m_blnIsWriteCard As Boolean = False
    ''' <summary>
    ''' Stays true until Load ends, so clearing TextBox0 during load does not start Timer3.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True
    Private m_datServerTime As Date
    Private Sub frmParkReadCard_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrHand
        If e.KeyCode = Keys.Escape Then
            Me.Close()
            Exit Sub
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmParkReadCard_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHand
        TextBox0.Text = ""
        If main_ParamList.m_intVIPCardType = 3 Or main_ParamList.m_intVIPCardType = 4 Or main_ParamList.m_intVIPCardType = 5 Then
            Timer1.Enabled = True
            If m_blnIsWriteCard Then
                ' Server time is read once here; Timer1 turns it into the number written to the
                ' card.
                m_datServerTime = GetServerDate()
            End If
            '定时发取命令
        Else
            Timer2.Enabled = True
        End If
        m_blnUpdateFlag = False
        m_blnIsFristRef = False
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub TextBox0_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox0.KeyDown
        On Error GoTo ErrHand
        If e.KeyCode = Keys.Enter Then
            If Trim(Me.TextBox0.Text).Length = 0 Then Exit Sub
            ' Only types below 3 accept Enter. The device types ignore typed text.
            If main_ParamList.m_intVIPCardType < 3 Then
                m_strCardRomNo = Trim(Me.TextBox0.Text)
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error GoTo ErrHand
        ' Runs only once, because the timer is turned off before the focus is set.
        Timer2.Enabled = False
        Me.TextBox0.SelectAll()
        Me.TextBox0.Focus()
        ' Moves the box past the right edge of the client area, so it keeps focus but cannot be
        ' seen.
        Me.TextBox0.Left = Me.ClientSize.Width + 50
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo ErrHand
        Dim strCardRomNo As String, strMessage As String
        '嘉年华读卡器(3)；门锁读卡器(4)、MT读卡器(5)只读出卡号
        Timer1.Enabled = False
        strCardRomNo = ""
        ' After the trim below, a result of only spaces counts as "nothing read".
        strCardRomNo = Space(32)

        If main_ParamList.m_intVIPCardType = 3 Then
            If m_blnIsWriteCard = True Then
                strMessage = m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss.fff")
                strMessage = Mid(strMessage, 3)
                strMessage = strMessage.Replace("-", "")
                strMessage = strMessage.Replace(" ", "")
                strMessage = strMessage.Replace(":", "")
                strMessage = strMessage.Replace(".", "")
                ' Dropping two characters and the separators leaves 15 digits. They are cut into
                ' groups of 3, 3, 5 and 4 digits, and each group is turned into hex, so "123"
                ' gives "7B". The pieces are joined with no padding.
                strMessage = Hex(Mid(strMessage, 1, 3)) & Hex(Mid(strMessage, 4, 3)) & Hex(Mid(strMessage, 7, 5)) & Hex(Mid(strMessage, 12, 4))
                ' The number becomes the result only if the write succeeds. Otherwise it stays
                ' blank and polling goes on.
                If WriteCardRomToCard(strMessage) Then
                    strCardRomNo = strMessage
                End If
            Else
                strCardRomNo = ReadCardNoFromCard(True)
            End If
        ElseIf main_ParamList.m_intVIPCardType = 5 Then
            strCardRomNo = ReadVipNoFromCardMTM1()
        ElseIf main_ParamList.m_intVIPCardType = 4 Then
            strCardRomNo = ReadVipNoFromCardLock()
        End If
        strCardRomNo = Trim(strCardRomNo)
        If strCardRomNo.Length > 0 Then
            m_strCardRomNo = strCardRomNo
            m_blnUpdateFlag = True
            '调用过判房态定时器
            Me.Close()
            Exit Sub
        End If
        Timer1.Enabled = True
        Exit Sub
ErrHand:
        Err.Clear()
        Timer1.Enabled = True
    End Sub

    Private Sub Timer3_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer3.Tick
        On Error GoTo ErrHand
        Timer3.Enabled = False

        Me.TextBox0.SelectAll()
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub TextBox0_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox0.TextChanged
        On Error GoTo ErrHand
        If m_blnIsFristRef Then Exit Sub
        ' Timer3 selects the whole text after a change, so the next input replaces it.
        Timer3.Enabled = True
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
End Class
