' Handles detail actions and receipt layout for the front-desk payment report form ("总台交款报表").
' Pressing Enter in TextBox1 reloads the list, and a selected ListView2 row opens its order
' consumption details, either from Button4 or by double-click. ButtonX1 passes ListView2 to a
' print-setup dialog. RefreshPOSPrintView rebuilds ListViewP line by line from whatever ListView1
' and ListView3 currently hold. Every routine here uses On Error GoTo and clears the error, so a
' failure ends the routine without any message.
Imports DevComponents.DotNetBar.Controls

Partial Public Class frmReportPayUpC
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Only the Return key triggers a reload; all other keys fall through unchanged.
        If e.KeyCode = Keys.Return Then RefreshPayForList()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_
        ' With no rows or no selection, the click does nothing.
        If ListView2.Items.Count > 0 AndAlso Me.ListView2.SelectedItems.Count > 0 Then
            ' The totals row has no order behind it, so it is ignored.
            If Trim(ListView2.SelectedItems(0).Text) = "合计:" Then Exit Sub
            Dim strRoomNo As String
            Dim strNo As String

            strRoomNo = Trim(Me.ListView2.SelectedItems(0).SubItems(2).Text)
            ' The room number comes from the third column's text, but the order number comes from
            ' the second column's Tag rather than its text.
            strNo = Trim(ListView2.SelectedItems(0).SubItems(1).Tag)
            ' An empty tag becomes "0", so ShowOrderConsume always gets a non-empty number string.
            If Trim(strNo) = "" Then strNo = "0"

            ShowOrderConsume(strRoomNo, strNo, False, False, Nothing, False)
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

	Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
    	' Double-click goes through the button's enabled state, so it cannot open details that the
    	' disabled button would block.
    	If Button4.Enabled Then
			Button4_Click(sender, e)
		End If	
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_
        Dim objFrm As New frmListViewPrintSet
        With objFrm
            ' The subtitle holds the DateTime1 cutoff to the minute, the current user name twice
            ' (as operator and as printer), and the current time.
            .m_strReportSubTitle = "营业截止日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & ", 操作员:" & Trim(main_ParamList.m_strUserName) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now

            objFrm.m_objListView = ListView2
            objFrm.m_blnPageVerTypeFlg = True       '这里设置报表为纵向
            ' A non-empty m_strRunsName is inserted into the title; otherwise the plain detail
            ' title is used.
            If m_strRunsName.Length > 0 Then
                objFrm.m_strReportTitle = "总台交款报表——" & m_strRunsName & "    明细表"
            Else
                objFrm.m_strReportTitle = "总台交款报表——明细表"
            End If

            objFrm.ShowDialog()

            ' The dialog is modal, so it is disposed only after the user closes it.
            objFrm.Dispose()
            objFrm = Nothing
        End With
        Exit Sub
err_:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' 刷新打印视图
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub RefreshPOSPrintView()
        ' The receipt is built in order: header lines, section 1 from ListView1 columns 0 and 1,
        ' section 2 from columns 4 and 5, then the optional ListView3 account section. "--", "-*-"
        ' and " " are added as ordinary items between blocks.
        On Error GoTo err_
        Dim strItem As String
        Dim dblDouble As Double
        Dim intFor As Integer
        Dim intEnd As Integer

        Dim dblDouble2 As Double
        Dim dblDouble3 As Double


        ListViewP.Items.Clear()
        ListViewP.Items.Add("截止日期：" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss"))
        ListViewP.Items.Add("打印时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss"))
        ListViewP.Items.Add("打 印 人：" & Trim(main_ParamList.m_strUserName))
        ListViewP.Items.Add("--")

        intFor = 0
        ' intEnd is shared by both ListView1 loops and is reset later for ListView3.
        intEnd = ListView1.Items.Count - 1

        ListViewP.Items.Add("1.营业项目金额")
        ListViewP.Items.Add("-*-")

        ' Blank names are skipped, and the loop stops after the "合计" row. For example, rows A,
        ' blank, 合计, C print only A and 合计.
        For intFor = 0 To intEnd
            strItem = Trim(ListView1.Items(intFor).Text)
            If strItem.Length > 0 Then ListViewP.Items.Add(strItem & "： " & Trim(ListView1.Items(intFor).SubItems(1).Text))
            If strItem = "合计" Then Exit For
        Next
        ListViewP.Items.Add("--")
        ListViewP.Items.Add(" ")
        ListViewP.Items.Add("--")
        ListViewP.Items.Add("2.营业收款项目")
        ListViewP.Items.Add("-*-")
        ' This column pair is scanned independently, so its "合计" may stop on a different row than
        ' section 1.
        For intFor = 0 To intEnd
            strItem = Trim(ListView1.Items(intFor).SubItems(4).Text)
            If strItem.Length > 0 Then ListViewP.Items.Add(strItem & "： " & Trim(ListView1.Items(intFor).SubItems(5).Text))
            If strItem = "合计" Then Exit For
        Next
        ListViewP.Items.Add("--")
        ListViewP.Items.Add(" ")
        ' The account section appears only when at least one of CheckBox3 to CheckBox5 is checked.
        If CheckBox3.Checked Or CheckBox4.Checked Or CheckBox5.Checked Then
            If ListView3.Items.Count > 0 Then
                intEnd = ListView3.Items.Count - 1

                For intFor = 0 To intEnd
                    strItem = Trim(ListView3.Items(intFor).Text)
                    If strItem = "会员账目信息" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*会员账目信息*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strItem = "协议客户账目信息" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*协议客户账目信息*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strItem = "Σ会员充值付款方式" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*Σ会员充值付款方式*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strItem = "Σ协议回款付款方式" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*Σ协议回款付款方式*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strItem = "Σ充值合计:" Then
                        ' The total is parsed and written back with Double.ToString, so the
                        ' receipt shows the bare number rather than the list's text.
                        dblDouble = main_ParamList.StringToDouble(ListView3.Items(intFor).SubItems(1).Text)
                        ListViewP.Items.Add("Σ充值合计: " & vbTab & Trim(dblDouble.ToString))
                    ElseIf strItem = "Σ回款合计:" Then
                        dblDouble = main_ParamList.StringToDouble(ListView3.Items(intFor).SubItems(1).Text)
                        ListViewP.Items.Add("Σ回款合计: " & vbTab & Trim(dblDouble.ToString))
                    ElseIf Mid(strItem, 1, 6) = "结账单据数量" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add(strItem)
                    ElseIf Trim(ListView3.Items(intFor).SubItems(1).Tag) = "9" Then
                        dblDouble = main_ParamList.StringToDouble(ListView3.Items(intFor).SubItems(1).Text)
                        If strItem.Length > 0 And dblDouble <> 0 Then ListViewP.Items.Add(strItem & vbTab & vbTab & Trim(dblDouble.ToString))
                    Else
                        If strItem.Length > 0 Then
                            ' Column 2 is consumption, column 3 is the top-up or repayment amount,
                            ' and column 4 is the bonus.
                            dblDouble = main_ParamList.StringToDouble(ListView3.Items(intFor).SubItems(3).Text)
                            dblDouble2 = main_ParamList.StringToDouble(ListView3.Items(intFor).SubItems(2).Text)
                            dblDouble3 = main_ParamList.StringToDouble(ListView3.Items(intFor).SubItems(4).Text)
                            ' Tag "1" labels column 3 as a top-up (充值); any other tag labels it as
                            ' a repayment (回款).
                            If Trim(ListView3.Items(intFor).SubItems(1).Tag) = "1" Then
                                ListViewP.Items.Add(strItem & " ,消费:" & Trim(dblDouble2.ToString) & ",充值:" & Trim(dblDouble.ToString) & ",赠送:" & Trim(dblDouble3.ToString))
                            Else
                                ListViewP.Items.Add(strItem & " ,消费:" & Trim(dblDouble2.ToString) & ",回款:" & Trim(dblDouble.ToString) & ",赠送:" & Trim(dblDouble3.ToString))
                            End If
                        End If
                    End If
                Next
                ListViewP.Items.Add("--")
            End If
        End If
        Exit Sub
' If an error stops the build partway, ListViewP keeps the lines already added.
err_:
        Err.Clear()
    End Sub

End Class
