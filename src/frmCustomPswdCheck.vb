'---------------------------------------------------------------------
' - 协议客户密码验证窗体 - 
'---------------------------------------------------------------------
''' <summary>
''' Callers set the public fields before showing the form, since Load copies them into the labels.
''' After it closes, m_blnUpdateFlag is True only if the charge was accepted.
''' </summary>
Public Class frmCustomPswdCheck
    ''' <summary>
    ''' Load resets this to False, so a reused instance starts out refused; each accepting path in
    ''' Button1_Click sets it to True just before Close.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                      '更新标志变量
    Public m_blnIsCheckInFlag As Boolean                   '是否为住宿客人消费
    ''' <summary>
    ''' This is the amount to be charged, which is compared against the available credit.
    ''' </summary>
    Public m_fltDoWithValue As Double                      '处理额度值
    Public m_strSelCustomNo As String                      '所选客户编号
    Public m_strSelCustomName As String                    '所选客户名称
    Public m_strSelCustomType As String                    '所选客户类型
    ''' <summary>
    ''' Button1_Click trims both this value and the typed text before comparing them, so leading or
    ''' trailing spaces never decide a match.
    ''' </summary>
    Public m_strSelCustomPswd As String                    '所选客户密码
    ''' <summary>
    ''' This value only seeds CheckBox1 in Load; Button1_Click reads the checkbox, so the box's
    ''' state at click time is what counts.
    ''' </summary>
    Public m_blnSelCanHangFlag As Boolean                  '是否允许挂账
    Public m_fltSelSumScoreVal As Double                   '累计消费
    Public m_fltSelSumHangVal As Double                    '挂账金额
    Public m_fltSelLimitValue As Double                    '信誉额度
    Public m_strSelRemarks As String                       '所选客户备注
    '-----------------------------------------------------------------
    '函数名：frmCustomPswdCheck_KeyDown()
    '功  能：热键操作允许处理
    '-----------------------------------------------------------------
    Private Sub frmCustomPswdCheck_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
    Handles MyBase.KeyDown
        ' Any runtime error in the hotkey handler is swallowed, and the key press does nothing.
        On Error GoTo LbErr
        If e.KeyCode = Keys.F1 Then  '确定
            ' Skipping when the button is disabled stops F1 from re-entering Button1_Click while a
            ' previous submission is still being handled.
            If Me.Button1.Enabled = False Then Exit Sub
            Me.Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then   '取消
            If Me.Button2.Enabled = False Then Exit Sub
            Me.Button2_Click(sender, e)
            Exit Sub
        End If
        Exit Sub
LbErr:
        Err.Clear()                                                       '取消错误信息
    End Sub
    '------------------------------------------------------------------
    '函数名：frmCustomPswdCheck_Load()
    '功  能：打开窗体
    '-----------------------------------------------------------------
    Private Sub frmCustomPswdCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles MyBase.Load
        On Error GoTo LbErr
        Me.LabelT1.Text = Trim(m_strSelCustomNo)
        Me.LabelT2.Text = Trim(m_strSelCustomName)
        Me.LabelT3.Text = Trim(m_strSelCustomType)
        Me.LabelT4.Text = Trim(m_fltSelSumScoreVal.ToString())
        Me.LabelT5.Text = Trim(m_fltSelSumHangVal.ToString())
        Me.LabelT6.Text = Trim(m_fltSelLimitValue.ToString())
        ' Available credit is the limit minus the amount already on account, rounded to two
        ' decimals: limit 5000 and 1234.567 on account gives 3765.43.
        Me.LabelT7.Text = Trim(System.Math.Round(m_fltSelLimitValue - m_fltSelSumHangVal, 2).ToString())
        Me.TextBox1.Text = Trim(m_strSelRemarks)
        Me.TextBox2.Text = ""
        Me.CheckBox1.Checked = m_blnSelCanHangFlag
        m_blnUpdateFlag = False              '更新标志
        Exit Sub
LbErr:
        Err.Clear()                                                       '取消错误信息
    End Sub
    '------------------------------------------------------------------
    '函数名：Button2_Click()
    '功  能: 点击【取消】
    '-----------------------------------------------------------------
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Call Me.Close()
    End Sub
    '------------------------------------------------------------------
    '函数名：Button1_Click()
    '功  能：点击【确定】
    '-----------------------------------------------------------------
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fltAvailableVal As Double
        On Error GoTo LbErr
        ' Disabling the button guards against double submission; every path that keeps the form
        ' open enables it again.
        If Me.Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False
        ' Checked-in guests need only the password, with no account-charge permission or credit
        ' check.
        If Me.m_blnIsCheckInFlag = True Then
            If Trim(Me.TextBox2.Text) = Trim(Me.m_strSelCustomPswd) Then
                Me.m_blnUpdateFlag = True
                Me.Close()
            Else
                Call ShowTostMessage(Me, "您输入的密码不正确,请重新输入！", 2000, True)
                Me.TextBox2.Text = ""
                Me.TextBox2.Focus()
                Me.Button1.Enabled = True
            End If
        Else
            ' Without the permission the charge stops here, before any password or credit check.
            If Me.CheckBox1.Checked = False Then
                Call MsgBox("该账户不允许挂账，不能继续！", MsgBoxStyle.Exclamation, "挂账——提示")
                Me.Button1.Enabled = True
                Exit Sub
            End If
            '是否对密码进行验证
            If main_ParamList.m_blnCustomReckonPswd = True Then   '对密码进行验证
                If Trim(Me.TextBox2.Text) = Trim(Me.m_strSelCustomPswd) Then
                    fltAvailableVal = System.Math.Round(m_fltSelLimitValue - m_fltSelSumHangVal, 2)
                    ' Equal amounts pass: with limit 5000 and 4800 on account, 200 is available,
                    ' so a charge of 200 is accepted and 200.01 is refused.
                    If fltAvailableVal >= Me.m_fltDoWithValue Then
                        Me.m_blnUpdateFlag = True
                        Me.Close()
                    Else
                        Call MsgBox("您的信用额度不足,不能进行本次挂账！", MsgBoxStyle.Exclamation, "挂账——提示")
                        Me.Button1.Enabled = True
                        Exit Sub
                    End If
                Else
                    ' A wrong password clears the box and refocuses it for retry without closing,
                    ' so the caller still sees a refusal if the user cancels.
                    Call ShowTostMessage(Me, "您输入的密码不正确,请重新输入！", 2000, True)
                    Me.TextBox2.Text = ""
                    Me.TextBox2.Focus()
                    Me.Button1.Enabled = True
                End If
            Else             '不对密码进行验证
                ' This is the same rounded credit check as the password branch, reached when the
                ' parameter turns password checking off.
                fltAvailableVal = System.Math.Round(m_fltSelLimitValue - m_fltSelSumHangVal, 2)
                If fltAvailableVal >= Me.m_fltDoWithValue Then
                    Me.m_blnUpdateFlag = True
                    Me.Close()
                Else
                    Call MsgBox("您的信用额度不足,不能进行本次挂账！", MsgBoxStyle.Exclamation, "挂账——提示")
                    Me.Button1.Enabled = True
                    Exit Sub
                End If
            End If

        End If
        Exit Sub
LbErr:
        ' Re-enabling on error keeps the form usable after an unexpected failure, and the update
        ' flag keeps whatever value it had.
        Me.Button1.Enabled = True
        Err.Clear()                                                       '取消错误信息
    End Sub
    '------------------------------------------------------------------
    '函数名：TextBox2_KeyDown()
    '功  能：密码输入框
    '-----------------------------------------------------------------
    Private Sub TextBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        ' Enter in the password box submits like F1, with the same disabled-button guard.
        If e.KeyCode = Keys.Enter Then
            If Me.Button1.Enabled = False Then Exit Sub
            Me.Button1_Click(sender, e)
        End If
    End Sub
End Class
