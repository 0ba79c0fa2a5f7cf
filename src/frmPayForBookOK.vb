Public Class frmPayForBookOK
    '扫码预授完成：经支付服务确认后把预授权记录置为已完成(StateFlag=1)
    Public m_blnUpdateFlag As Boolean
    Public m_strMchBillNo As String
    Public m_strPBListNo As String

    Private m_strOrderNo As String = ""

    Private Sub frmPayForBookOK_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        m_blnUpdateFlag = False
        LabelT1.Text = Trim(m_strMchBillNo)
        Dim lds As DataSet
        sqlstr = "SELECT OrderNo,CreditVal FROM TR_RoomCreditPre_List WHERE ListNo=" & CLng(Val(m_strPBListNo)) & " AND StateFlag=0"
        lds = GetDateSet(sqlstr, True, False)
        If lds IsNot Nothing AndAlso lds.Tables.Count > 0 AndAlso lds.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(lds.Tables(0).Rows(0).Item("OrderNo")) Then m_strOrderNo = Trim(lds.Tables(0).Rows(0).Item("OrderNo"))
            If Not IsDBNull(lds.Tables(0).Rows(0).Item("CreditVal")) Then LabelT2.Text = Trim(lds.Tables(0).Rows(0).Item("CreditVal").ToString)
            TextBox1.Text = LabelT2.Text
        Else
            Button1.Enabled = False
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        If Button1.Enabled = False Then Exit Sub
        Dim fltValue As Double = Math.Round(main_ParamList.StringToDouble(TextBox1.Text), 2)
        If fltValue <= 0 Or fltValue > main_ParamList.StringToDouble(LabelT2.Text) Then
            ShowTostMessage(Me, "完成金额必须大于0且不能超过预授金额！", 2000, True)
            TextBox1.Focus()
            Exit Sub
        End If
        Button1.Enabled = False
        main_payItem.ClearAll()
        main_payItem.m_strItemName = "PMS预授完成"
        main_payItem.m_strOrderNo = m_strOrderNo
        main_payItem.m_strRemarks = main_ParamList.m_strCurrentChainName
        main_payItem.m_lngPayForVal = CLng(fltValue * 100)
        main_payItem.m_strMchBillNo = Trim(m_strMchBillNo)
        RunPayForDoWith()
        If main_payItem.m_intReturnID = 1 Then
            sqlstr = "UPDATE TR_RoomCreditPre_List SET StateFlag=1,FinishVal=" & Trim(fltValue.ToString(System.Globalization.CultureInfo.InvariantCulture)) & " WHERE ListNo=" & CLng(Val(m_strPBListNo))
            If RunCommSql(sqlstr, True, False, False) = False Then
                MsgBox("请注意，扫码预授完成成功，但是酒店软件里的预授权状态未能改变，请核实后手动调整！", MsgBoxStyle.Exclamation, "提示")
            End If
            WriteUsedInform("扫码预授完成," & m_strOrderNo & ",金额:" & Trim(fltValue.ToString) & ",商户号:" & Trim(m_strMchBillNo))
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        ElseIf main_payItem.m_intReturnID = 2 Then
            MsgBox("未找到支付服务系统！", MsgBoxStyle.Exclamation, "提示——预授完成失败")
        Else
            MsgBox("支付服务未确认完成，预授权未完成！", MsgBoxStyle.Exclamation, "提示——预授完成失败")
        End If
        Button1.Enabled = True
        Exit Sub
err_:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmPayForBookOK_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
