' Loads the detail list ListView2 with payment records for the current chain and prints the report
' lists. RefreshPayForList builds an SQL query from the filter combo boxes, TextBox1 and the
' m_blnIsNewFlag mode. It loads the result through GetDateSet into the form-level dataset mds and
' rebuilds every row, optionally adding payment-type subtotals and always adding a grand total.
' The print handlers pass ListView1, ListView2, ListView3 or ListViewP to a print form, depending
' on the check boxes. Button4 and a double-click open the selected row's order using the order
' number column and the BListNo kept in a sub-item Tag. AppendFixed and GetStringLeng pad text to
' a width counted in bytes of the default encoding.
Imports System.Data.Odbc
Imports System.Resources

Partial Public Class frmReportPayUpA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Clears ListView2 and fills it again from scratch, from Button5 or Enter in TextBox1. Any
    ''' error jumps to err_ and is cleared silently, so the list keeps whatever rows were added
    ''' before the failure.
    ''' </summary>
    Private Sub RefreshPayForList()
        On Error GoTo err_

        Dim i As Integer
        Dim strListType As String
        Dim dblTotalCash As Double
        ' The selected index is restored at the end only if the new list still has that many rows.
        ' For example, if row 7 was selected and the refreshed list has 5 rows, nothing ends up
        ' selected.
        Dim intOldListSelectIndex As Integer
        Dim lvlTemp As ListViewItem
        Dim strTotalCashName As String

        strListType = Trim(ComboBox4.Text)

        dblTotalCash = 0
        intOldListSelectIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            intOldListSelectIndex = ListView2.SelectedItems.Item(0).Index
        End If

        ListView2.Items.Clear()

        Dim strTeller As String
        Dim strTime1 As String
        Dim strTime2 As String
        Dim strCondition As String
        Dim strUserName As String
        Dim dblCash As Double
        Dim strPayWay As String
        Dim strTradeTime As String

        ' Single quotes are doubled so the text can sit inside SQL string literals. The value
        ' "<所有>" is turned into an empty string, which adds no filter for teller, user or payment
        ' type.
        strTeller = Trim(Me.ComboBox1.Text).Replace("'", "''")
        ' Both times use the format yyyy-MM-dd HH:mm:ss, so they compare against TradeTime as text
        ' in the query.
        strTime1 = Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        strTime2 = Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        If strTeller = "<所有>" Then strTeller = ""
        strUserName = Trim(Me.ComboBox2.Text).Replace("'", "''")
        If strUserName = "<所有>" Then strUserName = ""
        strPayWay = Trim(Me.ComboBox3.Text).Replace("'", "''")
        If strPayWay = "<所有>" Then strPayWay = ""
        ' The free-text condition has no "<所有>" check; any non-empty text becomes a filter.
        strCondition = Trim(Me.TextBox1.Text).Replace("'", "''")

        '------------------------ 2-3 构成查询语句 ----------------------------
        If m_blnIsNewFlag Then
            ' In new mode the query takes rows up to the end time that are not yet on a pay-up
            ' list (PayUpListNo=0). In the other mode it takes rows whose PayUpListNo equals
            ' m_strDefListNo, with no time bound. Both modes join to orders of the current chain,
            ' keep Credit_Flag 0 or 2, and drop zero amounts unless the item is '总结账'.
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Order_No,a.BListNo,a.Room_No,a.Item_Name,a.PayFor_Value,a.PayFor_Type,a.Item_State,a.Remarks FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.Credit_Flag=0 OR a.Credit_Flag=2) AND a.TradeTime<='" & strTime2 & "'"
            If strUserName.Length > 0 Then sqlstr = sqlstr & " AND a.TradeUser='" & strUserName & "'"
            If strPayWay.Length > 0 Then sqlstr = sqlstr & " AND a.PayFor_Type='" & strPayWay & "'"
            ' The condition matches the order number, room number or Item_State exactly, or
            ' appears anywhere inside Remarks.
            If strCondition.Length > 0 Then sqlstr = sqlstr & " AND (a.Order_No='" & strCondition & "' OR a.Room_No='" & strCondition & "' OR a.Item_State='" & strCondition & "' OR a.Remarks LIKE '%" & strCondition & "%')"
            If strTeller.Length > 0 Then
                ' When both a teller and a user are chosen, TradeUser must equal both, so two
                ' different names return no rows.
                sqlstr = sqlstr & " AND a.TradeUser='" & strTeller & "'" & " AND a.PayUpListNo=0 AND (a.PayFor_Value<>0 OR a.Item_Name='总结账')"
            Else
                sqlstr = sqlstr & " AND a.PayUpListNo=0 AND (a.PayFor_Value<>0 OR a.Item_Name='总结账')"
            End If
        Else
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Order_No,a.BListNo,a.Room_No,a.Item_Name,a.PayFor_Value,a.PayFor_Type,a.Item_State,a.Remarks FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.Credit_Flag=0 OR a.Credit_Flag=2)"
            If strUserName.Length > 0 Then sqlstr = sqlstr & " AND a.TradeUser='" & strUserName & "'"
            If strPayWay.Length > 0 Then sqlstr = sqlstr & " AND a.PayFor_Type='" & strPayWay & "'"
            If strCondition.Length > 0 Then sqlstr = sqlstr & " AND (a.Order_No='" & strCondition & "' OR a.Room_No='" & strCondition & "' OR a.Item_State='" & strCondition & "' OR a.Remarks LIKE '%" & strCondition & "%')"
            sqlstr = sqlstr & " AND a.PayUpListNo=" & m_strDefListNo & " AND (a.PayFor_Value<>0 OR a.Item_Name='总结账')"
        End If

        ' ORDER BY is appended with no leading space, which works because every WHERE clause above
        ' ends in ')'. ComboBox4 picks the first sort key, and ties fall back to trade time, then
        ' BListNo. Only the "付款方式" sort keeps rows of the same payment type together, which the
        ' subtotal logic below relies on.
        Select Case strListType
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

        '------------------------ 2-4 获取数据 ------------------------------
        If Not mds Is Nothing Then mds.Clear()
        ' mds is shared at form level; it is cleared before being replaced and cleared again once
        ' the rows have been copied into the list.
        mds = GetDateSet(sqlstr, True, False)

        '------------------------ 2-5 填充列表 ------------------------------
        Dim intListCount As Integer
        Dim intOldListNo As String
        Dim intSubTotalCash As Double

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    intListCount = mds.Tables(0).Rows.Count
                    strTotalCashName = ""
                    intOldListNo = ""
                    intSubTotalCash = 0
                    ' The first row's payment type seeds the current group name, so no empty
                    ' subtotal is written before the first detail row. A null type counts as the
                    ' group "".
                    If strListType = "付款方式" Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayFor_Type")) Then
                            strTotalCashName = Trim(mds.Tables(0).Rows(i).Item("PayFor_Type"))
                        Else
                            strTotalCashName = ""
                        End If
                        intOldListNo = strTotalCashName
                    End If
                    For i = 0 To intListCount - 1
                        If strListType = "付款方式" Then
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) Then
                                intOldListNo = Trim(mds.Tables(0).Rows(i).Item("PayFor_Type"))
                            Else
                                intOldListNo = ""
                            End If

                            ' A subtotal row for the previous group is written when the payment
                            ' type changes, just before the first row of the new type. For
                            ' example, Cash 100, Cash 50, Card 30 gives: two Cash rows, then
                            ' subtotal 150 Cash, then the Card row, and after the loop subtotal 30
                            ' Card.
                            If strTotalCashName <> intOldListNo Then
                                lvlTemp = New ListViewItem
                                lvlTemp.Text = "小计:"
                                lvlTemp.SubItems.Add(" ")
                                lvlTemp.SubItems.Add(" ")
                                lvlTemp.SubItems.Add(" ")
                                lvlTemp.SubItems.Add(" ")
                                ' Summary rows keep the same nine-column layout as detail rows,
                                ' with the amount in sub-item 5 and the group name in sub-item 6.
                                ' They carry no Tags.
                                lvlTemp.SubItems.Add(Trim(intSubTotalCash.ToString))
                                lvlTemp.SubItems.Add(strTotalCashName)
                                lvlTemp.SubItems.Add(" ")
                                lvlTemp.SubItems.Add(" ")
                                lvlTemp.UseItemStyleForSubItems = True
                                lvlTemp.BackColor = Color.WhiteSmoke
                                ListView2.Items.Add(lvlTemp)
                                strTotalCashName = intOldListNo
                                intSubTotalCash = 0
                            End If
                        End If

                        ' Every column is null-tolerant, and a null shows as a single space so
                        ' each detail row keeps nine columns.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            Dim dtmDateTime1 As DateTime
                            dtmDateTime1 = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            strTradeTime = dtmDateTime1.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            strTradeTime = ""
                        End If

                        lvlTemp = New ListViewItem
                        lvlTemp.Text = strTradeTime
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeUser")) Then
                            lvlTemp.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeUser")))
                        Else
                            lvlTemp.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            lvlTemp.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Order_No")))
                        Else
                            lvlTemp.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                            lvlTemp.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_No")))
                        Else
                            lvlTemp.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            lvlTemp.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            lvlTemp.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Value")) Then
                            dblCash = CDbl(mds.Tables(0).Rows(i).Item("PayFor_Value"))
                            ' Only non-null amounts are added, and each one goes into both the
                            ' grand total and the running subtotal of the current group.
                            dblTotalCash = dblTotalCash + dblCash
                            intSubTotalCash = intSubTotalCash + dblCash
                            lvlTemp.SubItems.Add(Trim(dblCash.ToString))
                        Else
                            lvlTemp.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) Then
                            lvlTemp.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("PayFor_Type")))
                        Else
                            lvlTemp.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_State")) Then
                            lvlTemp.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_State")))
                        Else
                            lvlTemp.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            lvlTemp.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            lvlTemp.SubItems.Add(" ")
                        End If

                        ' The item Tag holds ListNo and SubItems(1).Tag holds BListNo, with "0"
                        ' when the value is null. Button4 reads the BListNo Tag.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            lvlTemp.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            lvlTemp.Tag = "0"
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("BListNo")) Then
                            lvlTemp.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("BListNo").ToString)
                        Else
                            lvlTemp.SubItems(1).Tag = "0"
                        End If

                        ListView2.Items.Add(lvlTemp)
                    Next

                    ' This closes the last payment-type group, which no type change in the loop
                    ' would ever close.
                    If strListType = "付款方式" Then
                        lvlTemp = New ListViewItem
                        lvlTemp.Text = "小计:"
                        lvlTemp.SubItems.Add(" ")
                        lvlTemp.SubItems.Add(" ")
                        lvlTemp.SubItems.Add(" ")
                        lvlTemp.SubItems.Add(" ")
                        lvlTemp.SubItems.Add(Trim(intSubTotalCash.ToString))
                        lvlTemp.SubItems.Add(strTotalCashName)
                        lvlTemp.SubItems.Add(" ")
                        lvlTemp.SubItems.Add(" ")
                        lvlTemp.UseItemStyleForSubItems = True
                        lvlTemp.BackColor = Color.WhiteSmoke
                        ListView2.Items.Add(lvlTemp)
                        intSubTotalCash = 0
                    End If

                    ' The grand total row is added last, and only when the query returned rows, so
                    ' an empty result leaves the list empty. MistyRose sets it apart from the
                    ' WhiteSmoke subtotal rows.
                    lvlTemp = New ListViewItem
                    lvlTemp.Text = "合计:"
                    lvlTemp.SubItems.Add(" ")
                    lvlTemp.SubItems.Add(" ")
                    lvlTemp.SubItems.Add(" ")
                    lvlTemp.SubItems.Add(" ")
                    lvlTemp.SubItems.Add(Trim(dblTotalCash.ToString))
                    lvlTemp.SubItems.Add(" ")
                    lvlTemp.SubItems.Add(" ")
                    lvlTemp.SubItems.Add(" ")
                    lvlTemp.UseItemStyleForSubItems = True
                    lvlTemp.BackColor = Color.MistyRose
                    ListView2.Items.Add(lvlTemp)
                End If
            End If
            mds.Clear()
        End If

        If ListView2.Items.Count > intOldListSelectIndex Then ListView2.Items(intOldListSelectIndex).Selected = True

        Exit Sub

err_:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' When CheckBox2 is checked, ListViewP is rebuilt by RefreshPOSPrintView and sent to the POS
    ''' printer form. Otherwise the list print form gets ListView1 as the main list plus up to two
    ''' sub-lists. Errors are cleared silently.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_

        Dim frmTemp As frmListViewPrintSet
        Dim strReportName As String
        Dim frmTemp2 As frmPOSPrinter


        If Me.CheckBox2.Checked = True Then
            RefreshPOSPrintView()
            frmTemp2 = New frmPOSPrinter
            frmTemp2.m_objListView = ListViewP
            If m_strRunsName.Length > 0 Then
                frmTemp2.m_strReportTitle = "总台交款报表" & "——" & m_strRunsName
            Else
                frmTemp2.m_strReportTitle = "总台交款报表"
            End If

            frmTemp2.ShowDialog()
            frmTemp2.Dispose()
            frmTemp2 = Nothing

        Else
            strReportName = "总台交款报表"
            If m_strRunsName.Length > 0 Then strReportName = strReportName & "——" & m_strRunsName
            frmTemp = New frmListViewPrintSet
            With frmTemp
                .m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                                       ", 操作员:" & Trim(Me.ComboBox1.Text) & _
                                        ",打印:" & Trim(main_ParamList.m_strUserName) & _
                                        ",时间:" & Now
            End With

            frmTemp.m_objListView = ListView1
            ' With CheckBox1 or CheckBox4 checked, ListView3 goes in the first sub-list slot and
            ' ListView2 in the second if CheckBox3 is checked. Otherwise ListView2 moves up to the
            ' first slot when CheckBox3 is checked.
            If Me.CheckBox1.Checked = True Or Me.CheckBox4.Checked = True Then
                frmTemp.m_objSubList1 = ListView3

                If Me.CheckBox3.Checked = True Then
                    frmTemp.m_objSubList2 = ListView2
                Else
                    frmTemp.m_objSubList2 = Nothing
                End If
            Else
                If Me.CheckBox3.Checked = True Then
                    frmTemp.m_objSubList1 = ListView2
                Else
                    frmTemp.m_objSubList1 = Nothing
                End If

                frmTemp.m_objSubList2 = Nothing
            End If

            ' A visible Label7 marks query mode, and the title is tagged with it.
            If Me.Label7.Visible = True Then
                frmTemp.m_strReportTitle = strReportName & " [查询模式]"
            Else
                frmTemp.m_strReportTitle = strReportName
            End If

            frmTemp.ShowDialog()
            frmTemp.Dispose()
            frmTemp = Nothing
        End If

        Exit Sub

err_:

        Err.Clear()

    End Sub

    ''' <summary>
    ''' While m_blnIsFristRefresh is set, selection changes are ignored, so filling the combo boxes
    ''' at startup does not start a reload. Otherwise the form reloads through Button1_Click and
    ''' focuses the list on the active tab.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_
        If m_blnIsFristRefresh = True Then Exit Sub
        Button1_Click(sender, e)
        If Me.TabControl1.SelectedTabIndex = 0 Then
            Me.ListView1.Focus()
        Else
            Me.ListView2.Focus()
        End If
        Exit Sub
err_:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Changing ComboBox2 or ComboBox3 only moves focus to TextBox1; the detail list is refreshed
    ''' later by Enter or Button5.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox3.SelectedIndexChanged
        On Error GoTo err_

        If m_blnIsFristRefresh = True Then Exit Sub
        Me.TextBox1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        RefreshPayForList()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            RefreshPayForList()
        End If

    End Sub

    ''' <summary>
    ''' Opens the consumption view for the selected row's order. The grand total row is rejected by
    ''' its text. Subtotal rows have " " in the order column, which trims to length 0, so the length
    ''' check below rejects them along with any order number shorter than 5 characters.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_

        Dim strOrderNo As String
        Dim strListNo As String

        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                If Trim(ListView2.SelectedItems(0).Text) = "合计:" Then Exit Sub

                strOrderNo = Trim(ListView2.SelectedItems.Item(0).SubItems(2).Text)

                strListNo = Trim(CStr(ListView2.SelectedItems.Item(0).SubItems(1).Tag))
                If strOrderNo.Length < 5 Then Exit Sub

                ' An empty BListNo Tag becomes "0", the same value stored for a null BListNo.
                If Trim(strListNo) = "" Then
                    strListNo = "0"
                End If

                ShowOrderConsume(strOrderNo, strListNo, False, False, Nothing, False)
            End If
        End If

        Exit Sub

err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Checks Button4's enabled state first, so a double-click cannot open an order while that
    ''' button is disabled.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        If Me.Button4.Enabled = False Then Exit Sub
        Call Button4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Prints only the detail list ListView2, with the same date, operator, printer and time
    ''' subtitle as Button2 and a title ending in 明细表.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_

        Dim frmTemp As frmListViewPrintSet

        frmTemp = New frmListViewPrintSet
        With frmTemp
            .m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                                   ", 操作员:" & Trim(Me.ComboBox1.Text) & _
                                    ",打印:" & Trim(main_ParamList.m_strUserName) & _
                                    ",时间:" & Now
        End With

        frmTemp.m_objListView = ListView2
        If m_strRunsName.Length > 0 Then
            frmTemp.m_strReportTitle = "总台交款报表" & "——" & m_strRunsName & "   明细表"
        Else
            frmTemp.m_strReportTitle = "总台交款报表" & "——明细表"

        End If

        frmTemp.ShowDialog()
        frmTemp.Dispose()
        frmTemp = Nothing

        Exit Sub

err_:

        Err.Clear()
    End Sub

    ''' <summary>
    ''' Pads strText on the right with spaces up to intWidth, measured in bytes by GetStringLeng.
    ''' Longer text is returned unchanged and is never cut. For example, two characters stored as
    ''' two bytes each count as 4, so a width of 10 adds 6 spaces.
    ''' </summary>
    Private Function AppendFixed(ByVal strText As String, ByVal intWidth As Integer) As String
        On Error GoTo err_

        Dim intLen As Integer

        AppendFixed = strText
        intLen = GetStringLeng(strText)
        If intLen < intWidth Then
            AppendFixed = strText + Space(intWidth - intLen)
        End If
        Exit Function
err_:
        Err.Clear()
        AppendFixed = strText

    End Function

    ''' <summary>
    ''' Returns the byte count of the text in the system default encoding, so a wide character can
    ''' count as more than one. On an error it returns intLen; for a null string the Length call
    ''' fails before intLen is set, so the result is 0.
    ''' </summary>
    Private Function GetStringLeng(ByVal p_strText As String) As Integer
        On Error GoTo err_

        Dim intLen As Integer
        Dim mbArray() As Byte

        intLen = p_strText.Length

        mbArray = System.Text.Encoding.Default.GetBytes(p_strText)
        Return mbArray.Length

err_:
        Err.Clear()
        Return intLen
    End Function


End Class
