Partial Public Class frmConsumeEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    '会员补单
    Private m_blnHaveVoucherFlag As Boolean

    Private Function SaveScoreVIPReckon() As Boolean
        On Error GoTo err_
        SaveScoreVIPReckon = False
        If m_blnIsNewFlag = True Then
            Dim strName As String
            Dim strItem As String
            Dim fltVal1, fltVal2, fltVal3, fltPayForVal As Double
            strName = Trim(TextBox1.Text)
            strItem = Trim(TextBox2.Text)
            If strName.Length = 0 Or strItem.Length = 0 Then
                MsgBox("请选择要入账的项目信息！", MsgBoxStyle.Exclamation + vbOKOnly, "提示")
                Return SaveScoreVIPReckon
            End If
            fltPayForVal = Math.Round(main_ParamList.StringToDouble(TextBox8.Text), 2)
            m_fltPayForVal = fltPayForVal
            If m_blnShowPayFor = True Then
                If fltPayForVal = 0 Then
                    MsgBox("请输入付款金额！", MsgBoxStyle.Exclamation + vbOKOnly, "提示")
                    If TextBox8.Enabled = True And ItemPanelB.Visible = True Then TextBox8.Focus()
                    Return SaveScoreVIPReckon
                End If
            End If
            fltVal1 = Math.Round(main_ParamList.StringToDouble(TextBox5.Text), 2)
            fltVal2 = Math.Round(main_ParamList.StringToDouble(TextBox6.Text), 2)
            '入账金额
            fltVal3 = Math.Round(main_ParamList.StringToDouble(TextBox7.Text), 2)
            If fltVal1 < 0 Then
                If TextBox6.Enabled = True Then
                    MsgBox("单价不能为负数,数量可以为负数！请重新输入！", MsgBoxStyle.Exclamation + vbOKOnly, "提示")
                    Return SaveScoreVIPReckon
                End If
            End If

            If m_blnShowSocre = True Then
                If Not main_ParamList.m_blnScoreAddCanNotValue Then
                    If fltVal3 = 0 Then
                        MsgBox("入账金额不能为零,请输入相应入账信息！", MsgBoxStyle.Exclamation + vbOKOnly, "提示")
                        If TextBox5.Enabled = True Then
                            TextBox5.SelectAll()
                            TextBox5.Focus()
                            Return SaveScoreVIPReckon
                        ElseIf TextBox6.Enabled = True Then
                            TextBox6.SelectAll()
                            TextBox6.Focus()
                        End If
                        Return SaveScoreVIPReckon
                    End If
                ElseIf fltVal3 = 0 Then
                    If MsgBox("入账金额为零,是否继续入账！", MsgBoxStyle.Question + vbYesNo, "提示") <> MsgBoxResult.Yes Then
                        If TextBox5.Enabled = True Then
                            TextBox5.SelectAll()
                            TextBox5.Focus()
                            Return SaveScoreVIPReckon
                        ElseIf TextBox6.Enabled = True Then
                            TextBox6.SelectAll()
                            TextBox6.Focus()
                        End If
                        Return SaveScoreVIPReckon
                    End If
                End If
            End If
            If m_blnShowPayFor = True And m_blnShowSocre = True Then
                If fltVal3 <> fltPayForVal Then
                    MsgBox("入账金额和付款金额不一致,不能保存！", MsgBoxStyle.Exclamation + vbOKOnly, "提示")
                    Return SaveScoreVIPReckon
                End If
            End If
            If fltVal3 < 0 Then
                If Not GetUserLimits("men_bar366") Then
                    MsgBox("您没有负数入账的权限[费用],不能保存！", MsgBoxStyle.Exclamation, "提示")
                    Return SaveScoreVIPReckon
                End If
            End If
            If fltPayForVal < 0 Then
                If Not GetUserLimits("men_bar367") Then
                    MsgBox("您没有负数入账的权限[付款],不能保存！", MsgBoxStyle.Exclamation, "提示")
                    Return SaveScoreVIPReckon
                End If
            End If
            Dim strRemark As String
            strRemark = "[" & Trim(m_strRoomNo) & "]," & Trim(TextBox2.Text) & ",数量:" & Trim(fltVal2.ToString) & ",单价:" & Trim(fltVal1.ToString)
            If Trim(TextBox10.Text).Length > 0 Then
                strRemark = strRemark & "," & Trim(TextBox10.Text)
            End If
            Dim blnUpdateFlag As Boolean
            blnUpdateFlag = False
            If m_strRoomNo <> "主单" Then
                sqlstr = "SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND ListNo=" & m_strBListNo & " AND Room_No='" & Replace(m_strRoomNo, "'", "''") & "'"
                If Not (mds Is Nothing) Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not (mds Is Nothing) Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0)("ListNo")) Then
                                If mds.Tables(0).Rows(0)("ListNo") > 0 Then
                                    blnUpdateFlag = True
                                End If
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                If blnUpdateFlag = False Then
                    MsgBox("没有您选择住房信息,请确认房间是否登记单据！" & vbCrLf & "单号:" & m_strOrderNo & vbCrLf & "房号:" & m_strRoomNo & vbCrLf & "该房间可能已经换房、联房、删除排房或取消订单,请确认！", MsgBoxStyle.Exclamation + vbOKOnly, "提示")
                    Return SaveScoreVIPReckon
                End If
            End If

            If MsgBox("确实要提交会员补单吗？ 此费用将从 会员号" & m_strVIPSubNo & " 账户中扣除！", MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then

                sqlstr = "EXECUTE TR_VIPAddScoreValReckonItem '" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Replace(Trim(m_strVIPSubNo), "'", "''") & "','" & Replace(strName, "'", "''") & "',"
                sqlstr = sqlstr & Trim(fltVal1.ToString) & "," & Trim(fltVal2.ToString) & "," & Trim(fltVal3.ToString) & ",'" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
                sqlstr = sqlstr & ",'" & Replace(m_strRoomNo, "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(strRemark, "'", "''") & "','" & Replace(Trim(m_strBListNo), "'", "''") & "'"

                If RunCommSql(sqlstr, True, False, False) = True Then
                    WriteUsedInform("会员补单:会员号:" & m_strVIPSubNo & ",单号" & m_strOrderNo & ",房号:" & strRemark)
                    Return True
                End If

            End If
        End If
        Return SaveScoreVIPReckon
err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + vbOKOnly, "错误报告")
        Err.Clear()
    End Function

    '购物卷
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo err_
        If Not Button6.Enabled Then Exit Sub
        Button6.Enabled = False
        Button1.Enabled = False
        Dim blnUpdateFlag As Boolean
        Dim strListNo, strRemarks As String
        Dim fltVouVal As Double
        strListNo = ""
        strRemarks = ""
        fltVouVal = 0
        blnUpdateFlag = False
        Dim frmchinese As New frmVoucherPayFor
        frmchinese.m_strDefSubNo = m_strVIPSubNo
        frmchinese.ShowDialog()
        If frmchinese.m_blnUpdateFlag = True Then
            strListNo = frmchinese.m_strVListNo
            strRemarks = frmchinese.m_strRemarks
            fltVouVal = frmchinese.m_fltSumVal
            blnUpdateFlag = True
        End If
        frmchinese.Dispose()
        frmchinese = Nothing
        If blnUpdateFlag = True Then
            If m_blnHaveVoucherFlag = False Then
                ComboBox1.Items.Add("电子券")
                m_blnHaveVoucherFlag = True
            End If
            ComboBox1.Text = "电子券"
            TextBox8.Text = Trim(fltVouVal.ToString)
            TextBox10.Text = strRemarks
            CheckBox3.Checked = False
            Dim strIDs() As String = strListNo.Split(","c)
            For intIdx As Integer = 0 To strIDs.Length - 1
                strIDs(intIdx) = CLng(Trim(strIDs(intIdx))).ToString
            Next
            strListNo = String.Join(" OR ListNo=", strIDs)
            If SaveScoreInform(False) Then
                sqlstr = "UPDATE TR_Vouchers_Item SET Item_State=2,UsedTime=GETDATE(),UsedMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
                sqlstr = sqlstr & ",Remarks='使用账单:" & Replace(Trim(m_strOrderNo), "'", "''") & "',OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "' WHERE (ListNo=" & strListNo & ")"
                If RunCommSql(sqlstr, True, False, False) = False Then
                    If RunCommSql(sqlstr, True, False, False) = False Then
                        MsgBox("电子券状态更新失败,请手工核销电子券！", MsgBoxStyle.Exclamation + vbOKOnly, "提示")
                    End If
                End If
                If m_strListNo.Length > 0 Then
                    '判断是否显示报账信息
                    If Button4.Visible = True Then
                        If main_ParamList.m_blnPrepayAutoShowFlag Then
                            If main_ParamList.GetPayForTypeAutoPrint(Trim(ComboBox1.Text)) = True Then
                                Button4_Click(sender, e)
                            End If

                        End If
                    End If
                End If
                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If
        End If
        Button1.Enabled = True
        Button6.Enabled = True
        Exit Sub
err_:
        Button1.Enabled = True
        Button6.Enabled = True
        Err.Clear()
    End Sub

    '新增挂账
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error GoTo err_
        If Not Button7.Enabled Then Exit Sub
        Button7.Enabled = False
        Button1.Enabled = False
        Dim blnUpdateFlag As Boolean
        Dim fltTmp As Double
        Dim strListNo, strRemarks As String
        strListNo = ""
        strRemarks = ""

        blnUpdateFlag = False
        fltTmp = main_ParamList.StringToDouble(TextBox8.Text)
        If fltTmp = 0 Then
            ShowTostMessage(Me, "请输入要挂账的金额！", 2000, True)
            Button1.Enabled = True
            Button7.Enabled = True
            Exit Sub
        End If
        Dim frmchinese As New frmCustomSelList
        frmchinese.m_strDefText = Trim(m_strDefCustomNo)
        frmchinese.ShowDialog()
        If frmchinese.m_blnUpdateFlag = True Then
            strListNo = Trim(frmchinese.m_strSelCustomNo)
            strRemarks = Trim(frmchinese.m_strSelListNo)
            If frmchinese.m_strSelCustomPswd.Length > 0 Then
                Dim frmMain As New frmCustomPswdCheck
                frmMain.m_blnIsCheckInFlag = False
                frmMain.m_fltDoWithValue = fltTmp
                frmMain.m_blnSelCanHangFlag = frmchinese.m_blnSelCanHangFlag
                frmMain.m_fltSelLimitValue = frmchinese.m_fltSelLimitValue
                frmMain.m_fltSelSumHangVal = frmchinese.m_fltSelSumHangVal
                frmMain.m_fltSelSumScoreVal = frmchinese.m_fltSelSumScoreVal
                frmMain.m_strSelCustomNo = frmchinese.m_strSelCustomNo
                frmMain.m_strSelCustomName = frmchinese.m_strSelCustomName
                frmMain.m_strSelCustomPswd = frmchinese.m_strSelCustomPswd
                frmMain.m_strSelCustomType = frmchinese.m_strSelCustomType
                frmMain.m_strSelRemarks = frmchinese.m_strSelRemarks

                frmMain.ShowDialog()
                If frmMain.m_blnUpdateFlag = True Then blnUpdateFlag = True
                frmMain.Dispose()
                frmMain = Nothing
            Else
                If JudgeCustomCanHangReckon(frmchinese.m_blnSelCanHangFlag, frmchinese.m_fltSelLimitValue, frmchinese.m_fltSelSumHangVal, fltTmp) = True Then
                    blnUpdateFlag = True
                End If
            End If
        End If
        frmchinese.Dispose()
        frmchinese = Nothing
        If blnUpdateFlag = True Then
            ComboBox1.Items.Add("挂账")
            ComboBox1.Text = "挂账"
            CheckBox3.Checked = False
            If SaveScoreInform(False) Then
                sqlstr = "EXECUTE TR_SaveHangPayFor '" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Replace(Trim(m_strOrderNo), "'", "''") & "'," & m_strListNo & "," & Trim(fltTmp.ToString) & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'," & strRemarks & ",'" & Replace(Trim(TextBox10.Text), "'", "''") & "','" & Replace(Trim(LabelT1.Text), "'", "''") & "'"

                If RunCommSql(sqlstr, True, False, False) = True Then
                Else
                    If RunCommSql(sqlstr, True, False, False) = False Then '执行第二次
                        MsgBox("挂账信息保存失败,请手工补录挂账！", MsgBoxStyle.Exclamation + vbOKOnly, "提示")
                    End If
                End If
                If m_strListNo.Length > 0 Then
                    If Button4.Visible = True Then
                        If main_ParamList.m_blnPrepayAutoShowFlag Then
                            If main_ParamList.GetPayForTypeAutoPrint(Trim(ComboBox1.Text)) = True Then
                                Button4_Click(sender, e)
                            End If
                        End If
                    End If
                End If
                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If
        End If
        Button1.Enabled = True
        Button7.Enabled = True
        Exit Sub
err_:
        Button1.Enabled = True
        Button7.Enabled = True
        Err.Clear()
    End Sub


    '第三方支付
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error GoTo err_
        If Not Button8.Enabled Then Exit Sub
        Button8.Enabled = False
        Button1.Enabled = False

        Dim blnUpdateFlag As Boolean
        Dim fltTmp As Double
        Dim strTradeNo As String
        Dim strBillNo As String
        blnUpdateFlag = False
        fltTmp = main_ParamList.StringToDouble(TextBox8.Text)
        If fltTmp <= 0 Then
            ShowTostMessage(Me, "请输入要支付的金额！", 2000, True)
            Button1.Enabled = True
            Button8.Enabled = True
            Exit Sub
        End If
        strBillNo = "" : strTradeNo = ""
        main_payItem.ClearAll()
        If m_blnShowSocre = True And m_blnShowPayFor = True Then
            main_payItem.m_strItemName = "PMS商品现付"
        Else
            main_payItem.m_strItemName = "PMS预付款"
        End If
        main_payItem.m_strOrderNo = m_strOrderNo
        main_payItem.m_strRemarks = main_ParamList.m_strCurrentChainName
        main_payItem.m_lngPayForVal = CLng(fltTmp * 100)

        main_payItem.m_strMchBillNo = ""
        RunPayForDoWith()
        If main_payItem.m_intReturnID = 1 Then
            strBillNo = main_payItem.m_strReturnText
            strTradeNo = main_payItem.m_strTradeTypeName
            blnUpdateFlag = True
        ElseIf main_payItem.m_intReturnID = 2 Then
            MsgBox("未找到支付服务系统！", MsgBoxStyle.Exclamation + vbOKOnly, "提示-支付失败")
        End If

        If blnUpdateFlag = True Then
            ComboBox1.Items.Add("扫码支付")
            ComboBox1.Text = "扫码支付"
            CheckBox3.Checked = False

            If Trim(TextBox10.Text).Length > 0 Then
                TextBox10.Text = TextBox10.Text & ",商户单号:[/" & strBillNo & "/]," & strTradeNo
            Else
                TextBox10.Text = "商户单号:[/" & strBillNo & "/]," & strTradeNo
            End If
            If SaveScoreInform(True) Then
                If m_strListNo.Length > 0 Then
                    If Button4.Visible = True Then
                        Button4.Tag = "1"
                        If main_ParamList.m_blnPrepayAutoShowFlag Then
                            If main_ParamList.GetPayForTypeAutoPrint(Trim(ComboBox1.Text)) = True Then
                                Button4_Click(sender, e)
                            End If
                        End If
                    ElseIf Button3.Visible = True Then
                        If main_ParamList.m_blnScoreAutoShowPrintFlag Then
                            Button3_Click(sender, e)
                        End If
                    End If
                End If
                m_blnUpdateFlag = True
                Me.Close()
                Exit Sub
            End If
            '已扫码收款但未入账：扫码支付按钮保持禁用，防止重复收款；保存按钮仍可按扫码支付入账
            MsgBox("请注意，扫码支付成功(商户单号:" & strBillNo & ")，但是酒店软件里的账目未能入账，请核实后手动入账！", MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Exit Sub
        End If
        Button1.Enabled = True
        Button8.Enabled = True
        Exit Sub
err_:
        Button1.Enabled = True
        Button8.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error GoTo err_
        Dim blnUpdateFlag As Boolean
        blnUpdateFlag = False
        Dim frmchinese As New frmPayForIFRetrun
        frmchinese.m_strCBListNo = m_strListNo
        frmchinese.m_strMchBillNo = Trim(m_strBarCodePayBillNo)

        frmchinese.ShowDialog()
        If frmchinese.m_blnUpdateFlag = True Then
            blnUpdateFlag = True
        End If
        frmchinese.Dispose()
        frmchinese = Nothing

        If blnUpdateFlag = True Then
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub
    '自动生成挂账明细
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_
        ButtonX1.Enabled = False
        If MsgBox("确实要生成协议客户挂账明细账吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            ButtonX1.Enabled = True
            Exit Sub
        End If
        Dim blnUpdateFlag As Boolean
        Dim strListNo As String
        Dim fltValTemp As Double
        Dim strRemarks As String

        fltValTemp = main_ParamList.StringToDouble(TextBox8.Text)
        strRemarks = "[" & Trim(LabelT1.Text) & "],预付款," & "挂账" & Trim(fltValTemp.ToString)
        blnUpdateFlag = False

        strListNo = ""
        Dim frmchinese As New frmCustomSelList
        frmchinese.m_strDefText = Trim(m_strDefCustomNo)
        frmchinese.ShowDialog()
        If frmchinese.m_blnUpdateFlag = True Then
            strListNo = Trim(frmchinese.m_strSelListNo)
            blnUpdateFlag = True
        End If
        frmchinese.Dispose()
        frmchinese = Nothing
        If strListNo.Length > 0 And blnUpdateFlag = True Then
            blnUpdateFlag = False
            sqlstr = "EXECUTE TR_SaveHangPayFor '" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Replace(Trim(m_strOrderNo), "'", "''") & "'," & m_strListNo
            sqlstr = sqlstr & "," & Trim(fltValTemp.ToString) & ",'" & Replace(Trim(LabelT5.Text), "'", "''") & "'," & strListNo
            sqlstr = sqlstr & ",'" & Replace(strRemarks, "'", "''") & "','" & Replace(Trim(LabelT1.Text), "'", "''") & "'"

            If RunCommSql(sqlstr, True, False, False) = True Then
                blnUpdateFlag = True
            Else
                ShowTostMessage(Me, "网络卡顿,请稍后...", 500, True)
                System.Threading.Thread.Sleep(3000)
                If RunCommSql(sqlstr, True, False, False) = True Then
                    blnUpdateFlag = True
                End If
            End If
            If blnUpdateFlag = True Then
                Dim lngDubtListNo As Long
                lngDubtListNo = GetHangDubtListNo()
                If lngDubtListNo > 0 Then
                    sqlstr = "UPDATE TR_Custom_Dubt_List SET TradeTime='" & Replace(LabelT4.Text, "'", "''") & "' " & _
                             "WHERE ListNo=" & Trim(lngDubtListNo.ToString)

                    RunCommSql(sqlstr, True, False, False)
                    ShowTostMessage(Me, "已经生成协议客户挂账明细", 1000, True)
                    ButtonX1.Visible = False
                Else
                    ButtonX1.Enabled = True
                End If
            Else
                ButtonX1.Enabled = True
            End If
        Else
            ButtonX1.Enabled = True
        End If
        Exit Sub
err_:
        ButtonX1.Enabled = True
        Err.Clear()
    End Sub

    '入账备注修改查看
    Private Sub ButtonC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonC.Click
        On Error GoTo err_
        Dim frmMain As New frmConsumeEditSub
        frmMain.m_strListNo = Me.m_strListNo
        frmMain.ShowDialog()
        If frmMain.m_blnUpdateFlag = True Then
            If frmMain.m_intTypeID = 1 Then
                If frmMain.m_blnTypeVal = True Then
                    CheckBox0.Checked = True
                Else
                    CheckBox0.Checked = False
                End If
            ElseIf frmMain.m_intTypeID = 2 Then
                If frmMain.m_blnTypeVal = True Then
                    CheckBox1.Checked = True
                Else
                    CheckBox1.Checked = False
                End If
            End If
        End If
        frmMain.Dispose()
        frmMain = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    '房吧项目更改
    Private Sub Button10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error GoTo err_
        If MsgBox("确实要将该项目更改为已结账状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "UPDATE TR_Consume_List SET Item_State='已结',CheckOk=1 WHERE ListNo=" & m_strListNo & " And CheckOk<>1"
            If RunCommSql(sqlstr, True, False, False) = True Then
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

End Class
