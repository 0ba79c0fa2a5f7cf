' A dialog for confirming the room charge to post for one room. The caller must set the room
' number, price and the two times before the form loads, because Load copies them into the labels
' and fills the amount with the full price. The two checkboxes replace the amount with the full
' price or half of it. The confirm button stores the amount in m_fltRoomScore and sets
' m_blnUpdateFlag. Cancel and Escape close the form with the flag still False.
Imports System.Data.OleDb
Imports DevComponents.DotNetBar

Partial Public Class frmConsumeAddRoomScore
    Public m_blnUpdateFlag As Boolean
    Public m_strRoomNo As String
    Public m_datSelectTime As Date
    Public m_datServerTime As Date
    Public m_fltRoomPrice As Double
    Public m_fltRoomScore As Double
    ''' <summary>
    ''' Stays True while Load sets Check1 and Check2, so their handlers do not run and overwrite the
    ''' amount during setup.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True    '刷新当前界面的标志

    '---------------------------------------------------------------------
    '关闭当前窗体，并更新数据
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' F1 also calls this handler, so the disabled button stops a second confirm from running
        ' while one is in progress.
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False

        '校验用户输入的金额是否有效==============================
        Dim fltTotalMoney As Double = main_ParamList.StringToDouble(Me.TextBox1.Text)
        ' A zero amount is rejected, and the button is enabled again so the user can correct it
        ' and retry.
        If fltTotalMoney = 0 Then
            MsgBox("请输入要入账的房费金额！", _
            MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "房费入账——提示")
            Me.Button1.Enabled = True
            Exit Sub
        End If

        Me.m_fltRoomScore = fltTotalMoney
        ' The caller reads this after Close to decide whether to post m_fltRoomScore.
        m_blnUpdateFlag = True

        Me.Close()
    End Sub

    '---------------------------------------------------------------------
    '关闭当前窗体，不更新数据
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    '------------------------------------------------------------------
    '键盘事件，处理快捷键直接触发功能
    Private Sub frmConsumeAddRoomScore_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            '确定
            If Me.Button1.Enabled = False Then Exit Sub
            Me.Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            '取消
            Me.Button2_Click(sender, e)
        End If
    End Sub

    '------------------------------------------------------------------
    '初始化界面显示
    Private Sub frmConsumeAddRoomScore_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LabelT1.Text = Trim(Me.m_strRoomNo)
        LabelT2.Text = Trim(Me.m_fltRoomPrice.ToString)
        LabelT3.Text = Me.m_datSelectTime.ToString("yyyy-MM-dd HH:mm")
        LabelT4.Text = Me.m_datServerTime.ToString("yyyy-MM-dd HH:mm")

        TextBox1.Text = Trim(Me.m_fltRoomPrice.ToString)

        If main_ParamList.m_blnCheckOutNoScoreCanInput = True Then
            TextBox1.Enabled = True
        Else
            TextBox1.Enabled = False
        End If

        Check1.Checked = True
        Check2.Checked = False

        Me.m_blnIsFristRefresh = False
        ' Reset here, so only a confirmed amount can set the flag to True.
        Me.m_blnUpdateFlag = False
    End Sub

    '----------------------------
    '房费基本单位复选框更新
    Private Sub Check1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check1.CheckedChanged
        If Me.m_blnIsFristRefresh = True Then Exit Sub

        If Check1.Checked = True Then
            TextBox1.Text = Trim(Me.m_fltRoomPrice.ToString)
        End If
    End Sub

    '-------------------------
    '半日房费默认为1/2
    Private Sub Check2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Check2.CheckedChanged
        If Me.m_blnIsFristRefresh = True Then Exit Sub

        If Check2.Checked = True Then
            ' Math.Round uses banker's rounding here, so a price of 185 gives 92.5, which rounds
            ' to 92, while 175 gives 87.5, which rounds to 88.
            TextBox1.Text = Trim(Math.Round(Me.m_fltRoomPrice * 0.5, 0).ToString)
        End If
    End Sub
End Class
