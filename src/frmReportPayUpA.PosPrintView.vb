' Builds a text preview for printing in ListViewP from the report rows already on the form. It
' writes a header with the time range, operator and printer. It then copies ListView1's summary
' rows up to the row whose second-cell Tag is "END", followed by the business-item block from that
' row on. When asked, it adds ListView3's member and agreement-customer account rows. An error
' stops the refresh silently and keeps the lines already added.
Partial Public Class frmReportPayUpA
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub RefreshPOSPrintView()
        On Error GoTo ErrorHandle

        Dim fg As Boolean
        Dim dc As Double
        Dim n, i, j, idx As Integer
        Dim strText As String
        Dim dItem, dCount1, dCount2 As Double
        ListViewP.Items.Clear()

        ListViewP.Items.Add("开始时间：" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss"))
        ListViewP.Items.Add("结束时间：" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss"))
        ListViewP.Items.Add("操 作 员：" & Trim(Me.ComboBox1.Text))
        ListViewP.Items.Add("打印时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss"))
        ListViewP.Items.Add("打 印 人：" & Trim(main_ParamList.m_strUserName))
        ListViewP.Items.Add("--")

        ' If no row is tagged "END", n stays 0 and the second loop rescans every row from the
        ' start. For example, with 10 rows and "END" at row 6, the first loop copies rows 0–5 and
        ' the second loop scans rows 6–9.
        n = 0
        i = ListView1.Items.Count - 1
        For j = 0 To i
            If Trim(ListView1.Items.Item(j).SubItems.Item(1).Tag) = "END" Then
                n = j : Exit For
            End If
            strText = Trim(ListView1.Items.Item(j).Text)
            ' Rows with an empty first cell are skipped, and the printed value comes from the
            ' eighth cell (index 7).
            If strText.Length > 0 Then ListViewP.Items.Add(strText & "： " & Trim(ListView1.Items.Item(j).SubItems.Item(7).Text))
        Next
        ListViewP.Items.Add("--")

        ' fg is set at the "Σ营业项目统计" heading and cleared after the "合计:" row, so only rows between
        ' them are printed.
        fg = False
        For j = n To i
            strText = Trim(ListView1.Items.Item(j).Text)
            If strText = "Σ营业项目统计" Then
                ' Widths 24 and 8 passed to AppendFixed line the name and quantity up under this
                ' heading. The quantity comes from the third cell and the amount from the second.
                ListViewP.Items.Add(AppendFixed("Σ营业项目统计", 24) & "数量    金额") : fg = True
            ElseIf strText = "合计:" Then
                If fg = True Then ListViewP.Items.Add(AppendFixed("合计:", 24) & AppendFixed(Trim(ListView1.Items.Item(j).SubItems.Item(2).Text), 8) & Trim(ListView1.Items.Item(j).SubItems.Item(1).Text)) : fg = False
            Else
                If fg = True Then ListViewP.Items.Add(AppendFixed(strText, 24) & AppendFixed(Trim(ListView1.Items.Item(j).SubItems.Item(2).Text), 8) & Trim(ListView1.Items.Item(j).SubItems.Item(1).Text))
            End If
        Next
        ListViewP.Items.Add("--")

        ' This section is added only when one of the three check boxes is ticked and ListView3 has
        ' rows.
        If (CheckBox3.Checked Or CheckBox4.Checked Or CheckBox5.Checked) AndAlso ListView3.Items.Count > 0 Then
            i = ListView3.Items.Count - 1
            For j = 0 To i
                strText = Trim(ListView3.Items.Item(j).Text)
                ' Each of the four section headings adds a blank line, a separator, a starred
                ' title and a "-*-" marker.
                If strText = "会员账目信息" Then
                    ListViewP.Items.Add(" ") : ListViewP.Items.Add("--")
                    ListViewP.Items.Add("*会员账目信息*") : ListViewP.Items.Add("-*-")
                ElseIf strText = "协议客户账目信息" Then
                    ListViewP.Items.Add(" ") : ListViewP.Items.Add("--")
                    ListViewP.Items.Add("*协议客户账目信息*") : ListViewP.Items.Add("-*-")
                ElseIf strText = "Σ会员充值付款方式" Then
                    ListViewP.Items.Add(" ") : ListViewP.Items.Add("--")
                    ListViewP.Items.Add("*Σ会员充值付款方式*") : ListViewP.Items.Add("-*-")
                ElseIf strText = "Σ协议回款付款方式" Then
                    ListViewP.Items.Add(" ") : ListViewP.Items.Add("--")
                    ListViewP.Items.Add("*Σ协议回款付款方式*") : ListViewP.Items.Add("-*-")
                ElseIf strText = "Σ充值合计:" Then
                    dc = main_ParamList.StringToDouble(ListView3.Items.Item(j).SubItems.Item(1).Text)
                    ListViewP.Items.Add("Σ充值合计: " & Chr(9) & Trim(dc.ToString))
                ElseIf strText = "Σ回款合计:" Then
                    dc = main_ParamList.StringToDouble(ListView3.Items.Item(j).SubItems.Item(1).Text)
                    ListViewP.Items.Add("Σ回款合计: " & Chr(9) & Trim(dc.ToString))
                ElseIf Mid(strText, 1, 6) = "结账单据数量" Then
                    ListViewP.Items.Add(" ") : ListViewP.Items.Add("--")
                    ListViewP.Items.Add(strText)
                ElseIf Trim(ListView3.Items.Item(j).SubItems.Item(1).Tag) = "9" Then
                    dc = main_ParamList.StringToDouble(ListView3.Items.Item(j).SubItems.Item(1).Text)
                    If strText.Length > 0 And dc <> 0 Then ListViewP.Items.Add(strText & Chr(9) & Chr(9) & Trim(dc.ToString))
                Else
                    If strText.Length > 0 Then
                        ' Cells 2, 3 and 4 hold the consumed, credited and bonus amounts. Tag "1"
                        ' labels the credited amount 充值, and any other tag labels it 回款.
                        dItem = main_ParamList.StringToDouble(ListView3.Items.Item(j).SubItems.Item(3).Text)
                        dCount1 = main_ParamList.StringToDouble(ListView3.Items.Item(j).SubItems.Item(2).Text)
                        dCount2 = main_ParamList.StringToDouble(ListView3.Items.Item(j).SubItems.Item(4).Text)
                        If Trim(ListView3.Items.Item(j).SubItems.Item(1).Tag) = "1" Then
                            ListViewP.Items.Add(strText & " ,消费:" & Trim(dCount1.ToString) & ",充值:" & Trim(dItem.ToString) & ",赠送:" & Trim(dCount2.ToString))
                        Else
                            ListViewP.Items.Add(strText & " ,消费:" & Trim(dCount1.ToString) & ",回款:" & Trim(dItem.ToString) & ",赠送:" & Trim(dCount2.ToString))
                        End If
                    End If
                End If
            Next
        ListViewP.Items.Add("--")
        End If

        Exit Sub
' Err is cleared and the method returns, so a failure leaves a partial preview with no message.
ErrorHandle:
        Err.Clear()
    End Sub

End Class
