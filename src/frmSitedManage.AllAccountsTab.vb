' Rebuilds ListView1 from the database, with one row for each order whose Order_State is 1 in the
' current chain, followed by a totals row. RefreshOrderAll reads the filter controls: customer
' type (ComboBox1), salesperson (ComboBox7), search column (ComboBox2) and search text (TextBox1).
' It applies the same conditions to two queries against TR_Order_Inform. For each order it asks
' GetOrderScoreVal for the consumption and paid amounts, derives the balance and adds all three to
' running totals. The wait panel stays up for the whole run, and afterwards the previously
' selected row index is selected again.
Imports Microsoft.VisualBasic.Compatibility
Imports Microsoft.VisualBasic.Compatibility.VB6

Imports System.Data.SqlClient

Partial Public Class frmSitedManage
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub RefreshOrderAll()

        ' Any failure jumps to the handler, which closes the wait panel and reports the error. The
        ' list may then stay partly filled, and m_blnHaveRef(0) is not set.
        On Error GoTo err_RefreshOrderAll

        ' The wait panel opened here must close on every exit, so both the normal end and the
        ' error handler call CloseWaitFor.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Dim strOrderNo As String
        Dim ForeColors As Color
        Dim MyItm As ListViewItem, strCustomType As String, dtDateValue As DateTime
        Dim strTemp As String, ItemCount As Integer, rowp As Integer, StrTemp1 As String
        Dim dblResult(2) As Double, dblItemValue As Double, dblPayForValue As Double
        Dim dblYaHeiyue As Double
        Dim strSql As String, strRoomState As String

        ' These are running totals for the footer row: index 0 sums consumption, 1 sums paid
        ' amounts and 2 sums balances, added only for orders where GetOrderScoreVal succeeds.
        dblResult(0) = 0 '消费
        dblResult(1) = 0 '交费
        dblResult(2) = 0 '余额

        ' Despite its name, this holds the row index of the current selection, so the same
        ' position can be selected again after the rebuild; it stays 0 when nothing is selected.
        Dim nColumnIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            nColumnIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' "<所有>" is the all option and drops the customer-type condition; single quotes are
        ' doubled so a quote typed in the box stays inside the SQL string literal.
        strCustomType = Trim(ComboBox1.Text)
        If strCustomType = "<所有>" Then strCustomType = ""
        strCustomType = strCustomType.Replace("'", "''")

        ' This first query joins each order to its TR_Consume_List rows and sums Item_Value and
        ' PayFor_Value per Order_No into m_mds, under the same chain, type, salesperson and search
        ' conditions as the list query below.
        strSql = "SELECT b.Order_No,SUM(c.Item_Value)AS SumValue,SUM(c.PayFor_Value)AS SumPayFor FRom TR_Order_Inform b,"
        strSql = strSql & " TR_Consume_List c WHERE c.Order_No=b.Order_No AND b.Order_State=1 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If strCustomType.Length > 0 Then
            strSql = strSql & " AND b.Custom_Type='" & strCustomType & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            strSql = strSql & " AND b.SalerName='" & Trim(ComboBox7.Text).Replace("'", "''") & "'"
        End If
        strTemp = Trim(TextBox1.Text)
        strTemp = strTemp.Replace("'", "''")
        ' Search text narrows the query only when it is non-empty. With "<所有>" the text is matched
        ' against all listed columns at once with OR: exact matches for order, member and
        ' agreement numbers, and LIKE substring matches for names, phone, company and remarks.
        If strTemp.Length > 0 Then
            StrTemp1 = Trim(ComboBox2.Text)
            If StrTemp1 = "<所有>" Then
                strSql = strSql & " AND(b.Order_No='" & strTemp & "' OR b.Custom_Name LIKE '%" & strTemp & "%' OR b.Book_LinkMan LIKE '%" & strTemp & "%'"
                strSql = strSql & " OR b.Book_LinkTel LIKE '%" & strTemp & "%' OR b.Vip_SubNo='" & strTemp & "' OR b.Custom_No='" & strTemp & "'"
                strSql = strSql & " OR b.Custom_Company LIKE '%" & strTemp & "%' OR b.Remarks LIKE '%" & strTemp & "%')"

            ElseIf StrTemp1 = "单号" Then '0
                ' Each single-column choice adds one condition; for example "名称" with text "abc"
                ' adds Custom_Name LIKE '%abc%'.
                strSql = strSql & " AND(b.Order_No='" & strTemp & "')"
            ElseIf StrTemp1 = "房号" Then '1
            ElseIf StrTemp1 = "名称" Then '2
                strSql = strSql & " AND(b.Custom_Name LIKE '%" & strTemp & "%')"
            ElseIf StrTemp1 = "会员号" Then '3
                strSql = strSql & " AND(b.Vip_SubNo='" & strTemp & "')"
            ElseIf StrTemp1 = "协议号" Then '4
                strSql = strSql & " AND(b.Custom_No='" & strTemp & "')"
            ElseIf StrTemp1 = "证件号" Then '5
            ElseIf StrTemp1 = "联系电话" Then '6
                strSql = strSql & " AND(b.Book_LinkTel LIKE '%" & strTemp & "%')"
            ElseIf StrTemp1 = "公司名称" Then '7
                strSql = strSql & " AND(b.Custom_Company LIKE '%" & strTemp & "%')"
            ElseIf StrTemp1 = "详细地址" Then '8
            ElseIf StrTemp1 = "省市地区" Then '9
            ElseIf StrTemp1 = "备注说明" Then
                strSql = strSql & " AND(b.Remarks LIKE '%" & strTemp & "%')"
            End If
        End If
        ' GROUP BY Order_No yields one summed row per order, so the only non-aggregate column
        ' selected must be Order_No.
        strSql = strSql & " GROUP BY b.Order_No ORDER BY b.Order_No ASC"
        m_mds = GetDateSet(strSql, True, False)

        ' Filters are read from the controls again so the second query gets the same conditions as
        ' the first, written without the b. alias because only TR_Order_Inform is queried.
        strCustomType = Trim(ComboBox1.Text)
        If strCustomType = "<所有>" Then strCustomType = ""
        strCustomType = strCustomType.Replace("'", "''")

        ' This row query supplies every display column plus SelRoomState and TempFlag, which drive
        ' the room-state text and the row colour.
        sqlstr = "SELECT Order_No,MadeTime,Custom_Name,Custom_Type,CheckInTime,CheckOutTime,SelRoomState,Book_LinkMan,Book_LinkTel,SalerName,"
        sqlstr = sqlstr & "Vip_SubNo,Custom_No,Custom_Company,Remarks,TempFlag FROM TR_Order_Inform WHERE Order_State=1 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        If strCustomType.Length > 0 Then
            sqlstr = sqlstr & " AND Custom_Type='" & strCustomType & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND SalerName='" & Trim(ComboBox7.Text).Replace("'", "''") & "'"
        End If
        strTemp = Trim(TextBox1.Text)
        strTemp = strTemp.Replace("'", "''")
        ' This mirrors the search block of the first query, so a search column added in one block
        ' needs adding in the other.
        If strTemp.Length > 0 Then
            StrTemp1 = Trim(ComboBox2.Text)
            If StrTemp1 = "<所有>" Then
                sqlstr = sqlstr & " AND(Order_No='" & strTemp & "' OR Custom_Name LIKE '%" & strTemp & "%' OR Book_LinkMan LIKE '%" & strTemp & "%'"
                sqlstr = sqlstr & " OR Book_LinkTel LIKE '%" & strTemp & "%' OR Vip_SubNo='" & strTemp & "' OR Custom_No='" & strTemp & "'"
                sqlstr = sqlstr & " OR Custom_Company LIKE '%" & strTemp & "%' OR Remarks LIKE '%" & strTemp & "%')"
            ElseIf StrTemp1 = "单号" Then '0
                sqlstr = sqlstr & " AND(Order_No='" & strTemp & "')"
            ElseIf StrTemp1 = "房号" Then '1
            ElseIf StrTemp1 = "名称" Then '2
                sqlstr = sqlstr & " AND(Custom_Name LIKE '%" & strTemp & "%')"
            ElseIf StrTemp1 = "会员号" Then '3
                sqlstr = sqlstr & " AND(Vip_SubNo='" & strTemp & "')"
            ElseIf StrTemp1 = "协议号" Then '4
                sqlstr = sqlstr & " AND(Custom_No='" & strTemp & "')"
            ElseIf StrTemp1 = "证件号" Then '5
            ElseIf StrTemp1 = "联系电话" Then '6
                sqlstr = sqlstr & " AND(Book_LinkTel LIKE '%" & strTemp & "%')"
            ElseIf StrTemp1 = "公司名称" Then '7
                sqlstr = sqlstr & " AND(Custom_Company LIKE '%" & strTemp & "%')"
            ElseIf StrTemp1 = "详细地址" Then '8
            ElseIf StrTemp1 = "省市地区" Then '9
            ElseIf StrTemp1 = "备注说明" Then
                sqlstr = sqlstr & " AND(Remarks LIKE '%" & strTemp & "%')"
            End If
        End If

        sqlstr = sqlstr & " Order By Order_No ASC"
        mds = GetDateSet(sqlstr, True, False)

        ' A Nothing result, or one with no tables, skips filling but still reaches reselection,
        ' closes the panel and sets the flag; zero rows also means no totals row.
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                ItemCount = mds.Tables(0).Rows.Count
                If ItemCount > 0 Then
                    ' The loop bound is the last row index, so a table of 3 rows runs rowp from 0
                    ' to 2.
                    ItemCount = ItemCount - 1
                    For rowp = 0 To ItemCount
                        ' Subitems are added in a fixed column order, and each null field gets a
                        ' single space so the later columns keep their positions.
                        MyItm = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Order_No")) = False Then '1.单号
                            MyItm.Text = Trim(mds.Tables(0).Rows(rowp).Item("Order_No")) '1.单号
                        Else
                            MyItm.Text = " " '1.单号
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("MadeTime")) = False Then '2.创建时间
                            dtDateValue = CDate(mds.Tables(0).Rows(rowp).Item("MadeTime"))
                            ' Mid from position 3 drops the first two year digits, so the
                            ' "yyyy-MM-dd HH:mm" text becomes "yy-MM-dd HH:mm".
                            MyItm.SubItems.Add(Mid(dtDateValue.ToString("yyyy-MM-dd HH:mm"), 3)) '2.创建时间
                        Else
                            MyItm.SubItems.Add(" ") '2.创建时间
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Custom_Name")) = False Then '3.客人姓名
                            strTemp = Trim(mds.Tables(0).Rows(rowp).Item("Custom_Name")) '3.
                            ' The name passes through CreateGuestInformPSW with mode 0 before
                            ' display; the contact name below uses the same mode and the phone
                            ' uses mode 2.
                            strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp) '初字母
                            MyItm.SubItems.Add(strTemp) '3.客人姓名
                        Else
                            MyItm.SubItems.Add(" ") '3.客人姓名
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Custom_Type")) = False Then '4.客人类型
                            MyItm.SubItems.Add(Trim(mds.Tables(0).Rows(rowp).Item("Custom_Type"))) '4.客人类型
                        Else
                            MyItm.SubItems.Add(" ") '4.客人类型
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("CheckInTime")) = False Then '5.入住日期
                            dtDateValue = CDate(mds.Tables(0).Rows(rowp).Item("CheckInTime"))
                            MyItm.SubItems.Add(Mid(dtDateValue.ToString("yyyy-MM-dd HH:mm"), 3)) '5.入住日期
                        Else
                            MyItm.SubItems.Add(" ") '5.入住日期
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("CheckOutTime")) = False Then '6.离店日期
                            dtDateValue = CDate(mds.Tables(0).Rows(rowp).Item("CheckOutTime"))
                            MyItm.SubItems.Add(Mid(dtDateValue.ToString("yyyy-MM-dd HH:mm"), 3)) '6.离店日期
                        Else
                            MyItm.SubItems.Add(" ") '6.离店日期
                        End If

                        strRoomState = " "
                        ' SelRoomState values 0, 1 and 2 map to not selected, selected and checked
                        ' out; any other value, or null, leaves a single space. strRoomState is
                        ' checked again later to pick the row colour.
                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("SelRoomState")) = False Then '选房结果
                            Select Case mds.Tables(0).Rows(rowp).Item("SelRoomState")
                                Case 0
                                    strRoomState = "未选房"
                                Case 1
                                    strRoomState = "已选房"
                                Case 2
                                    strRoomState = "已离店"
                            End Select
                        End If
                        MyItm.SubItems.Add(strRoomState) '7.选房结果

                        ' A null order number passes an empty string to GetOrderScoreVal.
                        strOrderNo = "" '计算1房帐
                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Order_No")) = False Then
                            strOrderNo = Trim(mds.Tables(0).Rows(rowp).Item("Order_No"))
                        End If
                        ' On success, the values in dblPayForValue and dblItemValue after the call
                        ' fill the consumption and paid columns, in that order.
                        If GetOrderScoreVal(strOrderNo, dblPayForValue, dblItemValue) = True Then
                            MyItm.SubItems.Add(Trim(dblPayForValue.ToString())) '消费金额
                            MyItm.SubItems.Add(Trim(dblItemValue.ToString())) '已付款

                            ' Balance is paid minus consumption, rounded to two places: paid 500
                            ' and consumption 320.5 give 179.5, which goes into dblResult(2) while
                            ' the two amounts go into their own totals.
                            dblYaHeiyue = Math.Round(dblItemValue - dblPayForValue, 2) '余额
                            dblResult(0) = dblResult(0) + dblPayForValue
                            dblResult(1) = dblResult(1) + dblItemValue
                            dblResult(2) = dblResult(2) + dblYaHeiyue
                        Else
                            ' A failed lookup shows blank amounts and adds nothing to the totals.
                            dblYaHeiyue = 0
                            MyItm.SubItems.Add(" ")
                            MyItm.SubItems.Add(" ")
                        End If
                        ' A zero balance, including the failed-lookup case, shows as blank instead
                        ' of 0.
                        If dblYaHeiyue = 0 Then
                            MyItm.SubItems.Add(" ") '余额
                        Else
                            MyItm.SubItems.Add(Trim(dblYaHeiyue.ToString())) '余额
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Book_LinkMan")) = False Then '联系人
                            strTemp = Trim(mds.Tables(0).Rows(rowp).Item("Book_LinkMan"))
                            strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp) '初字母
                            MyItm.SubItems.Add(strTemp) '联系人
                        Else
                            MyItm.SubItems.Add(" ") '联系人
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Book_LinkTel")) = False Then '联系人电话
                            strTemp = Trim(mds.Tables(0).Rows(rowp).Item("Book_LinkTel"))
                            MyItm.SubItems.Add(main_ParamList.CreateGuestInformPSW(2, strTemp)) '附加密码 联系人电话
                        Else
                            MyItm.SubItems.Add(" ") '联系人电话
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Vip_SubNo")) = False Then '会员号码
                            MyItm.SubItems.Add(Trim(mds.Tables(0).Rows(rowp).Item("Vip_SubNo"))) '会员号码
                        Else
                            MyItm.SubItems.Add(" ") '会员号码
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Custom_No")) = False Then '协议号
                            MyItm.SubItems.Add(Trim(mds.Tables(0).Rows(rowp).Item("Custom_No"))) '协议号
                        Else
                            MyItm.SubItems.Add(" ") '协议号
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("SalerName")) = False Then '销售员
                            MyItm.SubItems.Add(Trim(mds.Tables(0).Rows(rowp).Item("SalerName"))) '销售员
                        Else
                            MyItm.SubItems.Add(" ") '销售员
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Custom_Company")) = False Then '集团客户
                            MyItm.SubItems.Add(Trim(mds.Tables(0).Rows(rowp).Item("Custom_Company"))) '集团客户
                        Else
                            MyItm.SubItems.Add(" ") '集团客户
                        End If

                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("Remarks")) = False Then '备注
                            MyItm.SubItems.Add(Trim(mds.Tables(0).Rows(rowp).Item("Remarks"))) '备注
                        Else
                            MyItm.SubItems.Add(" ") '备注
                        End If

                        ' Colour precedence works as follows: TempFlag above 0 wins with PeachPuff
                        ' and tags subitem 1 with "1". Otherwise a checked-out order is Cyan, and
                        ' any other order stays White with tag "0".
                        ForeColors = Color.White
                        MyItm.SubItems(1).Tag = "0"
                        If IsDBNull(mds.Tables(0).Rows(rowp).Item("TempFlag")) = False Then '选房结果标志
                            If mds.Tables(0).Rows(rowp).Item("TempFlag") > 0 Then
                                MyItm.SubItems(1).Tag = "1"
                                ForeColors = Color.PeachPuff
                            Else
                                If strRoomState = "已离店" Then
                                    ForeColors = Color.Cyan '表示已离店的背景色
                                End If
                            End If
                        Else
                            If strRoomState = "已离店" Then
                                ForeColors = Color.Cyan '表示已离店的背景色
                            End If
                        End If

                        MyItm.BackColor = ForeColors
                        ' This makes the row background colour apply across every column.
                        MyItm.UseItemStyleForSubItems = True
                        ListView1.Items.Add(MyItm)

                    Next
                    ' In the totals row, six blanks put the three sums under the consumption, paid
                    ' and balance columns, and seven trailing blanks give it the same 17 columns
                    ' as an order row.
                    MyItm = New ListViewItem
                    MyItm.Text = "合计:"
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(Trim(dblResult(0).ToString()))
                    MyItm.SubItems.Add(Trim(dblResult(1).ToString()))
                    MyItm.SubItems.Add(Trim(dblResult(2).ToString()))
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.SubItems.Add(" ")
                    MyItm.UseItemStyleForSubItems = True
                    MyItm.BackColor = Color.WhiteSmoke
                    ListView1.Items.Add(MyItm)

                End If
            End If

            ' This drops the rows from mds once they have been copied into the list.
            mds.Clear()
        End If

        ' The old index is selected again only if the new list is long enough; the totals row
        ' counts, so the selection can land on it.
        If ListView1.Items.Count > nColumnIndex Then
            ListView1.Items(nColumnIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        ' Refresh flag entry 0 is set only on this normal path.
        m_blnHaveRef(0) = True
        Exit Sub
err_RefreshOrderAll:
        UcWaiterFor1.CloseWaitFor()
        MsgBox("刷新订单列表失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
End Class
