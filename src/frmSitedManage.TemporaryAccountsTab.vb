' Fills ListView3 with open temporary orders (Order_State=1, TempFlag=1) for the current chain,
' filtered by the customer-type, search-field and salesperson choices on the form.
' RefreshOrderTemp builds two SQL strings with the same filters: a per-order sum over
' TR_Consume_List that is kept in the m_mds field, and an order query on TR_Order_Inform whose
' rows become the list items. For each order it asks GetOrderScoreVal for the paid and billed
' amounts, works out the amount still owed, and then appends a totals row. It writes the shared
' fields m_mds, mds and m_blnHaveRef. The wait control UcWaiterFor1 is opened at the start and
' closed on both the success and the error path.
Option Explicit On

Imports DevComponents.DotNetBar
Partial Public Class frmSitedManage
    Inherits DevComponents.DotNetBar.OfficeForm

    '刷新此单
    Private Sub RefreshOrderTemp()

        ' Set before the wait window is shown, so any later failure reaches RefreshOrderTemp_1,
        ' which closes that window again.
        On Error GoTo RefreshOrderTemp_1

        Dim str2 As String
        Dim item2 As ListViewItem
        Dim i As Integer
        Dim j As Integer
        Dim r As Integer
        Dim sqlstr As String
        Dim datetemp As DateTime
        Dim TextValue As String
        Dim OrderNo As String  '订单号
        Dim BalValue As Double   '消费金额或其它应支付金额
        Dim AlreadyPayValue As Double  '已支付的消费金额
        Dim RemainPayValue As Double      '尚剩未支付的消费金额
        Dim blnFindRes As Boolean
        Dim ValSum(2) As Double

        '显示等待窗口
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        '记录前显示位置
        r = 0
        ' r keeps the index of the selected row so the same position can be reselected after the
        ' list is rebuilt. With no selection it stays 0, so the first row is picked afterwards if
        ' the list is not empty.
        If ListView3.SelectedItems.Count > 0 Then
            r = ListView3.SelectedItems(0).Index
        End If

        '清零
        ValSum(0) = 0
        ' ValSum holds running totals for the paid (0), billed (1) and still-owed (2) amounts over
        ' all listed orders. Dim ValSum(2) gives indexes 0 to 2.
        ValSum(1) = 0
        ValSum(2) = 0
        ListView3.Items.Clear()

        '根据名称搜索条件
        sqlstr = "SELECT b.Order_No,"
        ' Joins orders to their consume lines and sums the item and paid values per order. Because
        ' it is an inner join, an order with no TR_Consume_List rows gives no row in this result.
        sqlstr = sqlstr & "SUM(c.Item_Value)AS SumValue,"
        sqlstr = sqlstr & "SUM(c.PayFor_Value)AS SumPayFor "
        sqlstr = sqlstr & "FRom TR_Order_Inform b,"
        sqlstr = sqlstr & " TR_Consume_List c "
        sqlstr = sqlstr & "WHERE c.Order_No=b.Order_No "
        sqlstr = sqlstr & "AND b.Order_State=1 "
        sqlstr = sqlstr & "AND b.TempFlag=1 "
        '区分集团公司
        sqlstr = sqlstr & "AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        TextValue = Trim(ComboBox1.Text)
        ' The placeholder <所有> means no customer-type filter. Other text has its single quotes
        ' doubled so it can sit inside a SQL string literal.
        If TextValue = "<所有>" Then
            TextValue = ""
        End If
        TextValue = Replace(TextValue, "'", "''")
        ' Text that is empty after trimming adds no customer-type condition.
        If Len(TextValue) > 0 Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & TextValue & "'"
        End If

        TextValue = Trim(Me.TextBox1.Text)
        TextValue = Replace(TextValue, "'", "''")
        If Len(TextValue) > 0 Then

            Select Case Trim(ComboBox2.Text)
                Case "<所有>"

                    ' With <所有> chosen as the search field, the text is matched exactly against
                    ' the order, VIP and agreement numbers, and as a substring against the name,
                    ' contact, phone, company and remarks.
                    sqlstr = sqlstr & " AND(b.Order_No='" & TextValue & "' OR  b.Custom_Name LIKE '%" & TextValue & "%' OR "
                    sqlstr = sqlstr & " b.Book_LinkMan LIKE '%" & TextValue & "%'"
                    sqlstr = sqlstr & " OR b.Book_LinkTel LIKE '%" & TextValue & "%' OR b.Vip_SubNo='" & TextValue & "' OR b.Custom_No='" & TextValue & "'"
                    sqlstr = sqlstr & " OR b.Custom_Company LIKE '%" & TextValue & "%' OR b.Remarks LIKE '%" & TextValue & "%')"

                Case "单号"

                    sqlstr = sqlstr & " AND(b.Order_No='" & TextValue & "')"

                Case "房号"

                Case "名称"

                    sqlstr = sqlstr & " AND(b.Custom_Name LIKE '%" & TextValue & "%')"

                Case "会员号"

                    sqlstr = sqlstr & " AND(b.Vip_SubNo='" & TextValue & "')"

                Case "协议号"

                    sqlstr = sqlstr & " AND(b.Custom_No='" & TextValue & "')"

                Case "证件号"

                Case "联系电话"

                    sqlstr = sqlstr & " AND(b.Book_LinkTel LIKE '%" & TextValue & "%')"

                Case "公司名称"

                    sqlstr = sqlstr & " AND(b.Custom_Company LIKE '%" & TextValue & "%')"

                Case "详细地址"

                Case "省市地区"

                Case "备注说明"

                    sqlstr = sqlstr & " AND(b.Remarks LIKE '%" & TextValue & "%')"

            End Select

        End If

        If Trim(Me.ComboBox7.Text) <> "<所有>" Then
            ' The salesperson filter applies to any choice other than <所有>, and the name is
            ' quote-escaped in the same way as the other filters.
            sqlstr = sqlstr & " AND b.SalerName='" & Replace(Trim(Me.ComboBox7.Text), "'", "''") & "'"
        End If

        ' Gives one result row per order, sorted by order number like the second query.
        sqlstr = sqlstr & " GROUP BY b.Order_No ORDER BY b.Order_No ASC"

        '获取描述当前单据的记录集
        m_mds = GetDateSet(sqlstr, True, False)

        '查询基本信息
        TextValue = Trim(ComboBox1.Text)
        If TextValue = "<所有>" Then
            TextValue = ""
        End If
        TextValue = Replace(TextValue, "'", "''")
        ' The second query repeats the chain, customer-type, salesperson and search filters, so
        ' the listed orders are the ones the summing query covers, plus any orders without consume
        ' rows.
        sqlstr = "SELECT Order_No,MadeTime,Custom_Name,Custom_Type,CheckInTime,CheckOutTime,SelRoomState,Book_LinkMan,Book_LinkTel,SalerName,"
        sqlstr = sqlstr & "Vip_SubNo,Custom_No,Custom_Company,Remarks "
        sqlstr = sqlstr & " FROM TR_Order_Inform WHERE Order_State=1 AND TempFlag=1 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If Len(TextValue) > 0 Then
            sqlstr = sqlstr & " AND Custom_Type='" & TextValue & "'"
        End If

        If Trim(Me.ComboBox7.Text) <> "<所有>" Then

            sqlstr = sqlstr & " AND SalerName='" & Replace(Trim(Me.ComboBox7.Text), "'", "''") & "'"

        End If

        TextValue = Trim(Me.TextBox1.Text)
        TextValue = Replace(TextValue, "'", "''")
        If Len(TextValue) > 0 Then

            Select Case Trim(ComboBox2.Text)

                Case "<所有>"

                    sqlstr = sqlstr & " AND(Order_No='" & TextValue & "' OR  Custom_Name LIKE '%" & TextValue & "%' OR "
                    sqlstr = sqlstr & " Book_LinkMan LIKE '%" & TextValue & "%'"
                    sqlstr = sqlstr & " OR Book_LinkTel LIKE '%" & TextValue & "%' OR Vip_SubNo='" & TextValue & "' OR Custom_No='" & TextValue & "'"
                    sqlstr = sqlstr & " OR Custom_Company LIKE '%" & TextValue & "%' OR Remarks LIKE '%" & TextValue & "%')"

                Case "单号"

                    sqlstr = sqlstr & " AND(Order_No='" & TextValue & "')"

                Case "房号"

                Case "名称"

                    sqlstr = sqlstr & " AND(Custom_Name LIKE '%" & TextValue & "%')"

                Case "会员号"

                    sqlstr = sqlstr & " AND(Vip_SubNo='" & TextValue & "')"

                Case "协议号"

                    sqlstr = sqlstr & " AND(Custom_No='" & TextValue & "')"

                Case "证件号"

                Case "联系电话"

                    sqlstr = sqlstr & " AND(Book_LinkTel LIKE '%" & TextValue & "%')"

                Case "公司名称"

                    sqlstr = sqlstr & " AND(Custom_Company LIKE '%" & TextValue & "%')"

                Case "详细地址"

                Case "省市地区"

                Case "备注说明"

                    sqlstr = sqlstr & " AND(Remarks LIKE '%" & TextValue & "%')"

            End Select

        End If

        ' Ascending order number fixes the row order in the list, and with it which row index r
        ' reselects.
        sqlstr = sqlstr & " Order By Order_No ASC"

        '处理查询
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then

            If mds.Tables.Count > 0 Then
                ' Rows are indexed from 0 to Count-1. With zero rows nothing is added, not even
                ' the totals row.
                i = mds.Tables(0).Rows.Count()
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i

                        ' Each item gets the order number plus 16 subitems in a fixed column
                        ' order. The totals row adds the same 16, so a column change must be made
                        ' in both places to keep the values aligned with the list columns.
                        item2 = New ListViewItem
                        '单号
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Order_No")) = False Then
                            item2.Text = Trim(CStr(mds.Tables(0).Rows(j).Item("Order_No")))
                        Else
                            ' A null field is shown as a single space instead of being skipped,
                            ' which keeps every later subitem in its own column.
                            item2.Text = " "
                        End If

                        '订房时间
                        If IsDBNull(mds.Tables(0).Rows(j).Item("MadeTime")) = False Then

                            datetemp = CDate(mds.Tables(0).Rows(j).Item("MadeTime"))
                            ' Formats the value as yyyy-MM-dd HH:mm, and Mid from position 3 drops
                            ' the first two year digits, leaving a two-digit year in the list.
                            str2 = Mid(datetemp.ToString("yyyy-MM-dd HH:mm"), 3)
                            item2.SubItems.Add(str2)

                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '客人名称
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Custom_Name")) = False Then

                            TextValue = Trim(CStr(mds.Tables(0).Rows(j).Item("Custom_Name")))
                            ' The guest name and the contact pass through CreateGuestInformPSW
                            ' with mode 0, and the phone with mode 2, before the result is added
                            ' to the row.
                            TextValue = main_ParamList.CreateGuestInformPSW(0, TextValue)
                            item2.SubItems.Add(TextValue)

                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '客人属性
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Custom_Type")) = False Then
                            item2.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Custom_Type"))))
                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '预抵时间
                        If IsDBNull(mds.Tables(0).Rows(j).Item("CheckInTime")) = False Then

                            datetemp = CDate(mds.Tables(0).Rows(j).Item("CheckInTime"))
                            str2 = Mid(datetemp.ToString("yyyy-MM-dd HH:mm"), 3)
                            item2.SubItems.Add(str2)

                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '预离时间
                        If IsDBNull(mds.Tables(0).Rows(j).Item("CheckOutTime")) = False Then

                            datetemp = CDate(mds.Tables(0).Rows(j).Item("CheckOutTime"))
                            str2 = Mid(datetemp.ToString("yyyy-MM-dd HH:mm"), 3)
                            item2.SubItems.Add(str2)

                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '订房状态
                        TextValue = " "
                        ' Only 0, 1 and 2 map to a label. A null or any other value leaves the
                        ' column as a space.
                        If IsDBNull(mds.Tables(0).Rows(j).Item("SelRoomState")) = False Then

                            ' The comparison is made on the raw field object against integer
                            ' cases.
                            Select Case mds.Tables(0).Rows(j).Item("SelRoomState")
                                '是否选房(0/1/2)
                                Case 0

                                    TextValue = "未选房"

                                Case 1

                                    TextValue = "已选房"

                                Case 2

                                    TextValue = "已离店"

                            End Select

                        End If

                        item2.SubItems.Add(TextValue)

                        '得到记录号
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Order_No")) = False Then

                            OrderNo = Trim(CStr(mds.Tables(0).Rows(j).Item("Order_No")))

                        Else

                            ' A null order number is passed to GetOrderScoreVal as an empty
                            ' string.
                            OrderNo = ""

                        End If

                        '已交金额
                        '项目金额
                        '余留金额
                        blnFindRes = GetOrderScoreVal(OrderNo, AlreadyPayValue, BalValue)
                        ' When the lookup succeeds, the paid and billed amounts go into the row
                        ' and the totals. The owed amount is rounded to 2 places: billed 350.5 and
                        ' paid 200 give 150.5. The totals add paid and billed unrounded and the
                        ' owed amount rounded.
                        If blnFindRes = True Then

                            item2.SubItems.Add(Trim(AlreadyPayValue.ToString()))
                            item2.SubItems.Add(Trim(BalValue.ToString()))
                            RemainPayValue = Math.Round(BalValue - AlreadyPayValue, 2)
                            ValSum(0) = ValSum(0) + AlreadyPayValue
                            ValSum(1) = ValSum(1) + BalValue

                            ValSum(2) = ValSum(2) + RemainPayValue

                        Else

                            ' When no amounts are found, the order shows blanks and adds nothing
                            ' to any of the three totals.
                            RemainPayValue = 0.0#
                            item2.SubItems.Add(" ")
                            item2.SubItems.Add(" ")

                        End If

                        '尚欠金额
                        If RemainPayValue = 0.0# Then
                            ' A zero owed amount, including a fully paid order, is shown blank
                            ' rather than as 0.
                            item2.SubItems.Add(" ")
                        Else
                            item2.SubItems.Add(Trim(RemainPayValue.ToString()))
                        End If

                        '联系人
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Book_LinkMan")) = False Then

                            TextValue = Trim(CStr(mds.Tables(0).Rows(j).Item("Book_LinkMan")))
                            TextValue = main_ParamList.CreateGuestInformPSW(0, TextValue)
                            item2.SubItems.Add(TextValue)

                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '联系电话
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Book_LinkTel")) = False Then

                            TextValue = Trim(CStr(mds.Tables(0).Rows(j).Item("Book_LinkTel")))
                            TextValue = main_ParamList.CreateGuestInformPSW(2, TextValue)
                            item2.SubItems.Add(TextValue)

                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '会员号
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Vip_SubNo")) = False Then
                            item2.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Vip_SubNo"))))
                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '协议号
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Custom_No")) = False Then
                            item2.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Custom_No"))))
                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '业务员
                        If IsDBNull(mds.Tables(0).Rows(j).Item("SalerName")) = False Then
                            item2.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("SalerName"))))
                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '公司名称
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Custom_Company")) = False Then
                            item2.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Custom_Company"))))
                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '备注说明
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Remarks")) = False Then
                            item2.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(j).Item("Remarks"))))
                        Else
                            item2.SubItems.Add(" ")
                        End If

                        '颜色
                        item2.ForeColor = Color.Red
                        ' UseItemStyleForSubItems makes the red fore colour apply to every column
                        ' of the order row.
                        item2.UseItemStyleForSubItems = True
                        ListView3.Items.Add(item2)

                    Next

                    '合计项
                    item2 = New ListViewItem

                    ' The totals row is appended after all orders. Only the three amount columns
                    ' are filled, and a WhiteSmoke background sets it apart from the red order
                    ' rows.
                    item2.Text = "合计:"

                    item2.SubItems.Add(" ") '订房时间
                    item2.SubItems.Add(" ") '客人名称
                    item2.SubItems.Add(" ") '客人属性
                    item2.SubItems.Add(" ") '预抵时间
                    item2.SubItems.Add(" ") '预离时间
                    item2.SubItems.Add(" ") '订房状态
                    ' These are the sums gathered in the loop, so orders for which
                    ' GetOrderScoreVal failed are not included.
                    item2.SubItems.Add(Trim(ValSum(0).ToString)) '已收金额
                    item2.SubItems.Add(Trim(ValSum(1).ToString())) '项目金额
                    item2.SubItems.Add(Trim(ValSum(2).ToString())) '未收金额
                    item2.SubItems.Add(" ") '联系人
                    item2.SubItems.Add(" ") '联系电话
                    item2.SubItems.Add(" ") '会员号
                    item2.SubItems.Add(" ") '协议号
                    item2.SubItems.Add(" ") '业务员
                    item2.SubItems.Add(" ") '公司名称
                    item2.SubItems.Add(" ") '备注说明

                    item2.UseItemStyleForSubItems = True
                    item2.BackColor = Color.WhiteSmoke

                    ListView3.Items.Add(item2)
                End If
            End If

            ' The DataSet is emptied once its rows have been copied into the list items.
            mds.Clear()

        End If

        '选中前选项
        If ListView3.Items.Count > r Then
            ' The old index is reused only if the rebuilt list is long enough. The totals row
            ' counts in Items.Count, so it can be the row that gets reselected.
            ListView3.Items.Item(r).Selected = True
        End If

        '隐藏等待窗口
        UcWaiterFor1.CloseWaitFor()

        '已刷新
        m_blnHaveRef(2) = True
        ' m_blnHaveRef(2) is set only on this path. Exit Sub keeps control from falling into the
        ' error handler below.
        Exit Sub

' Any runtime error in the method lands here. The wait window is closed, the error is shown to the
' user and then cleared, and m_blnHaveRef(2) stays unset, so the list can be left empty or only partly
' filled.
RefreshOrderTemp_1:


        '隐藏等待窗口
        UcWaiterFor1.CloseWaitFor()

        MsgBox("刷新订单失败:" & Err.Description, MsgBoxStyle.Exclamation)

        ' Resets the Err object after the message has been shown, so the handled error is not left
        ' set once the method returns.
        Err.Clear()
    End Sub
End Class
