Imports DevComponents.DotNetBar.Controls
Imports System.Data.OleDb
Imports System.Drawing.Printing
Imports DevComponents.Editors

Partial Public Class frmReportPayOther
    Inherits DevComponents.DotNetBar.OfficeForm

    ' 执行一次 付款数据查询
    Private Sub RefreshPayForList()
        ' Any runtime error in the query or in the list build jumps to l_err0, which shows the
        ' error text in a message box and leaves; rows already added stay in ListView2.
        On Error GoTo l_err0

        Dim m_dtmDateTime As DateTime
        Dim m_cont, m_sublop As Integer
        ' 记录上次选择的项目
        Dim m_intLastSelect As Integer = 0
        ' Remembers the position of the selected row before the list is cleared, so the same index
        ' (not necessarily the same record) can be reselected after the rebuild at the end of this
        ' method.
        If Me.ListView2.SelectedItems.Count > 0 Then
            m_intLastSelect = Me.ListView2.SelectedItems(0).Index

        End If
        ' 清空原有列表

        Me.ListView2.Items.Clear()

        Dim listitem2 As ListViewItem
        Dim m_strDatetime, m_strDatetime2 As String '时间
        Dim user_name, m_strOrderNoValue, m_strEndvalue, m_strWorkTime As String ' 操作员

        Dim item_state, pay_for_type As String
        Dim pay_for_value, i As Double

        ' Each filter that is left at "<所有>" becomes an empty string, and an empty filter adds no
        ' clause to the query below. Single quotes are doubled so that a quote typed by the user
        ' stays inside the SQL string literal.
        user_name = Trim(Me.ComboBox1.Text)
        m_strDatetime = Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        m_strDatetime2 = Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        If user_name = "<所有>" Then
            user_name = ""
        End If
        user_name = Replace(user_name, "'", "''")
        m_strOrderNoValue = Replace(Trim(Me.ComboBox2.Text), "'", "''") ' 付款方式

        If m_strOrderNoValue = "<所有>" Then
            m_strOrderNoValue = ""
        End If


        item_state = Replace(Trim(Me.ComboBox3.Text), "'", "''")
        If item_state = "<所有>" Then
            item_state = ""
        End If
        ' 其他选项
        m_strEndvalue = Replace(Trim(Me.TextBox1.Text), "'", "''")

        ' When m_blnIsNewFlag is set, the query lists payments not yet attached to any list
        ' (PayOtherListNo=0) with a trade time before DateTime2. Otherwise it lists payments
        ' already attached to the list numbered m_strDefListNo, with no time bound. Both branches
        ' keep only orders of the current chain, Credit_Flag 0 or 2, and a nonzero PayFor_Value.
        If m_blnIsNewFlag Then
            ' 但是新增状态
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Order_No,a.BListNo,a.Room_No,a.Item_Name,a.PayFor_Value,a.PayFor_Type,a.Item_State,a.Remarks FROM TR_Consume_List a,TR_Order_Inform b" '消费项目总表
            ' The join to TR_Order_Inform exists so that the chain number from main_ParamList can
            ' filter consumption rows by their order; times are compared as "yyyy-MM-dd HH:mm:ss"
            ' text.
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.Credit_Flag=0 OR a.Credit_Flag=2) AND a.TradeTime<" & "'" & m_strDatetime2 & "'"
            ' 付款方式
            If Not m_strOrderNoValue.Length <= 0 Then
                sqlstr = sqlstr & " AND a.PayFor_Type=" & "'" & m_strOrderNoValue & "'"
            End If
            If Not item_state.Length <= 0 Then
                sqlstr = sqlstr & " AND a.Item_State=" & "'" & item_state & "'"
            End If
            ' 其他选项

            If Not Len(m_strEndvalue) <= 0 Then
                ' The free-text value must match the order number, room number or Item_State
                ' exactly, or appear anywhere in Remarks; for example "102" finds room 102 and
                ' also any remark containing "102".
                sqlstr = sqlstr & " AND (a.Order_No='" & m_strEndvalue & "' OR a.Room_No='" & m_strEndvalue & "' OR a.Item_State='" & m_strEndvalue & "' OR a.Remarks LIKE '%" & m_strEndvalue & "%')"
            End If
            ' 付款状态
            If Not Len(user_name) <= 0 Then
                ' The operator filter exists only in this branch; with or without it, the same
                ' PayOtherListNo=0 and nonzero amount conditions close the WHERE clause.
                sqlstr = sqlstr & " AND a.TradeUser=" & "'" & user_name & "' AND a.PayOtherListNo=0 AND a.PayFor_Value<>0"
            Else
                sqlstr = sqlstr & " AND a.PayOtherListNo=0 AND a.PayFor_Value<>0"
            End If

        Else


            ' 但是不是新增状态
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Order_No,a.BListNo,a.Room_No,a.Item_Name,a.PayFor_Value,a.PayFor_Type,a.Item_State,a.Remarks FROM TR_Consume_List a,TR_Order_Inform b" '消费项目总表
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.Credit_Flag=0 OR a.Credit_Flag=2)"
            ' 付款方式
            If Not m_strOrderNoValue.Length <= 0 Then
                sqlstr = sqlstr & " AND a.PayFor_Type=" & "'" & m_strOrderNoValue & "'"
            End If
            If Not item_state.Length <= 0 Then
                sqlstr = sqlstr & " AND a.Item_State=" & "'" & item_state & "'"
            End If
            ' 其他选项

            If Not Len(m_strEndvalue) <= 0 Then
                sqlstr = sqlstr & " AND (a.Order_No='" & m_strEndvalue & "' OR a.Room_No='" & m_strEndvalue & "' OR a.Item_State='" & m_strEndvalue & "' OR a.Remarks LIKE '%" & m_strEndvalue & "%')"
            End If

            ' CLng raises a runtime error when m_strDefListNo is not numeric, sending control to
            ' the error handler before any query runs; a value like " 0012 " is written into the
            ' SQL as 12.
            sqlstr = sqlstr & " AND a.PayOtherListNo=" & CLng(Trim(Me.m_strDefListNo)).ToString() & " AND a.PayFor_Value<>0"
        End If

        ' 选择排序模式
        m_strWorkTime = Trim(Me.ComboBox4.Text)
        '
        Select Case m_strWorkTime

            Case "操作员"

                sqlstr = sqlstr + "ORDER BY a.TradeUser,a.TradeTime,a.BListNo ASC"
            Case "单号"

                sqlstr = sqlstr + "ORDER BY a.Order_No,a.TradeTime,a.BListNo ASC"
            Case "房号"

                sqlstr = sqlstr + "ORDER BY a.Room_No,a.TradeTime,a.BListNo ASC"
            Case "项目名称"

                sqlstr = sqlstr + "ORDER BY a.Item_Name,a.TradeTime,a.BListNo ASC"
            Case "付款方式"

                sqlstr = sqlstr + "ORDER BY a.PayFor_Type,a.TradeTime,a.BListNo ASC"
            Case "项目单号"

                sqlstr = sqlstr + "ORDER BY a.Item_State,a.TradeTime,a.BListNo ASC"
            Case Else
                sqlstr = sqlstr + "ORDER BY a.TradeTime,a.BListNo ASC"

        End Select

        ' The form-level dataset mds is emptied before it is replaced by the new result.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If

        ' The result is kept in mds only long enough to copy its rows into ListView2; it is
        ' cleared again once the list is built.
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    m_cont = mds.Tables(0).Rows.Count

                    ' Each data row becomes one ListView2 item with nine columns: time, operator,
                    ' order number, room number, item name, amount, payment type, Item_State and
                    ' remarks. A NULL field is shown as a single space so that every row has the
                    ' same number of columns.
                    For m_sublop = 0 To m_cont - 1
                        ' 

                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("TradeTime")) Then
                            m_dtmDateTime = CDate(mds.Tables(0).Rows(m_sublop).Item("TradeTime"))
                            m_strWorkTime = m_dtmDateTime.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            m_strWorkTime = ""
                        End If

                        ' 操作员

                        listitem2 = New ListViewItem
                        listitem2.Text = m_strWorkTime


                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("TradeUser")) Then
                            user_name = CStr(mds.Tables(0).Rows(m_sublop).Item("TradeUser"))
                            listitem2.SubItems.Add(Trim(user_name))
                        Else
                            listitem2.SubItems.Add(" ")
                        End If


                        ' 单号
                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("Order_No")) Then
                            item_state = CStr(mds.Tables(0).Rows(m_sublop).Item("Order_No"))
                            listitem2.SubItems.Add(Trim(item_state))
                        Else
                            listitem2.SubItems.Add(" ")
                        End If

                        ' 房号 - 相互转换
                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("Room_No")) Then
                            item_state = CStr(mds.Tables(0).Rows(m_sublop).Item("Room_No"))
                            listitem2.SubItems.Add(Trim(item_state))
                        Else
                            listitem2.SubItems.Add(" ")
                        End If

                        '项目名称
                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("Item_Name")) Then
                            item_state = CStr(mds.Tables(0).Rows(m_sublop).Item("Item_Name"))
                            listitem2.SubItems.Add(Trim(item_state))
                        Else
                            listitem2.SubItems.Add(" ")
                        End If

                        '付款金额
                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("PayFor_Value")) Then
                            pay_for_value = CDbl(mds.Tables(0).Rows(m_sublop).Item("PayFor_Value"))
                            ' i sums only non-NULL amounts; rows of 50 and -20 give a total of 30
                            ' in the summary row.
                            i += pay_for_value
                            listitem2.SubItems.Add(Trim(pay_for_value.ToString))
                        Else
                            listitem2.SubItems.Add(" ")
                        End If

                        '付款方式
                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("PayFor_Type")) Then
                            pay_for_type = CStr(mds.Tables(0).Rows(m_sublop).Item("PayFor_Type"))
                            listitem2.SubItems.Add(Trim(pay_for_type))
                        Else
                            listitem2.SubItems.Add(" ")
                        End If

                        '项目单号
                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("Item_State")) Then
                            item_state = CStr(mds.Tables(0).Rows(m_sublop).Item("Item_State"))
                            listitem2.SubItems.Add(Trim(item_state))
                        Else
                            listitem2.SubItems.Add(" ")
                        End If

                        ' 备注
                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("Remarks")) Then
                            item_state = CStr(mds.Tables(0).Rows(m_sublop).Item("Remarks"))
                            listitem2.SubItems.Add(Trim(item_state))
                        Else
                            listitem2.SubItems.Add(" ")
                        End If
                        '项目序
                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("ListNo")) Then

                            ' ListNo is stored as text in the item's Tag, "0" when NULL, keeping
                            ' the record number behind each displayed row.
                            listitem2.Tag = Trim(mds.Tables(0).Rows(m_sublop).Item("ListNo").ToString)
                        Else
                            listitem2.Tag = "0"
                        End If
                        ' 单号中的列 ，标记子项的 列表项目序
                        If Not IsDBNull(mds.Tables(0).Rows(m_sublop).Item("BListNo")) Then

                            ' BListNo is stored on sub-item 1 (the operator column); Button4_Click
                            ' reads it from there and passes it to ShowOrderConsume together with
                            ' the order number in sub-item 2.
                            listitem2.SubItems(1).Tag = Trim(mds.Tables(0).Rows(m_sublop).Item("BListNo").ToString)
                        Else
                            listitem2.SubItems(1).Tag = "0"
                        End If

                        ' 添加到列表中
                        Me.ListView2.Items.Add(listitem2)


                    Next

                    ' 运行 添加合计行
                    listitem2 = New ListViewItem
                    ' The summary row is added only when the query returned rows. Its text "合计:"
                    ' is what Button4_Click checks to skip it. Four blanks put the total in the
                    ' amount column, and three more blanks fill the row out to nine columns.
                    listitem2.Text = "合计:"

                    listitem2.SubItems.Add(" ")
                    listitem2.SubItems.Add(" ")
                    listitem2.SubItems.Add(" ")
                    listitem2.SubItems.Add(" ")
                    listitem2.SubItems.Add(Trim(i.ToString))
                    listitem2.SubItems.Add(" ")
                    listitem2.SubItems.Add(" ")
                    listitem2.SubItems.Add(" ")
                    ' Using the item style for sub-items makes the MistyRose back colour cover
                    ' every cell of the summary row.
                    listitem2.UseItemStyleForSubItems = True
                    listitem2.BackColor = System.Drawing.Color.MistyRose

                    Me.ListView2.Items.Add(listitem2)

                End If
            End If
            mds.Clear()

        End If
        ' The earlier index is reselected only when the new list is long enough; if the list
        ' shrank, nothing is selected, and the index may now land on the summary row.
        If Me.ListView2.Items.Count > m_intLastSelect Then
            Me.ListView2.Items.Item(m_intLastSelect).Selected = True
        End If

l_exit0:
        Exit Sub
l_err0:
        MsgBox("查询付款数据失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        GoTo l_exit0
    End Sub
    ''' <summary>
    ''' With CheckBox2 checked the report goes to frmPOSPrinter using ListViewP; otherwise
    ''' frmListViewPrintSet prints ListView0 as the main list with up to two sub lists chosen by the
    ''' check boxes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo l_err0

        Dim objreportfrom As frmListViewPrintSet
        Dim objreportfrom2 As frmPOSPrinter

        '判断是否用打印机打印
        If Me.CheckBox2.Checked Then
            ' ListViewP is refilled first so the printer form receives current data.
            RefreshPOSPrintView()

            objreportfrom2 = New frmPOSPrinter
            objreportfrom2.m_objListView = Me.ListViewP
            objreportfrom2.m_strReportTitle = "总台交班报表"
            objreportfrom2.ShowDialog()
            objreportfrom2.Dispose()
            objreportfrom2 = Nothing
        Else

            objreportfrom = New frmListViewPrintSet
            ' 标尺左上角的打印位置
            objreportfrom.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 操作员:" & Trim(Me.ComboBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now


            objreportfrom.m_objListView = Me.ListView0
            ' Sub-list slots are filled in order: with CheckBox3, ListView1 takes slot 1 and
            ' ListView3 takes slot 2 if CheckBox1 or CheckBox4 is checked; without CheckBox3,
            ' ListView3 moves up to slot 1 under the same condition. Slot 2 is never filled while
            ' slot 1 is empty.
            If Me.CheckBox3.Checked Then
                ' 
                objreportfrom.m_objSubList1 = Me.ListView1
                If Me.CheckBox1.Checked Or Me.CheckBox4.Checked Then
                    objreportfrom.m_objSubList2 = Me.ListView3
                Else
                    objreportfrom.m_objSubList2 = Nothing
                End If
            Else
                If Me.CheckBox1.Checked Or Me.CheckBox4.Checked Then
                    objreportfrom.m_objSubList1 = Me.ListView3
                Else
                    objreportfrom.m_objSubList1 = Nothing
                End If

                objreportfrom.m_objSubList2 = Nothing

            End If
            ' Label7's visibility decides whether the title carries the "[查询模式]" suffix.
            If Me.Label7.Visible Then
                objreportfrom.m_strReportTitle = "总台交班报表 [查询模式]"
            Else
                objreportfrom.m_strReportTitle = "总台交班报表"
            End If
            objreportfrom.ShowDialog()
            objreportfrom.Dispose()
            objreportfrom = Nothing
        End If
l_exit0:
        Exit Sub
' Errors while preparing or showing the print form are cleared without any message.
l_err0:
        Err.Clear()
        GoTo l_exit0
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo l_err0
        '
        If m_blnIsFristRefresh Then
            Exit Sub
        End If

        ' 开始执行
        Me.Button1_Click(sender, e)

        If Me.TabControl1.SelectedTabIndex = 0 Then
            Me.ListView1.Focus()
        Else
            Me.ListView2.Focus()
        End If

l_exit0:
        Exit Sub
l_err0:
        Err.Clear()
        GoTo l_exit0
    End Sub


    ''' <summary>
    ''' ComboBox2 and ComboBox3 share this handler; changing either does not re-query but moves
    ''' focus to TextBox1, where Enter runs the detail query.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo l_err0
        '
        If m_blnIsFristRefresh Then
            Exit Sub
        End If

        Me.TextBox1.Focus()

l_exit0:
        Exit Sub
l_err0:
        Err.Clear()
        GoTo l_exit0
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Button5 and Enter in TextBox1 both rerun the detail query with the current filter
        ' values.
        RefreshPayForList()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then

            RefreshPayForList()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo l_err0
        Dim r_order_no, r_bind_id As String

        If Me.ListView2.Items.Count > 0 Then


            If Me.ListView2.SelectedItems.Count > 0 Then
                '判断是否是合计行
                If Trim(Me.ListView2.SelectedItems(0).Text) = "合计:" Then
                    Exit Sub
                End If
                ' 获取单号
                r_order_no = Trim(Me.ListView2.SelectedItems(0).SubItems(2).Text)
                ' 获取子项的列表项目序
                r_bind_id = Trim(CStr(Me.ListView2.SelectedItems(0).SubItems(1).Tag))

                ' An empty Tag is turned into "0", so ShowOrderConsume always receives a
                ' number-like string.
                If Trim(r_bind_id) = "" Then
                    r_bind_id = "0"
                End If

                ' 显示单据信息
                ShowOrderConsume(r_order_no, r_bind_id, False, False, Nothing, False)

            End If

        End If

l_exit0:
        Exit Sub
l_err0:
        Err.Clear()
        GoTo l_exit0
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' 点击查看单号 详细信息
        If Me.Button4.Enabled Then
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo l_err0

        Dim objreportfrom As frmListViewPrintSet

        objreportfrom = New frmListViewPrintSet
        ' The subtitle is built the same way as in Button2_Click's list-print path, but here
        ' ListView2, the detail list, is printed.
        objreportfrom.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
               ", 操作员:" & Trim(Me.ComboBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now
        objreportfrom.m_objListView = Me.ListView2
        objreportfrom.m_strReportTitle = "总台交班报表——明细表"
        objreportfrom.ShowDialog()
        objreportfrom.Dispose()
        objreportfrom = Nothing
l_exit0:
        Exit Sub
l_err0:
        Err.Clear()
        GoTo l_exit0
    End Sub


    Private Sub ListView0_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView0.DoubleClick

        On Error GoTo l_err0
        ' 是否允许 强制修改
        Dim index1 As Integer

        ' Manual editing of an amount in ListView0 is allowed only while TextX1 is enabled.
        If Not Me.TextX1.Enabled Then
            Exit Sub
        End If

        ' 记录副窗体 付款行序
        If Me.ListView0.Items.Count > 0 Then
            If Me.ListView0.SelectedItems.Count > 0 Then
                index1 = Me.ListView0.SelectedItems(0).Index
                ' 显示编辑框 设置其位置
                Me.TextX1.Text = Trim(Me.ListView0.Items.Item(index1).SubItems(1).Text)
                Me.TextX1.Tag = Trim(index1.ToString)
                Me.TextX1.Top = Me.ListView0.Items.Item(index1).Position.Y + 11
                Me.TextX1.Visible = True
                Me.TextX1.Focus()
            End If
        End If
l_exit0:
        Exit Sub
l_err0:
        Err.Clear()
        GoTo l_exit0
    End Sub

    Private Sub TextX1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextX1.LostFocus
        On Error GoTo l_err0
        ' 
        Dim m_int3 As Integer
        Dim m_dbl2 As Double

        ' The editor hides as soon as focus leaves. The typed text is parsed by
        ' main_ParamList.StringToDouble and written back into the row recorded in Tag, in the
        ' Double's own text form. RefreshPayOtherSum then recomputes the totals, and
        ' m_blnChangeLtVal marks the list as changed.
        Me.TextX1.Visible = False
        '1获取金额值
        m_int3 = CInt(main_ParamList.StringToLong(CStr(Me.TextX1.Tag)))
        m_dbl2 = main_ParamList.StringToDouble(Me.TextX1.Text)

        Me.ListView0.Items(m_int3).SubItems(1).Text = Trim(m_dbl2.ToString)

        ' 处理新的付款数据
        '刷新统计
        RefreshPayOtherSum()
        m_blnChangeLtVal = True

l_exit0:
        Exit Sub
l_err0:
        Err.Clear()
        GoTo l_exit0
    End Sub

    Private Sub TextX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextX1.KeyDown
        ' 回车按钮，提交 
        On Error GoTo l_err0

        ' Enter does not store the value itself; moving focus to ListView0 raises
        ' TextX1_LostFocus, which commits it.
        If e.KeyCode = Keys.Enter Then
            Me.ListView0.Focus()
        End If

l_exit0:
        Exit Sub
l_err0:
        Err.Clear()
        GoTo l_exit0
    End Sub
End Class
