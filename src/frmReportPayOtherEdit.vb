''' <summary>
''' Displays one shift-handover record and either submits it as new or marks an existing one as
''' checked. The caller fills the public fields before showing the form. Load copies them into
''' labels and picks a mode from m_blnIsNewFlag. In new mode a countdown in Timer1_Tick eventually
''' disables Button1, and Button1_Click sends the record to the TR_SavePayOtherList procedure. In
''' existing mode only Button3_Click can act, setting the check columns on TR_PayOther_List. Both
''' paths set m_blnUpdateFlag and close on success, so the caller can read that flag after the form
''' closes.
''' </summary>
Public Class frmReportPayOtherEdit
    ''' <summary>
    ''' Set to True only after a successful save or check, just before Close; closing by Button2 or
    ''' Escape leaves it as the caller set it.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean '是否数据有变动
    Public m_strListNo As String '交班单号
    ''' <summary>
    ''' True selects submit mode (countdown, Button1 enabled, Button3 hidden); False selects
    ''' view/check mode.
    ''' </summary>
    Public m_blnIsNewFlag As Boolean '是否新增
    ''' <summary>
    ''' Load trims this and turns the literal "&lt;所有&gt;" into an empty string; Button1_Click then
    ''' sends 1 when it is non-empty and 0 when it is empty.
    ''' </summary>
    Public m_strUserName As String '交班人员工号
    Public m_datStartTime As Date '营业开始时间
    Public m_datEndTime As Date '营业结束时间
    Public m_strRunName As String '所属班次
    ''' <summary>
    ''' Each amount is shown in a label and written into the SQL as unquoted ToString text, so it
    ''' appears in the current culture's number format.
    ''' </summary>
    Public m_fltCashVal As Double '现金
    Public m_fltCreditVal As Double '信用卡
    Public m_fltVIPVal As Double '会员卡
    Public m_fltHangVal As Double '挂账
    Public m_fltTicketVal As Double '抵用券
    Public m_fltWXVal As Double '微信
    Public m_fltALIVal As Double '支付宝
    Public m_fltSMVal As Double '扫码
    Public m_fltOtherVal As Double '其他
    ''' <summary>
    ''' The Lt amounts fill the G labels and follow the nine current amounts in the same order in
    ''' the procedure call.
    ''' </summary>
    Public m_fltLtCashVal As Double '上期现金
    Public m_fltLtCreditVal As Double '上期信用卡
    Public m_fltLtVIPVal As Double '上期会员卡
    Public m_fltLtHangVal As Double '上期挂账
    Public m_fltLtTicketVal As Double '上期抵用券
    Public m_fltLtWXVal As Double '上期微信
    Public m_fltLtALIVal As Double '上期支付宝
    Public m_fltLtSMVal As Double '上期扫码
    Public m_fltLtOtherVal As Double '上期其他
    Public m_blnCheckFlag As Boolean '是否已审核
    ''' <summary>
    ''' A year of 1900 is treated as "no check time" and shown as blank.
    ''' </summary>
    Public m_datCheckTime As Date '审核时间
    Public m_strCheckMan As String '审核人
    Public m_strRemarks As String '备注说明
    ''' <summary>
    ''' Countdown in timer ticks, set once to 10 and never reset, so reopening the form needs a new
    ''' instance for a fresh countdown.
    ''' </summary>
    Private m_intLeaveTimes As Integer = 10
    ''' <summary>
    ''' Each tick with a positive count decrements it and refreshes Label13. The tick that finds 0
    ''' stops the timer and disables Button1. Starting from 10, ten ticks show 9 down to 0, and the
    ''' eleventh tick locks confirmation.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Any error jumps to L0, where it is cleared and ignored; the same pattern is used by
        ' every handler here except Button2_Click and KeyDown.
        On Error GoTo L0
        If m_intLeaveTimes > 0 Then
            m_intLeaveTimes = m_intLeaveTimes - 1
            Me.Label13.Text = "等待确认时间 " & Trim(m_intLeaveTimes.ToString()) & " 秒"
        Else
            Me.Timer1.Enabled = False
            Me.Button1.Enabled = False
            Me.Label13.Enabled = False
        End If
        Exit Sub
L0:
        Call Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds one EXECUTE statement with arguments in this order: chain number, current operator,
    ''' 1/0 user flag, start time, end time, nine current amounts, nine previous amounts, run name,
    ''' remarks. String arguments have single quotes doubled before being wrapped in quotes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        '存入新的交班信息
        If m_strUserName.Length > 0 Then
            mdlDataBase.sqlstr = "EXECUTE TR_SavePayOtherList '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'," & "'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',1,'" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
        Else
            mdlDataBase.sqlstr = "EXECUTE TR_SavePayOtherList '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'," & "'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',0,'" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
        End If
        ' Dates use a fixed yyyy-MM-dd HH:mm:ss pattern, independent of culture, while the amounts
        ' do not.
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "','" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "'," & Trim(m_fltCashVal.ToString()) & "," & Trim(m_fltCreditVal.ToString()) & "," & Trim(m_fltVIPVal.ToString())
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(m_fltHangVal.ToString()) & "," & Trim(m_fltTicketVal.ToString()) & "," & Trim(m_fltWXVal.ToString()) & "," & Trim(m_fltALIVal.ToString()) & "," & Trim(m_fltSMVal.ToString()) & "," & Trim(m_fltOtherVal.ToString())
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(m_fltLtCashVal.ToString()) & "," & Trim(m_fltLtCreditVal.ToString()) & "," & Trim(m_fltLtVIPVal.ToString())
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & "," & Trim(m_fltLtHangVal.ToString()) & "," & Trim(m_fltLtTicketVal.ToString()) & "," & Trim(m_fltLtWXVal.ToString()) & "," & Trim(m_fltLtALIVal.ToString()) & "," & Trim(m_fltLtSMVal.ToString()) & "," & Trim(m_fltLtOtherVal.ToString())
        ' Remarks come from the live TextBox1 text, so edits made on the form are saved rather
        ' than the original m_strRemarks.
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & ",'" & Replace(Trim(m_strRunName), "'", "''") & "','" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "'"
        ' On success it logs the business-day range through WriteUsedInform, sets the update flag
        ' and closes. On failure it shows a message and stays open, and a retry is possible only
        ' while the countdown has not yet disabled Button1.
        If RunCommSql(mdlDataBase.sqlstr, True, False, False) = True Then
            Call WriteUsedInform("总台交班确认,营业日:" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & "至" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss"))
            m_blnUpdateFlag = True
            Me.Close()
        Else
            MsgBox("提交交班确认失败！", MsgBoxStyle.Exclamation, "提示")
        End If
        Exit Sub
L0:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape behaves like Button2. F1 behaves like Button1 only while Button1 is enabled, so the
    ''' countdown lock also applies to the keyboard.
    ''' </summary>
    Private Sub frmReportPayOtherEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
            Exit Sub
        End If
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Normalises the user filter and clears all header and value labels, then fills them. It also
    ''' sets up the buttons and timer according to the mode.
    ''' </summary>
    Private Sub frmReportPayOtherEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        m_strUserName = Trim(m_strUserName)
        If m_strUserName = "<所有>" Then
            m_strUserName = ""
        End If
        '--------------------------------------------------
        Me.LabelT1.Text = ""
        Me.LabelT2.Text = ""
        Me.LabelT3.Text = ""
        Me.LabelT4.Text = ""
        Me.LabelT5.Text = ""
        Me.LabelT6.Text = ""
        Me.LabelT7.Text = ""
        Me.LabelV1.Text = ""
        Me.LabelV2.Text = ""
        Me.LabelV3.Text = ""
        Me.LabelV4.Text = ""
        Me.LabelV5.Text = ""
        Me.LabelV6.Text = ""
        Me.LabelV7.Text = ""
        Me.LabelV8.Text = ""
        Me.LabelV9.Text = ""
        Me.LabelVA.Text = ""
        '交班对象变量
        If m_blnIsNewFlag Then
            ' LabelT1 and LabelT3 both show the end time; LabelT2 shows the start time.
            Me.LabelT1.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            Me.LabelT2.Text = m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
            Me.LabelT3.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            ' The operator label shows the logged-in user from main_ParamList, not m_strUserName.
            Me.LabelT4.Text = Trim(main_ParamList.m_strUserName)
            Me.LabelT5.Text = Trim(m_strRunName)
            Me.LabelT6.Text = ""
            Me.LabelT7.Text = ""
            '交班内容
            Me.LabelV1.Text = Trim(m_fltCashVal.ToString())
            Me.LabelV2.Text = Trim(m_fltCreditVal.ToString())
            Me.LabelV3.Text = Trim(m_fltVIPVal.ToString())
            Me.LabelV4.Text = Trim(m_fltHangVal.ToString())
            Me.LabelV5.Text = Trim(m_fltTicketVal.ToString())
            Me.LabelV8.Text = Trim(m_fltWXVal.ToString())
            Me.LabelV9.Text = Trim(m_fltALIVal.ToString())
            Me.LabelVA.Text = Trim(m_fltSMVal.ToString())
            Me.LabelV6.Text = Trim(m_fltOtherVal.ToString())
            ' The total is the sum of all nine current amounts. For example, cash 100, WeChat 50
            ' and the rest 0 show 150.
            Me.LabelV7.Text = Trim((m_fltCashVal + m_fltCreditVal + m_fltVIPVal + m_fltHangVal + m_fltTicketVal + m_fltWXVal + m_fltALIVal + m_fltSMVal + m_fltOtherVal).ToString())
            '接班内容
            Me.LabelG1.Text = Trim(m_fltLtCashVal.ToString())
            Me.LabelG2.Text = Trim(m_fltLtCreditVal.ToString())
            Me.LabelG3.Text = Trim(m_fltLtVIPVal.ToString())
            Me.LabelG4.Text = Trim(m_fltLtHangVal.ToString())
            Me.LabelG5.Text = Trim(m_fltLtTicketVal.ToString())
            Me.LabelG8.Text = Trim(m_fltLtWXVal.ToString())
            Me.LabelG9.Text = Trim(m_fltLtALIVal.ToString())
            Me.LabelGA.Text = Trim(m_fltLtSMVal.ToString())
            Me.LabelG6.Text = Trim(m_fltLtOtherVal.ToString())
            Me.LabelG7.Text = Trim((m_fltLtCashVal + m_fltLtCreditVal + m_fltLtVIPVal + m_fltLtHangVal + m_fltLtTicketVal + m_fltLtWXVal + m_fltLtALIVal + m_fltLtSMVal + m_fltLtOtherVal).ToString())
            '其他
            Me.Label13.Text = "等待确认时间 " & Trim(m_intLeaveTimes.ToString()) & " 秒"
            Me.Timer1.Enabled = True
            Me.Label13.Visible = True
            Me.Button3.Visible = False
            Me.Button1.Enabled = True
            Me.TextBox1.Text = Trim(m_strRemarks)
        Else
            Me.Timer1.Enabled = False
            Me.Label13.Visible = False
            Me.Button1.Enabled = False
            ' Button3 is enabled only for records not yet checked. Its visibility depends
            ' separately on the men_bar494 permission, so a permitted user sees it disabled on a
            ' checked record.
            If m_blnCheckFlag = False Then
                Me.Button3.Enabled = True
            Else
                Me.Button3.Enabled = False
            End If
            If GetUserLimits("men_bar494") = True Then
                Me.Button3.Visible = True
            Else
                Me.Button3.Visible = False
            End If
            Me.LabelT1.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            Me.LabelT2.Text = m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss")
            Me.LabelT3.Text = m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
            Me.LabelT4.Text = Trim(main_ParamList.m_strUserName)
            Me.LabelT5.Text = Trim(m_strRunName)
            If m_datCheckTime.Year = 1900 Then
                Me.LabelT6.Text = ""
            Else
                Me.LabelT6.Text = m_datCheckTime.ToString("yyyy-MM-dd HH:mm:ss")
            End If
            Me.LabelT7.Text = Trim(m_strCheckMan)
            '交班内容
            Me.LabelV1.Text = Trim(m_fltCashVal.ToString())
            Me.LabelV2.Text = Trim(m_fltCreditVal.ToString())
            Me.LabelV3.Text = Trim(m_fltVIPVal.ToString())
            Me.LabelV4.Text = Trim(m_fltHangVal.ToString())
            Me.LabelV5.Text = Trim(m_fltTicketVal.ToString())
            Me.LabelV8.Text = Trim(m_fltWXVal.ToString())
            Me.LabelV9.Text = Trim(m_fltALIVal.ToString())
            Me.LabelVA.Text = Trim(m_fltSMVal.ToString())
            Me.LabelV6.Text = Trim(m_fltOtherVal.ToString())
            Me.LabelV7.Text = Trim((m_fltCashVal + m_fltCreditVal + m_fltVIPVal + m_fltHangVal + m_fltTicketVal + m_fltWXVal + m_fltALIVal + m_fltSMVal + m_fltOtherVal).ToString())
            '接班内容
            Me.LabelG1.Text = Trim(m_fltLtCashVal.ToString())
            Me.LabelG2.Text = Trim(m_fltLtCreditVal.ToString())
            Me.LabelG3.Text = Trim(m_fltLtVIPVal.ToString())
            Me.LabelG4.Text = Trim(m_fltLtHangVal.ToString())
            Me.LabelG5.Text = Trim(m_fltLtTicketVal.ToString())
            Me.LabelG8.Text = Trim(m_fltLtWXVal.ToString())
            Me.LabelG9.Text = Trim(m_fltLtALIVal.ToString())
            Me.LabelGA.Text = Trim(m_fltLtSMVal.ToString())
            Me.LabelG6.Text = Trim(m_fltLtOtherVal.ToString())
            Me.LabelG7.Text = Trim((m_fltLtCashVal + m_fltLtCreditVal + m_fltLtVIPVal + m_fltLtHangVal + m_fltLtTicketVal + m_fltLtWXVal + m_fltLtALIVal + m_fltLtSMVal + m_fltLtOtherVal).ToString())
            '其他
            Me.TextBox1.Text = Trim(m_strRemarks)
        End If
        Exit Sub
L0:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Acts only in view mode and only while Button3 is enabled, then asks for confirmation. The
    ''' UPDATE records the check with the server's GETDATE() time and the current operator for the
    ''' row matching m_strListNo.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        If m_blnIsNewFlag = True Then Exit Sub
        If Me.Button3.Enabled = True Then
            If MsgBox("确实要审核本次交班记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "审核——提示") = MsgBoxResult.Yes Then
                mdlDataBase.sqlstr = "UPDATE TR_PayOther_List SET CheckFlag=1,CheckTime=GETDATE(),CheckMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE ListNo='" & Replace(Trim(m_strListNo), "'", "''") & "'"
                ' When the update fails, nothing is shown and the form stays open.
                If RunCommSql(mdlDataBase.sqlstr, True, False, False) = True Then
                    m_blnUpdateFlag = True
                    Me.Close()
                End If
            End If
        End If
        Exit Sub
L0:
        Call Err.Clear()
    End Sub

End Class
