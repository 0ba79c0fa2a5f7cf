' Builds the text lines of a receipt-style print preview in ListViewP from values already shown on
' the form. A header gives the DateTime1–DateTime2 range, the operator from ComboBox1, the current
' time and the logged-in user name. Four blocks of nine lines each are then copied out of
' ListView0, one line per payment type. When either CheckBox1 or CheckBox4 is ticked, a member and
' agreement-customer section is appended from ListView3. ListView0 and ListView3 must already be
' filled before this runs, because this code only reads them.
Partial Public Class frmReportPayOther
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds the preview from scratch. Every line is a single-column ListViewP item, and "--"
    ''' and "-*-" items are separator markers placed between the content lines.
    ''' </summary>
    Private Sub RefreshPOSPrintView()
        ' Any runtime error jumps to Err, which clears it and exits. ListViewP is then left with
        ' only the lines added before the failure, for example when ListView0 has fewer than nine
        ' rows.
        On Error GoTo Err
        ' Clearing first means repeated calls replace the preview rather than append to it.
        ListViewP.Items.Clear()

        ListViewP.Items.Add("开始时间：" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss"))
        ListViewP.Items.Add("结束时间：" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss"))

        ListViewP.Items.Add("操 作 员：" & Trim(ComboBox1.Text))
        ListViewP.Items.Add("打印时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss"))
        ListViewP.Items.Add("打 印 人：" & Trim(main_ParamList.m_strUserName))

        ListViewP.Items.Add("--")

        ' The first block pairs each ListView0 row's own text with its SubItems(1) value for rows
        ' 0 to 8. The padding after the full-width colon differs from row to row.
        ListViewP.Items.Add(ListView0.Items(0).Text & "：  " & Trim(ListView0.Items(0).SubItems(1).Text))
        ListViewP.Items.Add(ListView0.Items(1).Text & "：" & Trim(ListView0.Items(1).SubItems(1).Text))
        ListViewP.Items.Add(ListView0.Items(2).Text & "：" & Trim(ListView0.Items(2).SubItems(1).Text))
        ListViewP.Items.Add(ListView0.Items(3).Text & "：  " & Trim(ListView0.Items(3).SubItems(1).Text))
        ListViewP.Items.Add(ListView0.Items(4).Text & "：" & Trim(ListView0.Items(4).SubItems(1).Text))
        ListViewP.Items.Add(ListView0.Items(5).Text & "：  " & Trim(ListView0.Items(5).SubItems(1).Text))
        ListViewP.Items.Add(ListView0.Items(6).Text & "：  " & Trim(ListView0.Items(6).SubItems(1).Text))
        ListViewP.Items.Add(ListView0.Items(7).Text & "：  " & Trim(ListView0.Items(7).SubItems(1).Text))
        ListViewP.Items.Add(ListView0.Items(8).Text & "：  " & Trim(ListView0.Items(8).SubItems(1).Text))
        ListViewP.Items.Add("-*-")

        ' The next three blocks reuse the same nine rows with other column pairs. The row index
        ' picks the payment suffix: cash, credit card, member card, on account, voucher, WeChat,
        ' Alipay, scan-to-pay, other. ListView0's row order must therefore match this order.
        ListViewP.Items.Add(ListView0.Items(0).SubItems(2).Text & "(现金)：  " & Trim(ListView0.Items(0).SubItems(3).Text))
        ListViewP.Items.Add(ListView0.Items(1).SubItems(2).Text & "(信用卡)：" & Trim(ListView0.Items(1).SubItems(3).Text))
        ListViewP.Items.Add(ListView0.Items(2).SubItems(2).Text & "(会员卡)：" & Trim(ListView0.Items(2).SubItems(3).Text))
        ListViewP.Items.Add(ListView0.Items(3).SubItems(2).Text & "(挂账)：  " & Trim(ListView0.Items(3).SubItems(3).Text))
        ListViewP.Items.Add(ListView0.Items(4).SubItems(2).Text & "(抵用券)：" & Trim(ListView0.Items(4).SubItems(3).Text))
        ListViewP.Items.Add(ListView0.Items(5).SubItems(2).Text & "(微信)：" & Trim(ListView0.Items(5).SubItems(3).Text))
        ListViewP.Items.Add(ListView0.Items(6).SubItems(2).Text & "(支付宝)：" & Trim(ListView0.Items(6).SubItems(3).Text))
        ListViewP.Items.Add(ListView0.Items(7).SubItems(2).Text & "(扫码支付)：" & Trim(ListView0.Items(7).SubItems(3).Text))
        ListViewP.Items.Add(ListView0.Items(8).SubItems(2).Text & "(其他)：  " & Trim(ListView0.Items(8).SubItems(3).Text))
        ListViewP.Items.Add("-*-")

        ' Third block, which reads label SubItems(4) and value SubItems(5).
        ListViewP.Items.Add(ListView0.Items(0).SubItems(4).Text & "(现金)：  " & Trim(ListView0.Items(0).SubItems(5).Text))
        ListViewP.Items.Add(ListView0.Items(1).SubItems(4).Text & "(信用卡)：" & Trim(ListView0.Items(1).SubItems(5).Text))
        ListViewP.Items.Add(ListView0.Items(2).SubItems(4).Text & "(会员卡)：" & Trim(ListView0.Items(2).SubItems(5).Text))
        ListViewP.Items.Add(ListView0.Items(3).SubItems(4).Text & "(挂账)：  " & Trim(ListView0.Items(3).SubItems(5).Text))
        ListViewP.Items.Add(ListView0.Items(4).SubItems(4).Text & "(抵用券)：" & Trim(ListView0.Items(4).SubItems(5).Text))
        ListViewP.Items.Add(ListView0.Items(5).SubItems(4).Text & "(微信)：" & Trim(ListView0.Items(5).SubItems(5).Text))
        ListViewP.Items.Add(ListView0.Items(6).SubItems(4).Text & "(支付宝)：" & Trim(ListView0.Items(6).SubItems(5).Text))
        ListViewP.Items.Add(ListView0.Items(7).SubItems(4).Text & "(扫码支付)：" & Trim(ListView0.Items(7).SubItems(5).Text))
        ListViewP.Items.Add(ListView0.Items(8).SubItems(4).Text & "(其他)：  " & Trim(ListView0.Items(8).SubItems(5).Text))
        ListViewP.Items.Add("-*-")

        ' Fourth block, which reads SubItems(6) and SubItems(7). Each of the nine rows needs at
        ' least eight subitems.
        ListViewP.Items.Add(ListView0.Items(0).SubItems(6).Text & "(现金)：  " & Trim(ListView0.Items(0).SubItems(7).Text))
        ListViewP.Items.Add(ListView0.Items(1).SubItems(6).Text & "(信用卡)：" & Trim(ListView0.Items(1).SubItems(7).Text))
        ListViewP.Items.Add(ListView0.Items(2).SubItems(6).Text & "(会员卡)：" & Trim(ListView0.Items(2).SubItems(7).Text))
        ListViewP.Items.Add(ListView0.Items(3).SubItems(6).Text & "(挂账)：  " & Trim(ListView0.Items(3).SubItems(7).Text))
        ListViewP.Items.Add(ListView0.Items(4).SubItems(6).Text & "(抵用券)：" & Trim(ListView0.Items(4).SubItems(7).Text))
        ListViewP.Items.Add(ListView0.Items(5).SubItems(6).Text & "(微信)：" & Trim(ListView0.Items(5).SubItems(7).Text))
        ListViewP.Items.Add(ListView0.Items(6).SubItems(6).Text & "(支付宝)：" & Trim(ListView0.Items(6).SubItems(7).Text))
        ListViewP.Items.Add(ListView0.Items(7).SubItems(6).Text & "(扫码支付)：" & Trim(ListView0.Items(7).SubItems(7).Text))
        ListViewP.Items.Add(ListView0.Items(8).SubItems(6).Text & "(其他)：  " & Trim(ListView0.Items(8).SubItems(7).Text))

        ListViewP.Items.Add("--")
        'insert 会员
        If (CheckBox1.Checked Or CheckBox4.Checked) Then
            If ListView3.Items.Count > 0 Then
                ' dblReturn and dblAdd are shared across iterations. Each branch assigns them
                ' before printing, so no value carries over from an earlier row.
                Dim i As Integer, dblAdd As Double, dblReturn As Double
                For i = 0 To ListView3.Items.Count - 1
                    Dim strF As String = Trim(ListView3.Items(i).Text)
                    ' Rows whose trimmed text exactly matches a section title print a heading: a
                    ' blank line, "--", the starred title, then "-*-".
                    If strF = "会员账目信息" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*会员账目信息*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strF = "协议客户账目信息" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*协议客户账目信息*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strF = "Σ会员充值付款方式" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*Σ会员充值付款方式*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strF = "Σ充值合计:" Then
                        ' The total row's value goes through StringToDouble and is printed with
                        ' Double.ToString, not as the original cell text.
                        dblReturn = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(1).Text)
                        ListViewP.Items.Add("Σ充值合计: " & vbTab & Trim(dblReturn.ToString))
                    Else
                        ' A SubItems(1) Tag of "9" marks a single-value row. It is printed only
                        ' when its label is non-empty and its parsed value is nonzero.
                        If Trim(ListView3.Items(i).SubItems(1).Tag) = "9" Then
                            dblReturn = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(1).Text)
                            If strF.Length > 0 And dblReturn <> 0 Then
                                ListViewP.Items.Add(strF & vbTab & vbTab & Trim(dblReturn.ToString))
                            End If
                        Else
                            ' Other rows with an empty label are skipped. Otherwise SubItems(2) is
                            ' the consumption amount and SubItems(3) the second amount.
                            If strF.Length > 0 Then
                                dblReturn = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(3).Text)
                                dblAdd = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(2).Text)

                                ' The Tag decides the second amount's caption. With "1" it is
                                ' recharge, otherwise repayment. For example, a row "A" whose
                                ' subitems parse to 30 and 100 with Tag "1" prints "A  ,消费：30,
                                ' 充值：100".
                                If Trim(ListView3.Items(i).SubItems(1).Tag) = "1" Then
                                    ListViewP.Items.Add(strF & "  ,消费：" & Trim(dblAdd.ToString) & ", 充值：" & Trim(dblReturn.ToString))
                                Else
                                    ListViewP.Items.Add(strF & "  ,消费：" & Trim(dblAdd.ToString) & ", 回款：" & Trim(dblReturn.ToString))
                                End If

                            End If

                        End If
                    End If

                Next i
                ' A closing separator follows the last ListView3 row.
                ListViewP.Items.Add("--")
            End If
        End If

        ' Exit Sub keeps normal completion from falling through into the error label.
        Exit Sub
Err:
        ' The error is discarded with no message, so the caller cannot tell a partial preview from
        ' a complete one.
        Err.Clear()
    End Sub

End Class
