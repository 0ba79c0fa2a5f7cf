' Builds the front-desk payment report for the current chain and lets the user browse it, open a
' record's order, and print it. RefreshPayForList queries the consume records into the shared
' dataset mds, fills ListView2 with one row per record plus a total row, and stores each record's
' ListNo and BListNo in item tags that Button4_Click later reads. Button5, Enter in TextBox1 and
' the filter combos drive that refresh, and m_blnIsNewFlag and m_strDefListNo decide which records
' it selects. Printing passes ListView1, ListView2 and ListView3 to frmListViewPrintSet, or first
' flattens them into ListViewP through RefreshPOSPrintView for frmPOSPrinter.
Imports DevComponents.DotNetBar
Partial Public Class frmReportPayUpB
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds ListView2 from the database. Any error jumps to the handler, which empties the list
    ''' and shows the error message.
    ''' </summary>
    Private Sub RefreshPayForList()
        On Error GoTo ErrorHandler
        Dim TStartDate As Date, TEndDate As Date
        Dim dblItemPayValue As Double, dblPayValue As Double
        Dim dblTotalPayValue As Double = 0
        Dim strTempDBTime As String
        Dim strUserName As String
        Dim strOrderNo As String
        Dim strRoomNo As String
        Dim strKeyText As String
        Dim strPayForType As String
        Dim strSQLNote As String
        Dim i As Integer, n As Integer, ii As Integer
        Dim objTempItem As ListViewItem
        ' The selection is remembered by position, not by record, so after the rebuild the same
        ' row index is selected again even if the data under it has changed.
        Dim iListIndex As Integer = 0
        If ListView2.SelectedItems.Count > 0 Then
            iListIndex = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()
        TEndDate = DateTime1.Value
        ' The end date becomes text in the same format used for comparison inside the SQL literal,
        ' at whole-second precision.
        strTempDBTime = TEndDate.ToString("yyyy-MM-dd HH:mm:ss")


        strUserName = Trim(ComboBox2.Text)
        ' "<所有>" is the no-filter choice; turning it into an empty string makes the Length checks
        ' below skip that WHERE clause.
        If strUserName = "<所有>" Then
            strUserName = ""
        End If

        strPayForType = Trim(ComboBox3.Text)
        If strPayForType = "<所有>" Then
            strPayForType = ""
        End If

        strKeyText = Trim(TextBox1.Text)
        ' Single quotes are doubled so each value stays inside its quoted SQL literal, for example
        ' O'Neil becomes O''Neil.
        strUserName = strUserName.Replace("'", "''")
        strPayForType = strPayForType.Replace("'", "''")
        strKeyText = strKeyText.Replace("'", "''")
        ' New mode lists records not yet attached to any payment list (PayUpListNo=0) up to the
        ' end date. Otherwise it lists the records already attached to m_strDefListNo, with no
        ' date limit.
        If m_blnIsNewFlag Then
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Order_No,a.BListNo,a.Room_No,a.Item_Name,a.PayFor_Value,a.PayFor_Type,a.Item_State,a.Remarks FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.Credit_Flag=0 OR a.Credit_Flag=2) AND a.TradeTime<='" & strTempDBTime & "'"
            If strUserName.Length > 0 Then
                sqlstr = sqlstr & " AND a.TradeUser='" & strUserName & "'"
            End If
            If strPayForType.Length > 0 Then
                sqlstr = sqlstr & " AND a.PayFor_Type='" & strPayForType & "'"
            End If
            ' The keyword must equal the order number, room number or item state exactly, but only
            ' needs to appear somewhere inside the remarks.
            If strKeyText.Length > 0 Then
                sqlstr = sqlstr & " AND (a.Order_No='" & strKeyText & "' OR a.Room_No='" & strKeyText & "' OR a.Item_State='" & strKeyText & "' OR a.Remarks LIKE '%" & strKeyText & "%')"
            End If
            ' In both modes zero-value rows never reach the list, so every listed row adds to the
            ' total.
            sqlstr = sqlstr & " AND a.PayUpListNo=0 AND a.PayFor_Value<>0"
        Else
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Order_No,a.BListNo,a.Room_No,a.Item_Name,a.PayFor_Value,a.PayFor_Type,a.Item_State,a.Remarks FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.Credit_Flag=0 OR a.Credit_Flag=2)"
            If strUserName.Length > 0 Then
                sqlstr = sqlstr & " AND a.TradeUser='" & strUserName & "'"
            End If
            If strPayForType.Length > 0 Then
                sqlstr = sqlstr & " AND a.PayFor_Type='" & strPayForType & "'"
            End If
            If strKeyText.Length > 0 Then
                sqlstr = sqlstr & " AND (a.Order_No='" & strKeyText & "' OR a.Room_No='" & strKeyText & "' OR a.Item_State='" & strKeyText & "' OR a.Remarks LIKE '%" & strKeyText & "%')"
            End If
            ' CLng raises an error when m_strDefListNo is empty or not numeric, and the handler
            ' then leaves the list empty and shows the message.
            sqlstr = sqlstr & " AND a.PayUpListNo=" & CLng(Trim(m_strDefListNo)).ToString() & " AND a.PayFor_Value<>0"
        End If

        strSQLNote = Trim(ComboBox4.Text)
        ' ComboBox4 picks the leading sort column, and TradeTime then BListNo always break ties;
        ' any unlisted choice sorts by time only. strSQLNote is reused afterwards as the row time
        ' text.
        Select Case strSQLNote
            Case "操作员"
                sqlstr = sqlstr & "ORDER BY a.TradeUser,a.TradeTime,a.BListNo ASC"
            Case "单号"
                sqlstr = sqlstr & "ORDER BY a.Order_No,a.TradeTime,a.BListNo ASC"
            Case "房号"
                sqlstr = sqlstr & "ORDER BY a.Room_No,a.TradeTime,a.BListNo ASC"
            Case "项目名称"
                sqlstr = sqlstr & "ORDER BY a.Item_Name,a.TradeTime,a.BListNo ASC"
            Case "付款方式"
                sqlstr = sqlstr & "ORDER BY a.PayFor_Type,a.TradeTime,a.BListNo ASC"
            Case "项目单号"
                sqlstr = sqlstr & "ORDER BY a.Item_State,a.TradeTime,a.BListNo ASC"
            Case Else
                sqlstr = sqlstr & "ORDER BY a.TradeTime,a.BListNo ASC"
        End Select

        ' The previous dataset is cleared before it is replaced by the new query result.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    n = mds.Tables(0).Rows.Count
                    ' Each row becomes an item whose columns are time, user, order, room, item
                    ' name, value, pay type, item state and remarks. A null field adds a single
                    ' space, so the column positions that Button4_Click and the print forms rely
                    ' on never shift.
                    For i = 0 To n - 1
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            TStartDate = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            strSQLNote = TStartDate.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            strSQLNote = ""
                        End If

                        objTempItem = New ListViewItem
                        objTempItem.Text = strSQLNote
                        If IsDBNull(mds.Tables(0).Rows(i).item("TradeUser")) = False Then
                            objTempItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).item("TradeUser"))))
                        Else
                            objTempItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).item("Order_No")) = False Then
                            objTempItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).item("Order_No"))))
                        Else
                            objTempItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).item("Room_No")) = False Then
                            objTempItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).item("Room_No"))))
                        Else
                            objTempItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).item("Item_Name")) = False Then
                            objTempItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).item("Item_Name"))))
                        Else
                            objTempItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).item("PayFor_Value")) = False Then
                            ' Only non-null values are added to the total; for example rows of
                            ' 100, -20 and null give a total of 80.
                            dblItemPayValue = CDbl(mds.Tables(0).Rows(i).item("PayFor_Value"))
                            dblTotalPayValue = dblTotalPayValue + dblItemPayValue
                            objTempItem.SubItems.Add(Trim(dblItemPayValue.ToString))
                        Else
                            objTempItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) = False Then
                            objTempItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("PayFor_Type"))))
                        Else
                            objTempItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_State")) = False Then
                            objTempItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_State"))))
                        Else
                            objTempItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            objTempItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Remarks"))))
                        Else
                            objTempItem.SubItems.Add(" ")
                        End If
                        ' ListNo goes in the item tag and BListNo in the tag of sub-item 1, with
                        ' "0" for null; Button4_Click opens orders by the BListNo tag.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            objTempItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            objTempItem.Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).item("BListNo")) = False Then
                            objTempItem.SubItems.Item(1).Tag = Trim(mds.Tables(0).Rows(i).item("BListNo").ToString)
                        Else
                            objTempItem.SubItems.Item(1).Tag = "0"
                        End If

                        ListView2.Items.Add(objTempItem)

                    Next
                    ' The total row is added only when the query returned rows. Its sum sits at
                    ' sub-item 5, the same column as PayFor_Value, and it has eight sub-items like
                    ' the data rows.
                    objTempItem = New ListViewItem
                    objTempItem.Text = "合计:"
                    objTempItem.SubItems.Add(" ")
                    objTempItem.SubItems.Add(" ")
                    objTempItem.SubItems.Add(" ")
                    objTempItem.SubItems.Add(" ")
                    objTempItem.SubItems.Add(Trim(dblTotalPayValue.ToString))
                    objTempItem.SubItems.Add(" ")
                    objTempItem.SubItems.Add(" ")
                    objTempItem.SubItems.Add(" ")
                    ' Item style must cover the sub-items, or the MistyRose background would
                    ' colour only the first cell.
                    objTempItem.UseItemStyleForSubItems = True
                    objTempItem.BackColor = Color.MistyRose
                    ListView2.Items.Add(objTempItem)
                End If
            End If

            mds.Clear()
        End If
        ' The total row counts toward Items.Count, so the restored index can land on it. An index
        ' past the end leaves nothing selected.
        If ListView2.Items.Count > iListIndex Then
            ListView2.Items(iListIndex).Selected = True
        End If
        Return
ErrorHandler:
        ' The description is read before Err.Clear, because clearing the error resets it.
        Dim strErrText As String = Err.Description
        Err.Clear()
        ListView2.Items.Clear()
        MessageBox.Show(strErrText, "总台交款报表", MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler
        Dim itemp As Integer
        Dim strReportText As String
        Dim frm1 As frmListViewPrintSet
        Dim frm2 As frmPOSPrinter
        ' With CheckBox2 checked, the report goes to the POS printer. ListViewP is rebuilt first
        ' because frmPOSPrinter prints that list, and the sub-report setup below is skipped.
        If CheckBox2.Checked Then
            RefreshPOSPrintView()
            frm2 = New frmPOSPrinter
            frm2.m_objListView = ListViewP
            If m_strRunsName.Length > 0 Then
                frm2.m_strReportTitle = "总台交款报表——" & m_strRunsName
            Else
                frm2.m_strReportTitle = "总台交款报表"
            End If
            frm2.ShowDialog()
            frm2.Dispose()
            frm2 = Nothing
            Exit Sub
        End If
        strReportText = "总台交款报表"
        If m_strRunsName.Length > 0 Then
            strReportText = strReportText & "——" & m_strRunsName
        End If

        ' The detail list ListView1 is the main body, with up to two sub-lists. ListView3 fills
        ' the first slot when CheckBox1 or CheckBox4 is checked, otherwise ListView2 moves up into
        ' it, so the slots fill from the first one.
        frm1 = New frmListViewPrintSet
        With frm1
            .m_strReportSubTitle = "营业截止日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") _
                & ", 操作员:" & Trim(main_ParamList.m_strUserName) _
                & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now
            .m_objListView = ListView1 '明细
            .m_blnAutoPaygeWidth = False
            .m_blnAutoPaygeWidth1 = True
            .m_blnAutoPaygeWidth2 = True
            If CheckBox1.Checked Or CheckBox4.Checked Then
                .m_objSubList1 = ListView3 '会员及

                If CheckBox3.Checked Then
                    .m_objSubList2 = ListView2 '未回款交易信息
                Else
                    .m_objSubList2 = Nothing
                End If
            Else
                If CheckBox3.Checked Then
                    .m_objSubList1 = ListView2
                Else
                    .m_objSubList1 = Nothing
                End If
                .m_objSubList2 = Nothing
            End If
            ' A visible Label7 marks query mode, and the title then gets the " [查询模式]" suffix.
            If Label7.Visible Then
                .m_strReportTitle = strReportText & " [查询模式]"
            Else
                .m_strReportTitle = strReportText
            End If
        End With
        frm1.ShowDialog()
        frm1.Dispose()
        frm1 = Nothing
        Return
' Any error is cleared silently, so a failed print shows no message.
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo ErrorHandler
        ' Nothing happens while m_blnIsFristRefresh is set. Otherwise focus moves to TextBox1,
        ' where pressing Enter runs RefreshPayForList.
        If m_blnIsFristRefresh Then Exit Sub
        TextBox1.Focus()
        Return
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        RefreshPayForList()

    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            RefreshPayForList()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrorHandler
        Dim strRoomNo As String
        Dim strListNo As String
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                ' The total row stands for no record, so it opens nothing.
                If Trim(ListView2.SelectedItems(0).Text) = "合计:" Then Exit Sub
                ' Sub-item 2 is the column RefreshPayForList fills from Order_No, and that value
                ' is what is passed here.
                strRoomNo = Trim(ListView2.SelectedItems.Item(0).SubItems(2).Text)
                ' The BListNo tag set by RefreshPayForList picks the record, and an empty tag
                ' falls back to "0".
                strListNo = Trim(CStr(ListView2.SelectedItems.Item(0).SubItems(1).Tag))
                If Trim(strListNo) = "" Then strListNo = "0"
                Call ShowOrderConsume(strRoomNo, strListNo, False, False, Nothing, False)
            End If
        End If
        Return
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' Double-click reuses Button4_Click only while the button is enabled, so both paths share
        ' the same enable rule.
        If Button4.Enabled Then
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrorHandler
        Dim frm1 As New frmListViewPrintSet
        With frm1
            .m_strReportSubTitle = "营业截止日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") _
                & ", 操作员:" & Trim(main_ParamList.m_strUserName) _
                & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now
            ' Only the ListView2 detail list is printed here, with m_blnPageVerTypeFlg set and
            ' "明细表" added to the title.
            .m_objListView = ListView2
            .m_blnPageVerTypeFlg = True
            If m_strRunsName.Length > 0 Then
                .m_strReportTitle = "总台交款报表——" & m_strRunsName & "    明细表"
            Else
                .m_strReportTitle = "总台交款报表——明细表"
            End If
        End With
        frm1.ShowDialog()
        frm1.Dispose()
        frm1 = Nothing
        Return
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub RefreshPOSPrintView()
        On Error GoTo ErrorHandler
        Dim n As Integer, i As Integer
        Dim strText As String

        Dim dblvalue As Double, dblSalesPayValuee As Double, dblCreditPayValue As Double
        ' ListViewP is rebuilt as one text line per item. The "--", "-*-" and " " items are marker
        ' lines whose rendering is left to frmPOSPrinter.
        ListViewP.Items.Clear()
        ListViewP.Items.Add("截止日期：" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss"))
        ListViewP.Items.Add("打印时间：" & Now.ToString("yyyy-MM-dd HH:mm:ss"))
        ListViewP.Items.Add("打 印 人：" & Trim(main_ParamList.m_strUserName))
        ListViewP.Items.Add("--")
        Dim iIndex As Integer

        iIndex = 0
        ' Section 1 reads ListView1 from the top, pairing each row's text with column 3, and stops
        ' at the row whose text is "合计". iIndex = i + 3 makes sections 2 and 3 start three rows
        ' later; with the total at row 5 they read rows 8 to the end. Without a "合计" row, iIndex
        ' stays 0 and they scan every row.
        n = ListView1.Items.Count - 1
        ListViewP.Items.Add("1.本期应交金额")
        ListViewP.Items.Add("-*-")
        For i = 0 To n
            strText = Trim(ListView1.Items(i).Text)


            If strText.Length > 0 Then
                ListViewP.Items.Add(strText & "： " & Trim(ListView1.Items(i).SubItems(3).Text))
            End If
            If strText = "合计" Then
                iIndex = i + 3
                Exit For
            End If
        Next
        ListViewP.Items.Add("--")
        ListViewP.Items.Add(" ")

        ListViewP.Items.Add("--")
        ListViewP.Items.Add("2.营业项目")
        ListViewP.Items.Add("-*-")
        ' Section 2 pairs column 0 with column 1 and skips rows with blank text.
        For i = iIndex To n
            strText = Trim(ListView1.Items(i).Text)
            If strText.Length > 0 Then
                ListViewP.Items.Add(strText & "： " & Trim(ListView1.Items(i).SubItems(1).Text))
            End If
        Next
        ListViewP.Items.Add("--")
        ListViewP.Items.Add(" ")

        ListViewP.Items.Add("--")
        ListViewP.Items.Add("3.收款项目")
        ListViewP.Items.Add("-*-")
        ' Section 3 pairs column 3 with column 4, so rows whose column 3 is blank are skipped even
        ' if column 0 has text.
        For i = iIndex To n
            strText = Trim(ListView1.Items(i).SubItems(3).Text)
            If strText.Length > 0 Then
                ListViewP.Items.Add(strText & "： " & Trim(ListView1.Items(i).SubItems(4).Text))
            End If
        Next
        ListViewP.Items.Add("--")
        ListViewP.Items.Add(" ")
        Dim strValueText As String
        Dim dblReturnValue As Double
        Dim dblRechargeValue As Double, dblFreeValue As Double
        i = 4
        ' ListView3 is added when CheckBox3, CheckBox4 or CheckBox5 is checked, which is not the
        ' same checkbox set Button2_Click uses to attach ListView3.
        If CheckBox3.Checked Or CheckBox4.Checked Or CheckBox5.Checked Then
            If ListView3.Items.Count > 0 Then
                n = ListView3.Items.Count - 1
                For i = 0 To n
                    strText = Trim(ListView3.Items(i).Text)
                    ' Rows are matched by label in order. The four section labels become boxed
                    ' headings, and the two Σ totals print column 1. A row starting with the six
                    ' characters "结账单据数量" is printed as-is after a marker, and the remaining rows
                    ' are handled by their sub-item 1 tag.
                    If strText = "会员账目信息" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*会员账目信息*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strText = "协议客户账目信息" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*协议客户账目信息*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strText = "Σ会员充值付款方式" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*Σ会员充值付款方式*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strText = "Σ协议回款付款方式" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add("*Σ协议回款付款方式*")
                        ListViewP.Items.Add("-*-")
                    ElseIf strText = "Σ充值合计:" Then
                        dblvalue = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(1).Text)
                        ListViewP.Items.Add("Σ充值合计: " & vbTab & Trim(dblvalue.ToString))
                    ElseIf strText = "Σ回款合计:" Then
                        dblvalue = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(1).Text)
                        ListViewP.Items.Add("Σ回款合计: " & vbTab & Trim(dblvalue.ToString))
                    ElseIf Mid(strText, 1, 6) = "结账单据数量" Then
                        ListViewP.Items.Add(" ")
                        ListViewP.Items.Add("--")
                        ListViewP.Items.Add(strText)
                    ElseIf Trim(CStr(ListView3.Items(i).SubItems(1).Tag)) = "9" Then
                        dblvalue = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(1).Text)
                        If strText.Length > 0 And dblvalue <> 0 Then
                            ListViewP.Items.Add(strText & vbTab & vbTab & Trim(dblvalue.ToString))
                        End If
                    Else
                        If strText.Length > 0 Then
                            ' The remaining rows print consumption from column 2, the column 3
                            ' amount and the gift amount from column 4. Tag "1" labels the column
                            ' 3 amount as a recharge, and any other tag labels it as a repayment.
                            dblvalue = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(3).Text)
                            dblSalesPayValuee = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(2).Text)
                            dblFreeValue = main_ParamList.StringToDouble(ListView3.Items(i).SubItems(4).Text)
                            If Trim(CStr(ListView3.Items(i).SubItems(1).Tag)) = "1" Then
                                ListViewP.Items.Add(strText & " ," & "消费:" & Trim(dblSalesPayValuee.ToString) & ",充值:" & Trim(dblvalue.ToString) & ",赠送:" & Trim(dblFreeValue.ToString))
                            Else
                                ListViewP.Items.Add(strText & " ," & "消费:" & Trim(dblSalesPayValuee.ToString) & ",回款:" & Trim(dblvalue.ToString) & ",赠送:" & Trim(dblFreeValue.ToString))
                            End If

                        End If
                    End If

                Next
                ' The closing marker is added only when ListView3 has rows.
                ListViewP.Items.Add("--")
            End If
        End If
        Return
' An error, such as a ListView1 row with fewer than five cells, stops the build with ListViewP
' only partly filled. Button2_Click then still prints it.
ErrorHandler:
        Err.Clear()
    End Sub

End Class
