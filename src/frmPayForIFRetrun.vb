''' <summary>
''' Refunds a scan-code payment for one consume-list row and books the refund as a negative payment
''' copied from that row. The caller sets m_strCBListNo and m_strMchBillNo before showing the form
''' and reads m_blnUpdateFlag afterwards. Load reads the order number and paid amount. The confirm
''' button checks the amount and fills the shared main_payItem. It then gets confirmation from
''' frmWXRefund or RunPayForDoWith, and only after a confirmed result does it insert the row and
''' close.
''' </summary>
Public Class frmPayForIFRetrun
    '扫码支付退款(微信支付的单号前加*，经微信支付退款frmWXRefund)：经支付服务确认后记一笔负数付款冲回原付款
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Passed through Val and CLng, so text that is not numeric queries ListNo 0.
    ''' </summary>
    Public m_strCBListNo As String
    Public m_strMchBillNo As String

    ''' <summary>
    ''' Stays empty if the row is missing or its Order_No is null.
    ''' </summary>
    Private m_strOrderNo As String = ""

    Private Sub frmPayForIFRetrun_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure is cleared silently, and labels keep whatever was set before it.
        On Error GoTo err_
        m_blnUpdateFlag = False
        LabelT1.Text = Trim(m_strMchBillNo)
        Dim lds As DataSet
        sqlstr = "SELECT Order_No,PayFor_Value FROM TR_Consume_List WHERE ListNo=" & CLng(Val(m_strCBListNo))
        lds = GetDateSet(sqlstr, True, False)
        If lds IsNot Nothing AndAlso lds.Tables.Count > 0 AndAlso lds.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(lds.Tables(0).Rows(0).Item("Order_No")) Then m_strOrderNo = Trim(lds.Tables(0).Rows(0).Item("Order_No"))
            If Not IsDBNull(lds.Tables(0).Rows(0).Item("PayFor_Value")) Then LabelT2.Text = Trim(lds.Tables(0).Rows(0).Item("PayFor_Value").ToString)
            TextBox1.Text = LabelT2.Text
        End If
        ' Without a merchant bill number or a positive paid amount, refunding stays disabled for
        ' the life of the form.
        If Trim(m_strMchBillNo).Length = 0 Or main_ParamList.StringToDouble(LabelT2.Text) <= 0 Then Button1.Enabled = False
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        ' F1 calls this handler directly, so the enabled check is repeated here.
        If Button1.Enabled = False Then Exit Sub
        Dim fltValue As Double = Math.Round(main_ParamList.StringToDouble(TextBox1.Text), 2)
        ' The refund may equal the paid amount but not exceed it.
        If fltValue <= 0 Or fltValue > main_ParamList.StringToDouble(LabelT2.Text) Then
            ShowTostMessage(Me, "退款金额必须大于0且不能超过支付金额！", 2000, True)
            TextBox1.Focus()
            Exit Sub
        End If
        If MsgBox("确实要退款 " & Trim(fltValue.ToString) & " 吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        ' Disabled so a second click or F1 cannot start another refund, and re-enabled on every
        ' failure path.
        Button1.Enabled = False
        Dim strKind As String = "扫码退款"
        Dim strBillNo As String = Trim(m_strMchBillNo)
        ' main_payItem is shared, so it is cleared to keep no field from an earlier payment.
        main_payItem.ClearAll()
        main_payItem.m_strItemName = "PMS退款"
        main_payItem.m_strOrderNo = m_strOrderNo
        main_payItem.m_strRemarks = main_ParamList.m_strCurrentChainName
        ' Amount in cents, for example 12.35 becomes 1235.
        main_payItem.m_lngPayForVal = CLng(fltValue * 100)
        main_payItem.m_strMchBillNo = Trim(m_strMchBillNo)
        If Mid(strBillNo, 1, 1) = "*" Then
            '微信支付(单号前加*)经微信支付退款确认，入账同扫码退款
            Dim frmWX As New frmWXRefund
            ' Every * is removed before the number is handed to frmWXRefund.
            frmWX.m_strMchBillNo = Replace(strBillNo, "*", "")
            frmWX.m_lngFreeTotle = CLng(main_ParamList.StringToDouble(LabelT2.Text) * 100)
            frmWX.m_lngFreeRet = main_payItem.m_lngPayForVal
            frmWX.ShowDialog()
            ' Its fields are still read after Dispose because they are plain fields, not controls.
            frmWX.Dispose()
            If frmWX.m_blnUpdateFlag = False Then
                Button1.Enabled = True
                Exit Sub
            End If
            strKind = "微信退款"
            strBillNo = "*" & Trim(frmWX.m_strMchBillNoNew) & "*"
            ' Forced to 1 so the booking below runs for a confirmed WeChat refund.
            main_payItem.m_intReturnID = 1
        Else
            RunPayForDoWith()
        End If
        If main_payItem.m_intReturnID = 1 Then
            ' The copy keeps order, room and payment type, but price, count and value are zero and
            ' PayFor_Value is negative, so it offsets the original payment.
            sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,"
            sqlstr = sqlstr & "Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,"
            sqlstr = sqlstr & "Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo) "
            sqlstr = sqlstr & "SELECT Order_No,BListNo,OrigBListNo,Room_No,'" & GetServerDate().ToString("yyyy-MM-dd HH:mm:ss") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "',Item_No,Item_Name,Item_Spell,"
            ' The invariant culture keeps a dot decimal separator in the SQL, for example -12.35.
            sqlstr = sqlstr & "Item_Type,Item_Unite,0,0,0,Item_State,PayFor_Type," & Trim((-fltValue).ToString(System.Globalization.CultureInfo.InvariantCulture))
            sqlstr = sqlstr & ",'" & Replace(strKind & ",商户单号:[/" & strBillNo & "/]", "'", "''") & "',Credit_Flag,0,0,0,0,0,0,0,0,'',0,'' FROM TR_Consume_List WHERE ListNo=" & CLng(Val(m_strCBListNo))
            ' The refund has already gone through, so a failed insert only warns, and the form
            ' still logs, flags success and closes.
            If RunCommSql(sqlstr, True, False, False) = False Then
                MsgBox(strKind & "成功，酒店软件退款入账异常！请核实后手动入账！", MsgBoxStyle.Exclamation, "提示")
            End If
            WriteUsedInform(strKind & "," & m_strOrderNo & ",金额:" & Trim(fltValue.ToString) & ",商户号:" & strBillNo)
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        ElseIf main_payItem.m_intReturnID = 2 Then
            MsgBox("未找到支付服务系统！", MsgBoxStyle.Exclamation, "提示——退款失败")
        Else
            MsgBox("支付服务未确认退款！", MsgBoxStyle.Exclamation, "提示——退款失败")
        End If
        Button1.Enabled = True
        Exit Sub
err_:
        ' Errors are discarded without a message, and the button is re-enabled for another try.
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmPayForIFRetrun_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
