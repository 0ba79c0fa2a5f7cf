''' <summary>
''' Lists voucher records from TR_Vouchers_Item in ListView1 and ends the list with a coloured
''' totals row that counts each state. The list can be filtered by a date range on one of three date
''' columns, by voucher type, by state, by chain, by a number-or-remarks search and by Sub_No. On
''' load the form sets the date range from the server clock, fills the chain, date-column, state and
''' type combos, loads the list once and enables three buttons according to user limits. After that,
''' RefreshVoucherList runs again from the query button, from Enter in either text box, and whenever
''' the edit, add or ButtonX2 dialog reports a change. Each data row keeps its ListNo in Tag, which
''' the edit and delete handlers use to address the record; the totals row has an empty Tag, so
''' those handlers ignore it. Handlers that use On Error clear the error silently, and the wait
''' indicator is closed on both the normal and the error path.
''' </summary>
Public Class frmVoucherList
    ''' <summary>
    ''' Server time is read once at load. It sets the default date range and is printed as the print
    ''' time in the report subtitle, so it does not move forward while the form stays open.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmVoucherList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        m_datServerTime = GetServerDate()
        ' The default range starts at midnight ten days before the server date and ends on the
        ' server date. Only the date part of DateTime2 matters for the query, because
        ' RefreshVoucherList appends 23:59:59 itself.
        DateTime1.Value = m_datServerTime.Date.AddDays(-10)
        DateTime2.Value = m_datServerTime.Date.AddHours(23.99)

        ' This is filled before the list is loaded because RefreshVoucherList reads ComboBoxC1 to
        ' build the chain filter.
        RefreshFormChainList(ComboBoxC1, True)

        ' This must run before RefreshVoucherList, which compares the combo texts set here. While
        ' ComboBox1 is still blank, the refresh would add an Item_Type='' condition.
        InitBasic()
        RefreshVoucherList()
        ' Each of these three buttons follows its own user-limit check. Button4 (edit) is not
        ' gated here, and the double-click edit depends on Button4.Enabled.
        If GetUserLimits("men_bar534") = True Then ButtonX1.Enabled = True Else ButtonX1.Enabled = False
        If GetUserLimits("men_bar535") = True Then Button6.Enabled = True Else Button6.Enabled = False
        If GetUserLimits("men_bar537") = True Then Button5.Enabled = True Else Button5.Enabled = False
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_
        ' Any error raised while sorting is discarded, so a header click never shows a message.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        On Error GoTo err_
        ' GroupBox1 stretches to the right edge. GroupBox2 matches that width and fills the rest
        ' of the height, and the list is inset by 4 and 10 pixels inside it.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub frmVoucherList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.ReSizeForm()
    End Sub
    Private Sub InitBasic()
        On Error GoTo err_
        Dim intIndex As Long
        Dim strType As String

        ' The indicator is closed both at the normal exit and in the error handler, so a failed
        ' type query cannot leave it open.
        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        '初始化时间过滤
        ComboBox0.Items.Clear()
        ' ComboBox0 picks which date column the range applies to. RefreshVoucherList matches these
        ' exact texts and falls back to TradeTime for anything else.
        ComboBox0.Items.Add("登记日期")
        ComboBox0.Items.Add("激活日期")
        ComboBox0.Items.Add("使用时间")
        ComboBox0.Text = "登记日期"

        ComboBox2.Items.Clear()
        ' After '<所有>', these entries map in order to Item_State 0 to 4 in RefreshVoucherList.
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("登记")
        ComboBox2.Items.Add("激活")
        ComboBox2.Items.Add("使用")
        ComboBox2.Items.Add("取消")
        ComboBox2.Items.Add("过期")

        Me.ComboBox1.Items.Clear()
        Me.ComboBox1.Items.Add("<所有>")
        ' Types are loaded only here, in ListNo order. Types added later through ButtonX1
        ' therefore appear only when the form is opened again.
        sqlstr = "Select Item_Type FROM TR_Vouchers_Type ORDER BY ListNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intIndex = mds.Tables(0).Rows.Count
                If intIndex > 0 Then
                    intIndex -= 1
                    For lngIdx As Long = 0 To intIndex
                        ' A NULL type is added as an empty entry, and choosing it filters on
                        ' Item_Type=''.
                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Item_Type")) = False Then
                            strType = Trim(mds.Tables(0).Rows(lngIdx).Item("Item_Type"))
                        Else
                            strType = ""
                        End If
                        Me.ComboBox1.Items.Add(strType)
                    Next
                End If
            End If
            mds.Clear()
        End If
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"

        Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_:
        Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    Private Sub RefreshVoucherList()
        On Error GoTo err_
        Dim strTmp As String
        Dim datTmp As Date
        Dim dblTmp(5) As Double
        Dim dblStatus As Double
        Dim intSelectItem As Integer
        Dim objListItem As ListViewItem
        Dim lngRecNo As Long
        Dim lngIdx As Long
        Dim strSqlPlus As String
        Dim strBeginDay As String
        Dim strEndDay As String
        Dim strStatus As String
        Dim strChainNo As String

        ' An empty chain number means no chain condition is added below.
        strChainNo = GetChainNoFromCombox(Me.ComboBoxC1.Text)

        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        intSelectItem = 0
        ' The selected row's position (0 if nothing is selected) is remembered so the same
        ' position can be selected again after the list is rebuilt.
        If Me.ListView1.SelectedItems.Count > 0 Then intSelectItem = Me.ListView1.SelectedItems(0).Index
        dblTmp(0) = 0
        dblTmp(1) = 0
        dblTmp(2) = 0
        dblTmp(3) = 0
        dblTmp(4) = 0
        Me.ListView1.Items.Clear()

        strBeginDay = Me.DateTime1.Value.ToString("yyyy-MM-dd")
        ' The end bound uses only the date of DateTime2 plus 23:59:59, so the whole last day is
        ' included. For example, equal start and end dates cover that day from 00:00:00 to
        ' 23:59:59.
        strEndDay = Me.DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59"

        ' TradeTime is the default date column. The condition is replaced, not extended, when
        ' ComboBox0 names one of the other two columns.
        strSqlPlus = "TradeTime>='" & strBeginDay & "' And TradeTime<='" & strEndDay & "'"

        If Trim(Me.ComboBox0.Text) = "激活日期" Then
            strSqlPlus = "StartTime>='" & strBeginDay & "' And StartTime<='" & strEndDay & "'"
        ElseIf Trim(Me.ComboBox0.Text) = "使用时间" Then
            strSqlPlus = "UsedTime>='" & strBeginDay & "' And UsedTime<='" & strEndDay & "'"
        End If

        sqlstr = "Select * From TR_Vouchers_Item Where " & strSqlPlus

        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            ' Single quotes in the user's text are doubled so the value stays one SQL string
            ' literal. Every text filter below does the same.
            sqlstr &= " AND Item_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If

        strStatus = Trim(Me.ComboBox2.Text)
        ' There is no Case Else, so '<所有>' or any typed text adds no state condition.
        Select Case strStatus
            Case "登记"
                sqlstr &= " AND Item_State=0"
            Case "激活"
                sqlstr &= " AND Item_State=1"
            Case "使用"
                sqlstr &= " AND Item_State=2"
            Case "取消"
                sqlstr &= " AND Item_State=3"
            Case "过期"
                sqlstr &= " AND Item_State=4"
        End Select

        If strChainNo.Length > 0 Then
            ' Rows with an empty Chain_No are included alongside the selected chain's rows. Those
            ' rows are displayed later as '所有'.
            sqlstr = sqlstr & " And (Chain_No='" & Replace(strChainNo, "'", "''") & "' Or Chain_No='')"
        End If

        If Trim(Me.TextBox1.Text).Length > 0 Then
            ' One search box matches either an exact Item_No or any Remarks containing the text.
            ' For example, 'A1' finds Item_No 'A1' and also a remark 'from A1 batch'.
            sqlstr = sqlstr & " And (Item_No='" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "' OR " & "Remarks Like '%" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "%')"
        End If

        If Trim(Me.TextBox2.Text).Length > 0 Then
            sqlstr = sqlstr & " And Sub_No='" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "'"
        End If

        sqlstr = sqlstr & " Order By Item_No DESC"

        ' The same mds object is reused across queries, so its previous contents are cleared
        ' before it is replaced.
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRecNo = mds.Tables(0).Rows.Count
                If lngRecNo > 0 Then
                    lngRecNo -= 1
                    For lngIdx = 0 To lngRecNo
                        ' Every column gets a subitem, with " " standing in for NULL, so column
                        ' positions never shift between rows.
                        objListItem = New ListViewItem

                        '券编号 抵用券种类  面额   有效天数  状态  登记日期 登记人员 所属会员  激活时间  激活人员 失效日期  使用时间  使用人员   备注  
                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Item_No")) = False Then
                            objListItem.Text = Trim(mds.Tables(0).Rows(lngIdx).Item("Item_No").ToString)
                        Else
                            objListItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Item_Type")) = False Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngIdx).Item("Item_Type").ToString))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Item_Value")) = False Then
                            ' Converting through CDbl shows the value in Double's default format.
                            ' For example, a stored 50.00 displays as "50".
                            dblStatus = CDbl(mds.Tables(0).Rows(lngIdx).Item("Item_Value"))
                            objListItem.SubItems.Add(Trim(dblStatus.ToString))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Item_Days")) = False Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngIdx).Item("Item_Days").ToString))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        strTmp = "登记"
                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Item_State")) = False Then
                            ' Each known state both picks a label and bumps its counter. A NULL or
                            ' out-of-range state shows '登记' but is not counted, so the five
                            ' counters can add up to less than the row count.
                            Select Case mds.Tables(0).Rows(lngIdx).Item("Item_State")
                                Case 0
                                    strTmp = "登记"
                                    dblTmp(0) += 1
                                Case 1
                                    strTmp = "激活"
                                    dblTmp(1) += 1
                                Case 2
                                    strTmp = "使用"
                                    dblTmp(2) += 1
                                Case 3
                                    strTmp = "取消"
                                    dblTmp(3) += 1
                                Case 4
                                    strTmp = "过期"
                                    dblTmp(4) += 1
                            End Select
                        End If
                        objListItem.SubItems.Add(strTmp)


                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("TradeTime")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(lngIdx).Item("TradeTime"))
                            objListItem.SubItems.Add(datTmp.ToString("yyyy-MM-dd"))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("TradeMan")) = False Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngIdx).Item("TradeMan")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Sub_No")) = False Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngIdx).Item("Sub_No")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("StartTime")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(lngIdx).Item("StartTime"))
                            ' A year of 1900 is treated as "no date" and shown blank. EndTime and
                            ' UsedTime below follow the same rule.
                            If datTmp.Year = 1900 Then
                                objListItem.SubItems.Add(" ")
                            Else
                                objListItem.SubItems.Add(datTmp.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("SendMan")) = False Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngIdx).Item("SendMan")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("EndTime")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(lngIdx).Item("EndTime"))
                            If datTmp.Year = 1900 Then
                                objListItem.SubItems.Add(" ")
                            Else
                                objListItem.SubItems.Add(datTmp.ToString("yyyy-MM-dd"))
                            End If
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("UsedTime")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(lngIdx).Item("UsedTime"))
                            If datTmp.Year = 1900 Then
                                objListItem.SubItems.Add(" ")
                            Else
                                objListItem.SubItems.Add(datTmp.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("UsedMan")) = False Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngIdx).Item("UsedMan")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Remarks")) = False Then
                            objListItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngIdx).Item("Remarks")))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        '所属分店 Chain_No
                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Chain_No")) = False Then
                            strTmp = Trim(mds.Tables(0).Rows(lngIdx).Item("Chain_No"))
                        Else
                            strTmp = ""
                        End If
                        ' An empty chain is shown as '所有', matching the Chain_No='' rows the chain
                        ' filter lets through.
                        If Trim(strTmp) = "" Then strTmp = "所有"
                        objListItem.SubItems.Add(strTmp)
                        '使用时段
                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Time1")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(lngIdx).Item("Time1"))
                        Else
                            ' A NULL time becomes 1900-01-01, which formats as 00:00. For example,
                            ' Time1 09:30 with Time2 NULL gives '09:30至00:00'.
                            datTmp = CDate("1900-01-01")
                        End If
                        strTmp = datTmp.ToString("HH:mm")

                        If IsDBNull(mds.Tables(0).Rows(lngIdx).Item("Time2")) = False Then
                            datTmp = CDate(mds.Tables(0).Rows(lngIdx).Item("Time2"))
                        Else
                            datTmp = CDate("1900-01-01")
                        End If
                        strTmp &= "至" & datTmp.ToString("HH:mm")

                        objListItem.SubItems.Add(strTmp)

                        ' ListNo is stored in Tag. The edit form and the delete statement both
                        ' take the record key from here.
                        objListItem.Tag = Trim(mds.Tables(0).Rows(lngIdx).Item("ListNo").ToString)
                        Me.ListView1.Items.Add(objListItem)
                    Next

                    objListItem = New ListViewItem
                    ' lngRecNo was decremented to the last index, so 1 is added back. For example,
                    ' 12 rows leave lngRecNo at 11 and display '合计:12'.
                    objListItem.Text = "合计:" & Trim((lngRecNo + 1).ToString)
                    objListItem.Tag = ""

                    ' The totals row has 15 subitems, the same as a data row. The state counts
                    ' fall under the type, registration-date, activation-time, usage-time and
                    ' remarks columns.
                    objListItem.SubItems.Add("登记:" & Trim(dblTmp(0).ToString) & "条")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")

                    objListItem.SubItems.Add("激活:" & Trim(dblTmp(1).ToString) & "条")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")

                    objListItem.SubItems.Add("使用:" & Trim(dblTmp(2).ToString) & "条")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")

                    objListItem.SubItems.Add("取消:" & Trim(dblTmp(3).ToString) & "条")
                    objListItem.SubItems.Add(" ")


                    objListItem.SubItems.Add("过期:" & Trim(dblTmp(4).ToString) & "条")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")

                    objListItem.BackColor = Color.Linen
                    ' With this set, the Linen background covers the whole row, not only the first
                    ' cell.
                    objListItem.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(objListItem)
                End If
            End If
            mds.Clear()
        End If

        ' The selection is restored by position. If the new list is shorter than that index, or
        ' empty, nothing is selected.
        If Me.ListView1.Items.Count > intSelectItem Then Me.ListView1.Items(intSelectItem).Selected = True
        Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_:
        Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshVoucherList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_

        Dim myForm As New frmListViewPrintSet
        ' The print setup form receives the ListView itself, so any saved column configuration is
        ' read back into this same control.
        myForm.m_objListView = Me.ListView1
        myForm.m_strReportTitle = Me.Text
        ' The subtitle records the dates, type, state and search text together with the load-time
        ' server time. The date column, chain and Sub_No filters are not included.
        myForm.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & _
                                    ", 类型:" & Trim(Me.ComboBox1.Text) & ", 状态:" & Trim(Me.ComboBox2.Text) & _
                                     ", 查找:" & Trim(Me.TextBox1.Text) & ", 打印:" & Me.m_datServerTime.ToString("yyyy-MM-dd HH:mm") & _
                                    ", 打印人:" & Trim(main_ParamList.m_strUserName)

        myForm.ShowDialog()
        ' The header's clickability is reset only when the print form reports a saved
        ' configuration, and then follows ReadReportConfigSub's result.
        If myForm.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(Me.ListView1) = True Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        myForm.Dispose()
        myForm = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown, TextBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in either text box runs the same query as Button1.
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_
        Dim myForm As frmVoucherEdit
        If Me.ListView1.Items.Count <= 0 OrElse Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub
        ' The totals row has an empty Tag, so selecting it does nothing here.
        If Trim(Me.ListView1.SelectedItems(0).Tag) = "" Then Exit Sub
        myForm = New frmVoucherEdit
        myForm.m_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        myForm.ShowDialog()
        ' The list is reloaded only when the edit form reports a change.
        If myForm.m_blnUpdateFlag = True Then RefreshVoucherList()
        myForm.Dispose()
        myForm = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        On Error GoTo err_
        ' Changing the type or state only moves focus to the search box. The list is not reloaded
        ' until a query is run.
        Me.TextBox1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_

        If main_ParamList.m_blnReportFindLongDay = False Then
            ' When long-range lookup is off, the start date cannot go earlier than
            ' m_datReportServerDay, and the time of day is kept. Setting Value raises this event
            ' again, but the new value is no longer earlier, so the check stops there.
            If (Me.DateTime1.Value < main_ParamList.m_datReportServerDay) Then Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo err_
        Dim strNo As String
        If Me.ListView1.Items.Count <= 0 OrElse Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub
        ' The totals row, whose Tag is empty, cannot be deleted.
        If Trim(Me.ListView1.SelectedItems(0).Tag) = "" Then Exit Sub
        If MsgBox("确实要删除选择的电子券吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        ' ListNo is inserted without quotes, as a number.
        sqlstr = "DELETE FROM TR_Vouchers_Item WHERE ListNo=" & Trim(Me.ListView1.SelectedItems(0).Tag)
        ' The log entry is written only when the delete succeeds, and the voucher number is read
        ' before the refresh clears the list. The list is reloaded either way.
        If RunCommSql(sqlstr, True, False, False) = True Then
            strNo = Trim(Me.ListView1.SelectedItems(0).Text)
            WriteUsedInform("删除电子券,券号:" & strNo)
        End If
        RefreshVoucherList()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click editing is available exactly when Button4 is enabled.
        If Me.Button4.Enabled = True Then Me.Button4_Click(sender, e)
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo err_
        Dim myForm As New frmVocuherAdd
        myForm.ShowDialog()
        ' The list is reloaded only when the add form reports that something was saved.
        If myForm.m_blnUpdateFlag = True Then RefreshVoucherList()
        myForm.Dispose()
        myForm = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_
        Dim myForm As New frmVoucherType
        ' The list is not refreshed after this dialog, and ComboBox1 keeps the types loaded at
        ' form load.
        myForm.ShowDialog()
        myForm.Dispose()
        myForm = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonX2.Click
        On Error GoTo err_
        Dim myForm As frmVoucherSMS
        myForm = New frmVoucherSMS()

        myForm.ShowDialog()
        ' The list is reloaded only when this dialog reports a change.
        If myForm.m_blnUpdateFlag = True Then RefreshVoucherList()
        myForm.Dispose()
        myForm = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
