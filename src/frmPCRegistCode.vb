' Registers a workstation with a 60-character key, or files an authorization request for it, and
' writes the result to TR_WorkPC_List. Load picks the serial number, where an override longer than
' 10 characters replaces the locked one, and caches the server date. Button1 checks the key
' against that serial and date, then inserts the row or updates its PCSerialCode. Button3 inserts
' a row with an empty code and the typed memo. m_blnUpdateFlag turns True only after a successful
' registration, so a caller can read it once the form closes.
Imports DevComponents.DotNetBar
Public Class frmPCRegistCode
    ''' <summary>
    ''' Reset to False on load, and set True only when Button1's database write succeeds.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Replaces the locked serial only when its trimmed length exceeds 10, so shorter values,
    ''' including empty, have no effect.
    ''' </summary>
    Public m_strDefPCSerNo As String = ""
    Dim m_datServerDay As Date
    ''' <summary>
    ''' Escape closes the form, and F1 runs registration only while Button1 is enabled.
    ''' </summary>
    Private Sub frmPCRegistCode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                Call Button2_Click(sender, e)
            Case Keys.F1
                If Button1.Enabled Then Call Button1_Click(sender, e)
        End Select
    End Sub

    Private Sub frmPCRegistCode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = Trim(main_ParamList.m_strLockPCSerialNo)
        TextBox2.Text = ""
        TextBox3.Text = ""
        Me.m_strDefPCSerNo = Trim(m_strDefPCSerNo)
        ' With an override serial the request button is disabled, because Button3 always files the
        ' locked serial.
        If Me.m_strDefPCSerNo.Length > 10 Then
            TextBox1.Text = Me.m_strDefPCSerNo
            Button3.Enabled = False
        Else
            Button3.Enabled = True
        End If
        ' The server date, not the local clock, is the reference for Button1's expiry check.
        m_datServerDay = GetServerDate()
        m_blnUpdateFlag = False
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to ErrorDeal, which clears it without showing anything.
        On Error GoTo ErrorDeal
        Dim strMemo As String
        Dim strPCNo As String
        Dim strKey As String
        Dim strInPCNoAndEndDay As String
        Dim strPCNoAndEndDay As String
        Dim datEndDay As Date

        strMemo = Trim(TextBox3.Text)
        strPCNo = Trim(main_ParamList.m_strLockPCSerialNo)
        If Me.m_strDefPCSerNo.Length > 10 Then strPCNo = Me.m_strDefPCSerNo
        strKey = Trim(TextBox2.Text)
        ' After trimming, the key must be exactly 60 characters, so 59 or 61 stops here with focus
        ' back on the key box.
        If strKey.Length <> 60 Then
            MsgBox("注册号输入不正确,注册号长度不满足！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Exit Sub
        End If

        strInPCNoAndEndDay = GetEncryptStr(strPCNo)
        strPCNoAndEndDay = ""
        ' The default end day is 1900-01-01, and if nothing replaces it, the expiry check below
        ' rejects the key.
        datEndDay = "1900-01-01"
        ' A False result is reported as a wrong registration number.
        If GetPCNoAndEndDayFromKey(strKey, strPCNoAndEndDay, datEndDay) Then
            ' The value taken from the key must equal GetEncryptStr of this machine's serial, so a
            ' key made for another serial is rejected.
            If strInPCNoAndEndDay <> strPCNoAndEndDay Then
                MsgBox("注册号错误！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            ' Only the dates are compared, so a key ending today is still accepted.
            If datEndDay.Date < m_datServerDay.Date Then
                MsgBox("对不起,该注册号已过期！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If

            ' This one batch inserts a full row if the serial is unknown, and otherwise overwrites
            ' only the stored key, leaving the memo and other columns unchanged.
            sqlstr = "IF NOT EXISTS(SELECT ListNo FROM TR_WorkPC_List WHERE PCSerialNo='" & strPCNo.Replace("'", "''") & "')"
            sqlstr += " INSERT INTO TR_WorkPC_List(Chain_No,Chain_Name,TradeTime,PCSerialNo,PCSerialCode,LastInTime,LastInIP,LastInName,LastOutTime,Remarks)"
            sqlstr += " VALUES('" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & Trim(main_ParamList.m_strCurrentChainName).Replace("'", "''") & "',GETDATE(),'" & strPCNo.Replace("'", "''") & "'"
            sqlstr += ",'" & strKey.Replace("'", "''") & "',GETDATE(),'" & Trim(main_ParamList.m_strComputerIp).Replace("'", "''") & "','" & Trim(main_ParamList.m_strUserName).Replace("'", "''") & "',GETDATE(),'" & Trim(strMemo).Replace("'", "''") & "')"
            sqlstr += " ELSE UPDATE TR_WorkPC_List SET PCSerialCode='" & strKey.Replace("'", "''") & "' WHERE PCSerialNo='" & strPCNo.Replace("'", "''") & "'"
            If RunCommSql(sqlstr, True, False, False) Then
                MsgBox("已成功授权注册！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                m_blnUpdateFlag = True
                Me.Close()
            End If
        Else
            MsgBox("注册号错误！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        Exit Sub
ErrorDeal:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo ErrorDeal
        Dim strPCNo As String
        Dim strMemo As String

        strMemo = Trim(TextBox3.Text)
        strPCNo = Trim(main_ParamList.m_strLockPCSerialNo)
        ' An empty memo blocks the request.
        If strMemo.Length = 0 Then
            ShowTostMessage(Me, "请输入说明内容！", 3000, True)
            Exit Sub
        End If
        If MsgBox("确实要提交授权申请吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' The request row is inserted only when no row for this serial exists, and when one
            ' does, the batch writes nothing.
            sqlstr = "IF NOT EXISTS(SELECT ListNo FROM TR_WorkPC_List WHERE PCSerialNo='" & strPCNo.Replace("'", "''") & "')"
            sqlstr += " INSERT INTO TR_WorkPC_List(Chain_No,Chain_Name,TradeTime,PCSerialNo,PCSerialCode,LastInTime,LastInIP,LastInName,LastOutTime,Remarks)"
            sqlstr += " VALUES('" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & Trim(main_ParamList.m_strCurrentChainName).Replace("'", "''") & "',GETDATE(),'" & strPCNo.Replace("'", "''") & "'"
            sqlstr += ",'',GETDATE(),'" & Trim(main_ParamList.m_strComputerIp).Replace("'", "''") & "','" & Trim(main_ParamList.m_strUserName).Replace("'", "''") & "',GETDATE(),'" & Trim(strMemo).Replace("'", "''") & "')"
            If RunCommSql(sqlstr, True, False, False) Then
                MsgBox("已成功提交授权请求,请等待授权后再使用！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                Me.Close()
            End If
        End If
        Exit Sub
ErrorDeal:
        Err.Clear()
    End Sub
End Class
