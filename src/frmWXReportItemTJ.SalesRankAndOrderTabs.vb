' Fills two report tabs from the bill tables. One is a ranking of up to 100 items by quantity
' sold, shown in ListView4. The other lists one row per bill, shown in ListView5. Both refresh
' methods follow the same path: remember the selected row index, clear the list, mark their tab's
' Tag as loaded, and build SQL in the shared sqlstr field from the same state check boxes, date
' pickers and search box. They then fill the shared mds field through GetDateSet and add one row
' per record plus a totals row.
Imports System.Math
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Partial Public Class frmWXReportItemTJ
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Bill list on tab 0. Its columns follow the order RefreshReportE adds sub-items: bill number,
    ''' trade time, Sub_No, count, value and state. Then come time/person pairs for payment,
    ''' send-out and finish, then receiver name, phone and address.
    ''' </summary>
    Friend WithEvents ListView5 As ListViewDoubleBuffered

    ''' <summary>
    ''' Builds the item ranking. It joins bill items to their bill headers, filters on the headers,
    ''' then groups and sums per item.
    ''' </summary>
    Private Sub RefreshReportD()
        On Error GoTo RefreshReportD_Error
        Dim i As Long
        Dim lvi As ListViewItem
        Dim SumValue(1) As Double
        Dim ItemValue As Double
        ' The position is kept rather than the item, because the list is rebuilt; the same
        ' position is reselected afterwards.
        Dim intSelectIndex As Integer = 0
        If ListView4.SelectedItems.Count > 0 Then intSelectIndex = ListView4.SelectedItems(0).Index
        ListView4.Items.Clear()
        For i = 0 To 1
            SumValue(i) = 0
        Next
        ' Marked as loaded before querying; only the error handler resets it.
        TabControl1.Tabs(4).Tag = "1"
        Dim tmpsql As String = ""

        ' Each checked box appends " OR b.BillState=n", so the chosen states are combined with OR.
        If CheckBox1.Checked = True Then tmpsql = tmpsql & " OR b.BillState=0"
        If CheckBox2.Checked = True Then tmpsql = tmpsql & " OR b.BillState=1"
        If CheckBox3.Checked = True Then tmpsql = tmpsql & " OR b.BillState=2"
        If CheckBox4.Checked = True Then tmpsql = tmpsql & " OR b.BillState=3"
        If CheckBox5.Checked = True Then tmpsql = tmpsql & " OR b.BillState=4"
        ' Mid from character 4 drops the leading " OR". For example, boxes 2 and 4 give "
        ' b.BillState=1 OR b.BillState=3". With no box checked the Else branch, which holds both
        ' statements, exits with ListView4 already cleared and the tab still marked.
        If tmpsql.Length > 8 Then tmpsql = Mid(tmpsql, 4) Else tmpsql = "" : Exit Sub
        ' BillState:0=未支付,1=已支付,2=已发货,3=已完成,4=已取消

        sqlstr = "SELECT TOP 100 a.Item_No,a.Item_Name,a.wxitemtype,a.Item_Unite,a.Item_Price,Sum(a.Item_Count)AS ItemCount,SUM(a.Item_Price * a.Item_Count)AS ItemValue FROM WX_Bill_Item a,WX_Bill_Inform b Where a.Bill_No=b.Bill_No And b.DListNo=0"
        ' The start is cut to the minute and the end keeps seconds. A start of 09:15:40 becomes
        ' '09:15', so bills from 09:15:00 on are included.
        sqlstr &= " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' After the Mid a single state term is 16 characters, so this test holds whenever
        ' execution gets here.
        If tmpsql.Length > 10 Then sqlstr = sqlstr & " And (" & tmpsql & ")"
        ' Single quotes are doubled so the text stays inside the SQL literals. The term is matched
        ' exactly against header and item columns, and with LIKE against address and item name.
        Dim strtmp As String = Trim(TextBox1.Text).Replace("'", "''")
        If strtmp.Length > 0 Then
            sqlstr = sqlstr & " And (b.Bill_No='" & strtmp & "' Or b.FinishMan='" & strtmp & "' Or b.SendOutMan='" & strtmp & "' Or b.ReceiveMan='" & strtmp & "' Or b.ReceiveTel='" & strtmp & "' Or b.ReceiveAddr Like '%" & strtmp & "%'"
            sqlstr = sqlstr & " Or a.wxitemtype='" & strtmp & "' Or a.Item_No='" & strtmp & "' Or a.Item_Name LIKE '%" & strtmp & "%')"
        End If

        ' Price is part of the grouping, so an item sold at two prices gives two rows. Ordering by
        ' the summed quantity with TOP 100 keeps the 100 highest-quantity rows.
        sqlstr &= "Group by a.Item_No,a.Item_Name,a.wxitemtype,a.Item_Unite,a.Item_Price Order By ItemCount DESC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Long = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' From here intCount is the last row index; the totals row adds 1 back to show
                    ' the row count.
                    intCount = intCount - 1
                    For i = 0 To intCount
                        lvi = New ListViewItem
                        ' A null column becomes a single space so the cell still exists and later
                        ' columns keep their positions.
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_No")) = False Then lvi.Text = Trim(mds.Tables(0).Rows(i)("Item_No")) Else lvi.Text = " "
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then lvi.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_Name"))) Else lvi.SubItems.Add(" ")
                        If IsDBNull(mds.Tables(0).Rows(i)("wxitemtype")) = False Then lvi.SubItems.Add(Trim(mds.Tables(0).Rows(i)("wxitemtype"))) Else lvi.SubItems.Add(" ")
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Unite")) = False Then lvi.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_Unite"))) Else lvi.SubItems.Add(" ")
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Price")) = False Then
                            ItemValue = mds.Tables(0).Rows(i)("Item_Price")
                            ' Trim on a Double turns it into text.
                            lvi.SubItems.Add(Trim(ItemValue))
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("ItemCount")) = False Then
                            ItemValue = mds.Tables(0).Rows(i)("ItemCount")
                            ' Only non-null counts enter the total.
                            SumValue(0) = SumValue(0) + ItemValue
                            lvi.SubItems.Add(ItemValue.ToString)
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("ItemValue")) = False Then
                            ItemValue = mds.Tables(0).Rows(i)("ItemValue")
                            SumValue(1) = SumValue(1) + ItemValue
                            lvi.SubItems.Add(ItemValue.ToString)
                        Else
                            ItemValue = 0
                        End If
                        ListView4.Items.Add(lvi)
                    Next i
                    ' The totals row puts the row count under the name column and the two sums
                    ' under the count and value columns.
                    lvi = New ListViewItem
                    lvi.Text = "合计: "
                    lvi.SubItems.Add(Trim((intCount + 1).ToString) & " 条")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(Trim(SumValue(0).ToString))
                    lvi.SubItems.Add(Trim(SumValue(1).ToString))
                    ' UseItemStyleForSubItems makes the Linen background cover the whole row.
                    lvi.BackColor = Color.Linen : lvi.UseItemStyleForSubItems = True
                    ListView4.Items.Add(lvi)
                End If
            End If
            ' Empties the shared dataset once its rows are copied into the list.
            mds.Clear()
        End If
        ' Reselects the old position only if the new list still reaches it.
        If ListView4.Items.Count > intSelectIndex Then ListView4.Items(intSelectIndex).Selected = True
        lvi = Nothing
        Exit Sub
' Any runtime error ends the refresh, shows the error text and leaves whatever rows were already added.
' The tab's mark is cleared so the tab loads again on its next visit.
RefreshReportD_Error: lvi = Nothing : TabControl1.Tabs(4).Tag = "" : MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the bill list from bill headers only, one row per bill, using the same filter
    ''' controls as RefreshReportD.
    ''' </summary>
    Private Sub RefreshReportE()
        On Error GoTo RefreshReportD_Error
        Dim i As Long
        Dim lvi As ListViewItem
        Dim SumValue(1) As Double
        Dim ItemValue As Double
        Dim billsta As Integer
        Dim tmpdata As Date
        Dim intSelectIndex As Integer = 0
        If ListView5.SelectedItems.Count > 0 Then intSelectIndex = ListView5.SelectedItems(0).Index
        ListView5.Items.Clear()
        For i = 0 To 1
            SumValue(i) = 0
        Next
        ' Tab 0 is marked here, unlike tab 4 in RefreshReportD.
        TabControl1.Tabs(0).Tag = "1"
        Dim tmpsql As String = ""

        ' No table alias is used here, since only one table is queried. After the Mid a single
        ' term is " BillState=n", 12 characters, which passes the length test below.
        If CheckBox1.Checked = True Then tmpsql = tmpsql & " OR BillState=0"
        If CheckBox2.Checked = True Then tmpsql = tmpsql & " OR BillState=1"
        If CheckBox3.Checked = True Then tmpsql = tmpsql & " OR BillState=2"
        If CheckBox4.Checked = True Then tmpsql = tmpsql & " OR BillState=3"
        If CheckBox5.Checked = True Then tmpsql = tmpsql & " OR BillState=4"
        If tmpsql.Length > 8 Then tmpsql = Mid(tmpsql, 4) Else tmpsql = "" : Exit Sub
        ' BillState:0=未支付,1=已支付,2=已发货,3=已完成,4=已取消

        sqlstr = "SELECT * From WX_Bill_Inform Where TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And DListNo=0"
        If tmpsql.Length > 10 Then sqlstr = sqlstr & " And (" & tmpsql & ")"
        Dim strtmp As String = Trim(TextBox1.Text).Replace("'", "''")
        ' The search term is matched against header columns only; item number, type and name are
        ' not searched here.
        If strtmp.Length > 0 Then sqlstr = sqlstr & " And (Bill_No='" & strtmp & "' Or FinishMan='" & strtmp & "' Or SendOutMan='" & strtmp & "' Or ReceiveMan='" & strtmp & "' Or ReceiveTel='" & strtmp & "' Or ReceiveAddr Like '%" & strtmp & "%'" & ")"
        sqlstr = sqlstr & " Order By Bill_No ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Long = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For i = 0 To intCount
                        lvi = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(i)("Bill_No")) = False Then lvi.Text = Trim(mds.Tables(0).Rows(i)("Bill_No")) Else lvi.Text = " "
                        If IsDBNull(mds.Tables(0).Rows(i)("TradeTime")) = False Then tmpdata = mds.Tables(0).Rows(i)("TradeTime") : lvi.SubItems.Add(tmpdata.ToString("yyyy-MM-dd HH:mm")) Else lvi.SubItems.Add(" ")
                        If IsDBNull(mds.Tables(0).Rows(i)("Sub_No")) = False Then lvi.SubItems.Add(mds.Tables(0).Rows(i)("Sub_No")) Else lvi.SubItems.Add(" ")

                        If IsDBNull(mds.Tables(0).Rows(i)("ItemCount")) = False Then
                            ItemValue = mds.Tables(0).Rows(i)("ItemCount")
                            SumValue(0) = SumValue(0) + ItemValue
                            lvi.SubItems.Add(ItemValue.ToString)
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("ItemValue")) = False Then
                            ItemValue = mds.Tables(0).Rows(i)("ItemValue")
                            SumValue(1) = SumValue(1) + ItemValue
                            lvi.SubItems.Add(ItemValue.ToString)
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        ' A null state is treated as 0.
                        If IsDBNull(mds.Tables(0).Rows(i)("BillState")) = False Then billsta = mds.Tables(0).Rows(i)("BillState") Else billsta = 0
                        ' Any state outside 1 to 4 is labelled 未支付.
                        Dim strBillSta As String = "未支付"
                        Select Case billsta
                            Case 1
                                strBillSta = "已支付"
                            Case 2
                                strBillSta = "已发货"
                            Case 3
                                strBillSta = "已完成"
                            Case 4
                                strBillSta = "已取消"
                            Case Else
                                strBillSta = "未支付"
                        End Select
                        lvi.SubItems.Add(strBillSta)
                        ' Each stage always adds exactly two sub-items, real or blank, so the
                        ' receiver columns stay in place. Payment time and type are shown for
                        ' states 1 to 3.
                        If billsta > 0 And billsta <> 4 Then
                            If IsDBNull(mds.Tables(0).Rows(i)("PayForTime")) = False Then tmpdata = mds.Tables(0).Rows(i)("PayForTime") : lvi.SubItems.Add(tmpdata.ToString("yyyy-MM-dd HH:mm")) Else lvi.SubItems.Add(" ")
                            If IsDBNull(mds.Tables(0).Rows(i)("PayForType")) = False Then lvi.SubItems.Add(mds.Tables(0).Rows(i)("PayForType")) Else lvi.SubItems.Add(" ")
                        Else : lvi.SubItems.Add(" ") : lvi.SubItems.Add(" ")
                        End If
                        ' Send-out time and person are shown for states 2 and 3. For example, a
                        ' state-2 bill shows payment and send-out but a blank finish pair.
                        If billsta > 1 And billsta <> 4 Then
                            If IsDBNull(mds.Tables(0).Rows(i)("SendOutTime")) = False Then tmpdata = mds.Tables(0).Rows(i)("SendOutTime") : lvi.SubItems.Add(tmpdata.ToString("yyyy-MM-dd HH:mm")) Else lvi.SubItems.Add(" ")
                            If IsDBNull(mds.Tables(0).Rows(i)("SendOutMan")) = False Then lvi.SubItems.Add(mds.Tables(0).Rows(i)("SendOutMan")) Else lvi.SubItems.Add(" ")
                        Else : lvi.SubItems.Add(" ") : lvi.SubItems.Add(" ")
                        End If
                        ' Finish time and person are shown for state 3 and above. A state-4 bill
                        ' therefore shows the finish pair but blank payment and send-out pairs.
                        If billsta > 2 Then
                            If IsDBNull(mds.Tables(0).Rows(i)("FinishTime")) = False Then tmpdata = mds.Tables(0).Rows(i)("FinishTime") : lvi.SubItems.Add(tmpdata.ToString("yyyy-MM-dd HH:mm")) Else lvi.SubItems.Add(" ")
                            If IsDBNull(mds.Tables(0).Rows(i)("FinishMan")) = False Then lvi.SubItems.Add(mds.Tables(0).Rows(i)("FinishMan")) Else lvi.SubItems.Add(" ")
                        Else : lvi.SubItems.Add(" ") : lvi.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("ReceiveMan")) = False Then lvi.SubItems.Add(mds.Tables(0).Rows(i)("ReceiveMan")) Else lvi.SubItems.Add(" ")
                        If IsDBNull(mds.Tables(0).Rows(i)("ReceiveTel")) = False Then lvi.SubItems.Add(mds.Tables(0).Rows(i)("ReceiveTel")) Else lvi.SubItems.Add(" ")
                        If IsDBNull(mds.Tables(0).Rows(i)("ReceiveAddr")) = False Then lvi.SubItems.Add(mds.Tables(0).Rows(i)("ReceiveAddr")) Else lvi.SubItems.Add(" ")

                        ListView5.Items.Add(lvi)
                    Next i
                    lvi = New ListViewItem
                    ' The row count goes into the first column here, because the second column
                    ' holds the trade time.
                    lvi.Text = "合计: " & Trim((intCount + 1).ToString) & " 条"
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    ' The sums sit under the count and value columns. The ten blanks that follow
                    ' pad the row to the 14 sub-items of a bill row.
                    lvi.SubItems.Add(Trim(SumValue(0).ToString))
                    lvi.SubItems.Add(Trim(SumValue(1).ToString))
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.BackColor = Color.Linen : lvi.UseItemStyleForSubItems = True

                    ListView5.Items.Add(lvi)
                End If
            End If
            mds.Clear()
        End If
        ' Reselects the old position only if the new list still reaches it.
        If ListView5.Items.Count > intSelectIndex Then ListView5.Items(intSelectIndex).Selected = True
        lvi = Nothing
        Exit Sub
' The label name repeats RefreshReportD's, which VB allows because line labels are local to their
' procedure. On error the Tag of tab 0 is cleared and the message is shown.
RefreshReportD_Error: lvi = Nothing : TabControl1.Tabs(0).Tag = "" : MsgBox(Err.Description, MsgBoxStyle.Exclamation) : Err.Clear()
    End Sub

End Class
