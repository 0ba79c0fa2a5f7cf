' Loads the departed-but-unsettled accounts tab and wires the form's refresh, close, print and
' tab-switch controls. RefreshOrderLWJBill builds two filtered queries for the current chain from
' the customer-type, saler and search controls, and fills ListView5 with one row per order whose
' Order_State is 1 and SelRoomState is 2. It appends a totals row at the end. The m_blnHaveRef
' flags, indexed by tab position, record which tabs hold loaded data. The tab-change handler
' reloads a tab only while its flag is False, and ButtonX1 clears every flag before refreshing the
' visible tab. The form-level sqlstr, mds and m_mds are reused as scratch state by this method.
Imports System.Data.SqlClient
Partial Public Class frmSitedManage
    Inherits DevComponents.DotNetBar.OfficeForm


    '刷新离未结账户
    Private Sub RefreshOrderLWJBill()
        ' On any failure the wait indicator is closed and the error is shown to the user. m_blnHaveRef(4)
        ' then stays False, so the next visit to this tab retries.
        On Error GoTo L2
        ' The wait indicator is opened first and closed on both the success and error paths, so
        ' any new exit point must close it too.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim i As Integer
        Dim intIndex As Integer = 0
        ' The selected index is captured before Clear because clearing discards the selection;
        ' with nothing selected it stays 0, so the first row gets selected after reload.
        If ListView5.SelectedItems.Count > 0 Then
            intIndex = ListView5.SelectedItems.Item(0).Index
        End If
        ListView5.Items.Clear()
        Dim lvtem As ListViewItem
        Dim m As Integer
        Dim strCustomType As String = Trim(ComboBox1.Text)
        ' The "<所有>" choice is turned into an empty string, which makes the Custom_Type condition
        ' below be skipped; ComboBox7 is compared against the same text to skip the SalerName
        ' condition.
        If strCustomType = "<所有>" Then
            strCustomType = ""
        End If
        Dim lngSumTotalValue As Double = 0
        Dim lngSumPaidFor As Double = 0
        Dim lngSumTotalValue_PaidFor As Double = 0
        Dim strOrderNo As String = ""
        Dim lngTotalValue As Double, lngPaidFor As Double, lngTotalValue_PaidFor As Double
        Dim strSQL As String
        ' Aggregate query: joins consume lines to their order and sums item and paid values per
        ' order; every filter appended below mirrors the ones later added to sqlstr, using the a/b
        ' aliases, so both result sets cover the same orders.
        strSQL = "SELECT a.Order_No,SUM(a.Item_Value)AS SumValue,SUM(a.PayFor_Value)AS SumPayFor FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Order_State=1 AND b.SelRoomState=2"
        ' Single quotes are doubled so the entered text stays inside the SQL string literal.
        strSQL &= " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
        If strCustomType.Length > 0 Then
            strSQL &= " AND b.Custom_Type='" & strCustomType.Replace("'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            strSQL &= " AND b.SalerName='" & Trim(ComboBox7.Text).Replace("'", "''") & "'"
        End If
        ' The search text is quote-doubled once and reused in every condition; blank text adds no
        ' search condition at all.
        Dim strSearch As String = Trim(TextBox1.Text).Replace("'", "''")
        Dim strSearchType As String
        If strSearch.Length > 0 Then
            strSearchType = Trim(ComboBox2.Text)
            If strSearchType = "<所有>" Then
                ' For "<所有>" the search ORs exact matches on order number, VIP sub-number and
                ' customer number with substring LIKE matches on name, link man, phone, company
                ' and remarks.
                strSQL = strSQL & " AND (a.Order_No='" & strSearch & "' OR b.Custom_Name LIKE '%" & strSearch & "%' OR b.Book_LinkMan LIKE '%" & strSearch & "%'"
                strSQL = strSQL & " OR b.Book_LinkTel LIKE '%" & strSearch & "%' OR b.Vip_SubNo='" & strSearch & "' OR b.Custom_No='" & strSearch & "'"
                strSQL = strSQL & " OR b.Custom_Company LIKE '%" & strSearch & "%' OR b.Remarks LIKE '%" & strSearch & "%')"
            Else
                Select Case strSearchType
                    Case "单号"
                        strSQL = strSQL & " AND(b.Order_No='" & strSearch & "')"
                    ' Search types with an empty branch (房号, 证件号, 详细地址, 省市地区) add no condition, so
                    ' those choices return every order passing the other filters.
                    Case "房号"
                    Case "名称"
                        strSQL = strSQL & " AND(b.Custom_Name LIKE '%" & strSearch & "%')"
                    Case "会员号"
                        strSQL = strSQL & " AND(b.Vip_SubNo='" & strSearch & "')"
                    Case "协议号"
                        strSQL = strSQL & " AND(b.Custom_No='" & strSearch & "')"
                    Case "证件号"
                    Case "联系电话"
                        strSQL = strSQL & " AND(b.Book_LinkTel LIKE '%" & strSearch & "%')"
                    Case "公司名称"
                        strSQL = strSQL & " AND(b.Custom_Company LIKE '%" & strSearch & "%')"
                    Case "详细地址"
                    Case "省市地区"
                    Case "备注说明"
                        strSQL = strSQL & " AND(b.Remarks LIKE '%" & strSearch & "%')"
                End Select
            End If
        End If
        strSQL = strSQL & " GROUP BY a.Order_No ORDER BY a.Order_No ASC"

        ' This per-order query is the one whose rows become list items, one item per returned
        ' order, sorted by order number.
        sqlstr = "SELECT Order_No,MadeTime,Custom_Name,Custom_Type,CheckInTime,CheckOutTime,SelRoomState,Book_LinkMan,Book_LinkTel,SalerName,"
        sqlstr &= "Vip_SubNo,Custom_No,Custom_Company,Remarks,TempFlag FROM TR_Order_Inform WHERE Order_State=1 AND SelRoomState=2 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
        If strCustomType.Length > 0 Then
            sqlstr &= " AND Custom_Type='" & strCustomType.Replace("'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr &= " AND SalerName='" & Trim(ComboBox7.Text).Replace("'", "''") & "'"
        End If
        strSearch = Trim(TextBox1.Text).Replace("'", "''")
        If strSearch.Length > 0 Then
            strSearchType = Trim(ComboBox2.Text)
            If strSearchType = "<所有>" Then
                sqlstr = sqlstr & " AND(Order_No='" & strSearch & "' OR Custom_Name LIKE '%" & strSearch & "%' OR Book_LinkMan LIKE '%" & strSearch & "%'"
                sqlstr = sqlstr & " OR Book_LinkTel LIKE '%" & strSearch & "%' OR Vip_SubNo='" & strSearch & "' OR Custom_No='" & strSearch & "'"
                sqlstr = sqlstr & " OR Custom_Company LIKE '%" & strSearch & "%' OR Remarks LIKE '%" & strSearch & "%')"
            Else
                Select Case strSearchType
                    Case "单号"
                        sqlstr = sqlstr & " AND(Order_No='" & strSearch & "')"
                    Case "房号"
                    Case "名称"
                        sqlstr = sqlstr & " AND(Custom_Name LIKE '%" & strSearch & "%')"
                    Case "会员号"
                        sqlstr = sqlstr & " AND(Vip_SubNo='" & strSearch & "')"
                    Case "协议号"
                        sqlstr = sqlstr & " AND(Custom_No='" & strSearch & "')"
                    Case "证件号"
                    Case "联系电话"
                        sqlstr = sqlstr & " AND(Book_LinkTel LIKE '%" & strSearch & "%')"
                    Case "公司名称"
                        sqlstr = sqlstr & " AND(Custom_Company LIKE '%" & strSearch & "%')"
                    Case "详细地址"
                    Case "省市地区"
                    Case "备注说明"
                        sqlstr = sqlstr & " AND(Remarks LIKE '%" & strSearch & "%')"
                End Select
            End If
        End If
        sqlstr = sqlstr & " Order By Order_No ASC"
        ' mds holds the display rows from sqlstr and m_mds the per-order sums from strSQL; both
        ' are cleared near the end of the method.
        mds = GetDateSet(sqlstr, True, False)
        m_mds = GetDateSet(strSQL, True, False)
        ' When the query fails to return a table or returns no rows, the list stays empty and no
        ' totals row is added, because the totals row is built only inside the m > 0 branch.
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m = mds.Tables(0).Rows.Count
                If m > 0 Then
                    ' m becomes the last row index so the inclusive For loop visits each row once.
                    m = m - 1
                    For i = 0 To m
                        lvtem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            strOrderNo = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            ' Missing values are shown as a single space so that every row keeps
                            ' the same number of sub-items and each column stays in its fixed
                            ' position.
                            strOrderNo = " "
                        End If
                        lvtem.Text = strOrderNo
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MadeTime")) Then
                            Dim MTime As Date = CDate(mds.Tables(0).Rows(i).Item("MadeTime"))
                            ' Mid from position 3 drops the first two characters of the formatted
                            ' text, leaving a two-digit year followed by month, day, hour and
                            ' minute.
                            lvtem.SubItems.Add(Mid(MTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) Then
                            strSearch = Trim(mds.Tables(0).Rows(i).Item("Custom_Name"))
                            ' The customer name is passed through CreateGuestInformPSW with mode 0
                            ' before display; link man uses mode 0 and phone mode 2 further down.
                            strSearch = main_ParamList.CreateGuestInformPSW(0, strSearch)
                            lvtem.SubItems.Add(strSearch)
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) Then
                            lvtem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Type")))
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckInTime")) Then
                            Dim TMD As Date = CDate(mds.Tables(0).Rows(i).Item("CheckInTime"))
                            lvtem.SubItems.Add(Mid(TMD.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckOutTime")) Then
                            Dim TMD As Date = CDate(mds.Tables(0).Rows(i).Item("CheckOutTime"))
                            lvtem.SubItems.Add(Mid(TMD.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        ' strCustomType is reused here for the room-state label; resetting it to a
                        ' space makes an unmatched or null state show blank, and the label later
                        ' decides the row colour.
                        strCustomType = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelRoomState")) Then
                            Select Case mds.Tables(0).Rows(i).Item("SelRoomState")
                                Case 0
                                    strCustomType = "未选房"
                                Case 1
                                    strCustomType = "已选房"
                                Case 2
                                    strCustomType = "已离店"
                            End Select
                        End If
                        lvtem.SubItems.Add(strCustomType)
                        ' If Order_No is null, strOrderNo still holds the space set above when
                        ' GetOrderScoreVal is called.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            strOrderNo = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        End If
                        ' Amounts are displayed and added to the running sums only when
                        ' GetOrderScoreVal returns True; otherwise both cells are blank and the
                        ' balance is forced to 0.
                        If GetOrderScoreVal(strOrderNo, lngTotalValue, lngPaidFor) Then
                            lvtem.SubItems.Add(Trim(lngTotalValue.ToString))
                            lvtem.SubItems.Add(Trim(lngPaidFor.ToString))
                            ' Balance is paid minus total, rounded to two decimals: total 300 and
                            ' paid 250 gives -50, while paid 500 gives 200; the balance sum adds
                            ' these signed values.
                            lngTotalValue_PaidFor = Math.Round(lngPaidFor - lngTotalValue, 2)
                            lngSumTotalValue = lngSumTotalValue + lngTotalValue
                            lngSumPaidFor = lngSumPaidFor + lngPaidFor
                            lngSumTotalValue_PaidFor = lngSumTotalValue_PaidFor + lngTotalValue_PaidFor
                        Else
                            lngTotalValue_PaidFor = 0
                            lvtem.SubItems.Add(" ")
                            lvtem.SubItems.Add(" ")
                        End If
                        ' A zero balance is left blank, so an order whose payments exactly match
                        ' its total shows an empty balance cell.
                        If lngTotalValue_PaidFor = 0 Then
                            lvtem.SubItems.Add(" ")
                        Else
                            lvtem.SubItems.Add(Trim(lngTotalValue_PaidFor.ToString))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkMan")) Then
                            strSearch = Trim(mds.Tables(0).Rows(i).Item("Book_LinkMan"))
                            strSearch = main_ParamList.CreateGuestInformPSW(0, strSearch)
                            lvtem.SubItems.Add(strSearch)
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkTel")) Then
                            strSearch = Trim(mds.Tables(0).Rows(i).Item("Book_LinkTel"))
                            strSearch = main_ParamList.CreateGuestInformPSW(2, strSearch)
                            lvtem.SubItems.Add(strSearch)
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Vip_SubNo")) Then
                            lvtem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Vip_SubNo")))
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_No")) Then
                            lvtem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_No")))
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SalerName")) Then
                            lvtem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SalerName")))
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Company")) Then
                            lvtem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Company")))
                        Else
                            lvtem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            lvtem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            lvtem.SubItems.Add(" ")
                        End If

                        ' SubItems(1).Tag carries "1" for rows with a positive TempFlag and "0"
                        ' otherwise; those rows are peach, and other rows labelled 已离店 are cyan.
                        Dim lvbackColor As Color = Color.White
                        lvtem.SubItems(1).Tag = "0"
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TempFlag")) Then
                            If mds.Tables(0).Rows(i).Item("TempFlag") > 0 Then
                                lvtem.SubItems(1).Tag = "1"
                                lvbackColor = Color.PeachPuff
                            Else
                                If strCustomType = "已离店" Then
                                    lvbackColor = Color.Cyan
                                End If
                            End If
                        Else
                            ' Because both queries keep only SelRoomState = 2, fetched rows
                            ' normally carry the 已离店 label, so rows without a positive TempFlag
                            ' come out cyan.
                            If strCustomType = "已离店" Then
                                lvbackColor = Color.Cyan
                            End If
                        End If
                        lvtem.BackColor = lvbackColor
                        ' UseItemStyleForSubItems makes the item's back colour cover every column
                        ' of the row.
                        lvtem.UseItemStyleForSubItems = True
                        ListView5.Items.Add(lvtem)
                    Next

                    ' Totals row: six blank sub-items, then the three sums at sub-item positions 7
                    ' to 9 to line up with total, paid and balance, then seven blanks to reach the
                    ' same 16 sub-items as an order row.
                    lvtem = New ListViewItem
                    lvtem.Text = "合计:"
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(Trim(lngSumTotalValue.ToString))
                    lvtem.SubItems.Add(Trim(lngSumPaidFor.ToString))
                    lvtem.SubItems.Add(Trim(lngSumTotalValue_PaidFor.ToString))
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.SubItems.Add(" ")
                    lvtem.UseItemStyleForSubItems = True
                    lvtem.BackColor = Color.WhiteSmoke
                    ListView5.Items.Add(lvtem)
                End If
            End If
            mds.Clear()
        End If
        If Not m_mds Is Nothing Then
            m_mds.Clear()
        End If

        ' The saved index is reselected only if it still exists; the totals row counts, so with
        ' three orders plus totals an old index of 5 selects nothing, while an index of 3 selects
        ' the totals row.
        If ListView5.Items.Count > intIndex Then
            ListView5.Items(intIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' The loaded flag is set only on the success path, so a failed load is retried on the next
        ' visit to the tab.
        m_blnHaveRef(4) = True
        Exit Sub
L2:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Forces a reload: clears all loaded flags, reloads only the visible tab, then re-checks the
    ''' two permission-gated buttons.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        '刷新数据
        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False
        m_blnHaveRef(3) = False
        m_blnHaveRef(4) = False
        ' Tab position maps to its refresh method in the same order as in
        ' SuperTabControl1_SelectedTabChanged; a new tab must be added in both places and to
        ' m_blnHaveRef.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                RefreshOrderAll()
            Case 1
                RefreshOrderRoomList()
            Case 2
                RefreshOrderTemp()
            Case 3
                RefreshOrderLWJList()
            Case 4
                RefreshOrderLWJBill()
        End Select
        ' ButtonX4 and ButtonX5 are enabled only when GetUserLimits grants the named right, so
        ' their state is re-evaluated on each refresh.
        If GetUserLimits("men_bar337") Then
            ButtonX4.Enabled = True
        Else
            ButtonX4.Enabled = False
        End If
        If GetUserLimits("men_bar384") Then
            ButtonX5.Enabled = True
        Else
            ButtonX5.Enabled = False
        End If
        Exit Sub
' Any error in this handler is cleared without being shown to the user.
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads a tab on first display only; once its m_blnHaveRef flag is True, switching back shows
    ''' the existing list without querying again.
    ''' </summary>
    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo L0
        ' While m_blnIsFristRef is True, tab changes trigger no loading and leave CheckBox1
        ' unchanged.
        If m_blnIsFristRef Then
            Exit Sub
        End If
        ' CheckBox1 is hidden first and shown again only for tab 1, so it is visible only on that
        ' tab.
        CheckBox1.Visible = False
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                If Not m_blnHaveRef(0) Then
                    RefreshOrderAll()
                End If
            Case 1
                CheckBox1.Visible = True
                If Not m_blnHaveRef(1) Then
                    RefreshOrderRoomList()
                End If
            Case 2
                If Not m_blnHaveRef(2) Then
                    RefreshOrderTemp()
                End If
            Case 3
                If Not m_blnHaveRef(3) Then
                    RefreshOrderLWJList()
                End If
            Case 4
                If Not m_blnHaveRef(4) Then
                    RefreshOrderLWJBill()
                End If
        End Select

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the print settings dialog for the list view of the visible tab, with a title matching
    ''' that tab.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        Dim v As New frmListViewPrintSet
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                v.m_objListView = ListView1
                v.m_strReportTitle = "在住管理——所有账户"
            Case 1
                v.m_objListView = ListView2
                v.m_strReportTitle = "在住管理——住房账户"
            Case 2
                v.m_objListView = ListView3
                v.m_strReportTitle = "在住管理——临时账户"
            Case 3
                v.m_objListView = ListView4
                v.m_strReportTitle = "在住管理——离未结明细"
            Case 4
                v.m_objListView = ListView5
                v.m_strReportTitle = "在住管理——离未结账户"
        End Select
        ' The subtitle records the filter controls' current text and the operator name for every
        ' tab, with Now taken when the subtitle is built.
        v.m_strReportSubTitle = "客源类型:" & Trim(ComboBox1.Text) & ",查询条件:" & Trim(ComboBox2.Text) & ",查询内容:" & Trim(TextBox1.Text) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
        v.ShowDialog()
        v.Dispose()
        ' When the dialog sets its save flag, ReadReportConfigSub is run for the printed list view
        ' and its result decides whether column headers are clickable.
        If v.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(v.m_objListView) Then
                v.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                v.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        v = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub


End Class
