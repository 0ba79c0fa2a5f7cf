' Lists settled orders on the form's fourth tab and routes the buttons and tab switches to the
' right list and dialog. Tabs 0–3 show ListView1–ListView4, and SuperTabControl1.SelectedTabIndex
' picks which list every button works on. The m_blnHaveRef array marks which tabs are loaded: the
' query button clears all four entries, a tab switch reloads only a tab whose entry is False, and
' RefreshOrderInformD sets entry 3 once it finishes. The SQL text and result set go through the
' form-level sqlstr and mds, which RefreshOrderInformD and ButtonX4_Click both reuse. Most
' handlers trap errors with On Error and clear them without a message.
Imports DevComponents.DotNetBar
Imports System.Drawing.Color
Imports System.Math


Partial Public Class frmBillDoc
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Declared WithEvents so the Handles clauses on ButtonX4_Click and ButtonX5_Click attach to
    ''' them; ListView1_DoubleClick also reads their Enabled state to choose which of the two
    ''' handlers runs.
    ''' </summary>
    Friend WithEvents ButtonX4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ButtonX5 As DevComponents.DotNetBar.ButtonX


    '查询订单明细信息显示
    Private Sub RefreshOrderInformD()
        ' Fills ListView4 (tab 3). Any runtime error jumps to PROC_ERR, which closes the wait
        ' indicator and shows the error; the list can be left empty or partly filled.
        On Error GoTo PROC_ERR
        ' Both exit paths close this indicator again: the normal path at the end of the method and
        ' the PROC_ERR path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim nowdt As DateTime

        Dim row As Int32
        Dim I As Int32, j As Int32

        Dim itmX As ListViewItem
        Dim BillDoFlag As String

        ' Keeps the position of the selected row, not its order number, so the same position can
        ' be reselected after the reload. If row 5 was selected and the new query returns 3 rows,
        ' Items.Count 3 > 5 fails and nothing is selected.
        row = 0
        If ListView4.SelectedItems.Count > 0 Then
            row = ListView4.SelectedItems.Item(0).Index
        End If
        ListView4.Items.Clear()

        Dim strSelectType As String
        Dim strSelectText As String
        Dim strCustomName As String

        '客源类型
        strSelectType = Trim(ComboBox1.Text)
        ' "<所有>" is the all-types entry; turning it into an empty string makes the Length test
        ' below skip the Custom_Type filter.
        If strSelectType = "<所有>" Then
            strSelectType = ""
        End If

        ' Only orders with Order_State=3 in the current chain are read. Columns are added to the
        ' list in a different order from this SELECT (Remarks comes last), so the column layout
        ' follows the SubItems.Add calls, not this field list.
        sqlstr = "SELECT Order_No,MadeTime,Custom_Name,Custom_Type,CheckInTime,CheckOutTime,Book_LinkMan,Book_LinkTel,TempFlag,Vip_SubNo,Custom_No,Custom_Company,Remarks,ReckonTime,ReckonMan,PayForTypeTemp" + _
        " FROM TR_Order_Inform WHERE Order_State=3 AND Chain_No='" + Trim(main_ParamList.m_strCurrentChainNo) + "'"
        ' The range runs as text from the start of DateTime1's day to 23:59:59 on DateTime2's day,
        ' so picking the same day in both covers that whole day.
        sqlstr += " AND MadeTime>='" + DateTime1.Value.ToString("yyyy-MM-dd") + "' AND MadeTime<='" + DateTime2.Value.ToString("yyyy-MM-dd") + " 23:59:59'"

        If strSelectType.Length > 0 Then
            sqlstr += " AND Custom_Type='" + Replace(strSelectType, "'", "''") + "'"
        End If

        strSelectText = Trim(TextBox1.Text)
        ' Single quotes are doubled once here, before any branch, so every literal appended below
        ' uses the escaped text.
        strSelectText = Replace(strSelectText, "'", "''")
        If Len(strSelectText) > 0 Then
            ' strSelectType is reused for ComboBox2's field choice; the guest-type value it held
            ' was already appended above.
            strSelectType = Trim(ComboBox2.Text)
            If strSelectType = "<所有>" Then
                ' With "<所有>" the text is matched against eight columns inside one parenthesised
                ' OR group that closes after Remarks: exact match on Order_No, Vip_SubNo and
                ' Custom_No, substring LIKE on the rest.
                sqlstr += " AND(Order_No='" + strSelectText + "'" + _
                          " OR Custom_Name LIKE '%" + strSelectText + "%'" + _
                          " OR Book_LinkMan LIKE '%" + strSelectText + "%'"

                sqlstr += " OR Book_LinkTel LIKE '%" + strSelectText + "%'" + _
                          " OR Vip_SubNo='" + strSelectText + "'" + _
                          " OR Custom_No='" + strSelectText + "'"

                sqlstr += " OR Custom_Company LIKE '%" + strSelectText + "%'" + _
                          " OR Remarks LIKE '%" + strSelectText + "%')"


            ElseIf strSelectType = "单号" Then
                sqlstr += " AND(Order_No='" + strSelectText + "')"
            ElseIf strSelectType = "房号" Then

            ElseIf strSelectType = "名称" Then
                sqlstr += " AND(Custom_Name LIKE '%" + strSelectText + "%')"
            ElseIf strSelectType = "会员号" Then
                sqlstr += " AND(Vip_SubNo='" + strSelectText + "')"

            ElseIf strSelectType = "协议号" Then
                sqlstr += " AND(Custom_No='" + strSelectText + "')"
            ElseIf strSelectType = "证件号" Then

            ElseIf strSelectType = "联系电话" Then
                sqlstr += " AND(Book_LinkTel LIKE '%" + strSelectText + "%')"
            ElseIf strSelectType = "公司名称" Then
                sqlstr += " AND(Custom_Company LIKE '%" + strSelectText + "%')"
            ElseIf strSelectType = "详细地址" Then

            ElseIf strSelectType = "省市地区" Then

            ElseIf strSelectType = "备注说明" Then
                sqlstr += " AND(Remarks LIKE '%" + strSelectText + "%')"

            End If
        End If
        ' Rows arrive sorted by order number, and the list keeps that order because items are
        ' appended in row order.
        sqlstr = sqlstr + " Order By Order_No ASC"

        ' The result lands in the form-level mds, which ButtonX4_Click also reuses for its room
        ' lookup.
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' j is turned into the last row index so the loop runs 0..j; with zero rows the
                ' loop is skipped. The loop variable i is the same variable as the declared I,
                ' since VB names are not case-sensitive.
                j = mds.Tables(0).Rows.Count
                If j > 0 Then
                    j = j - 1
                    For i = 0 To j
                        ' Subitem positions are fixed: Text is the order number, then 1 MadeTime,
                        ' 2 name, 3 type, 4 check-in, 5 check-out, 6 contact, 7 phone, 8
                        ' temp-account flag, 9 Vip_SubNo, 10 Custom_No, 11 company, 12 ReckonTime,
                        ' 13 ReckonMan, 14 PayForTypeTemp, 15 Remarks.
                        itmX = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            itmX.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            ' A null becomes a single space rather than being skipped, so every
                            ' row has all subitems and the fixed index positions above hold;
                            ' ButtonX4_Click depends on SubItems(8).
                            itmX.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MadeTime")) Then
                            nowdt = CType(mds.Tables(0).Rows(i).Item("MadeTime"), Date)
                            ' Mid from position 3 drops the first two characters of "yyyy-MM-dd
                            ' HH:mm", which are the century digits, leaving "yy-MM-dd HH:mm". The
                            ' three other date columns are shortened the same way.
                            itmX.SubItems.Add(Mid(nowdt.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) Then
                            strCustomName = Trim(mds.Tables(0).Rows(i).Item("Custom_Name"))
                            ' The name is shown only after passing through CreateGuestInformPSW in
                            ' mode 0. The contact person uses the same mode and the phone number
                            ' uses mode 2.
                            strCustomName = main_ParamList.CreateGuestInformPSW(0, strCustomName)
                            itmX.SubItems.Add(strCustomName)
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Type")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckInTime")) Then
                            nowdt = CType(mds.Tables(0).Rows(i).Item("CheckInTime"), Date)
                            itmX.SubItems.Add(Mid(nowdt.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckOutTime")) Then
                            nowdt = CType(mds.Tables(0).Rows(i).Item("CheckOutTime"), Date)
                            itmX.SubItems.Add(Mid(nowdt.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkMan")) Then
                            strCustomName = Trim(mds.Tables(0).Rows(i).Item("Book_LinkMan"))
                            strCustomName = main_ParamList.CreateGuestInformPSW(0, strCustomName)
                            itmX.SubItems.Add(strCustomName)
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkTel")) Then
                            strCustomName = Trim(mds.Tables(0).Rows(i).Item("Book_LinkTel"))
                            strCustomName = main_ParamList.CreateGuestInformPSW(2, strCustomName)
                            itmX.SubItems.Add(strCustomName)
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        BillDoFlag = " "
                        ' Only a TempFlag above zero marks the row "临时账"; zero, a negative value
                        ' or null leave a space. This text in subitem 8 is what ButtonX4_Click
                        ' compares to choose the temporary-order form.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TempFlag")) Then
                            If mds.Tables(0).Rows(i).Item("TempFlag") > 0 Then
                                BillDoFlag = "临时账"
                            End If
                        End If
                        itmX.SubItems.Add(BillDoFlag)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Vip_SubNo")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Vip_SubNo")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_No")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_No")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Company")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Company")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ReckonTime")) Then
                            nowdt = CType(mds.Tables(0).Rows(i).Item("ReckonTime"), Date)
                            itmX.SubItems.Add(Mid(nowdt.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ReckonMan")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ReckonMan")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayForTypeTemp")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("PayForTypeTemp")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' UseItemStyleForSubItems makes every cell of a flagged row take the
                        ' item's cyan back color, not just the first cell.
                        If BillDoFlag = "临时账" Then
                            itmX.BackColor = Cyan
                            itmX.UseItemStyleForSubItems = True
                        End If

                        ListView4.Items.Add(itmX)

                    Next
                End If
            End If
            ' The rows have already been copied into list items, so the tables can be emptied
            ' here.
            mds.Clear()
        End If

        If ListView4.Items.Count > row Then
            ListView4.Items.Item(row).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        ' The flag is set only on this normal path; after an error it keeps its old value, so a
        ' False flag makes the next switch to tab 3 query again.
        m_blnHaveRef(3) = True
        Exit Sub
PROC_ERR:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    '查询
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo PROC_ERR
        ' All four flags are cleared but only the current tab is refreshed here, so each other tab
        ' reloads with the new filters the next time it is selected.
        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False
        m_blnHaveRef(3) = False
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                RefreshOrderInformA()
                Exit Sub
            Case 1
                RefreshOrderInformB()
                Exit Sub
            Case 2
                RefreshOrderInformC()
                Exit Sub
            Case 3
                RefreshOrderInformD()
                Exit Sub
        End Select

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '关闭
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged

        On Error GoTo PROC_ERR
        ' While m_blnIsFristRef is True, tab changes neither change controls nor load data.
        If m_blnIsFristRef Then Exit Sub
        ' Hidden on every switch and shown again only on tab 2 when m_blnCanCancelBillDo is set;
        ' ButtonX6_Click works on ListView3, which is tab 2's list.
        ButtonX6.Visible = False

        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                ' The date pickers are disabled on tabs 0 and 1 and enabled on tabs 2 and 3.
                DateTime1.Enabled = False
                DateTime2.Enabled = False
                If Not m_blnHaveRef(0) Then
                    RefreshOrderInformA()
                End If
                Exit Sub
            Case 1
                DateTime1.Enabled = False
                DateTime2.Enabled = False
                If Not m_blnHaveRef(1) Then
                    RefreshOrderInformB()
                End If
                Exit Sub
            Case 2
                DateTime1.Enabled = True
                DateTime2.Enabled = True
                If m_blnCanCancelBillDo Then
                    ButtonX6.Visible = True
                End If
                If Not m_blnHaveRef(2) Then
                    RefreshOrderInformC()
                End If
                Exit Sub
            Case 3
                DateTime1.Enabled = True
                DateTime2.Enabled = True
                If Not m_blnHaveRef(3) Then
                    RefreshOrderInformD()
                End If
                Exit Sub

        End Select
        Exit Sub

PROC_ERR:
        Err.Clear()
    End Sub


    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error Goto PROC_ERR
        ' The list and report title follow the current tab; for any index outside 0–3 neither is
        ' set before the dialog opens.
        Dim windowsOBJ = New frmListViewPrintSet()
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                windowsOBJ.m_objListView = Me.ListView1
                windowsOBJ.m_strReportTitle = "在住管理——所有账户"
            Case 1
                windowsOBJ.m_objListView = Me.ListView2
                windowsOBJ.m_strReportTitle = "在住管理——住房账户"
            Case 2
                windowsOBJ.m_objListView = Me.ListView3
                windowsOBJ.m_strReportTitle = "在住管理——临时账户"
            Case 3
                windowsOBJ.m_objListView = Me.ListView4
                windowsOBJ.m_strReportTitle = "在住管理——离未结账户"
        End Select
        ' The subtitle records the filters, operator and print time; Now is turned into text by
        ' VB's string concatenation.
        windowsOBJ.m_strReportSubTitle = "客源类型:" + Trim(ComboBox1.Text) + _
                                 ",查询条件:" + Trim(ComboBox2.Text) + _
                                 ",查询内容:" + Trim(Me.TextBox1.Text) + _
                                 ",操作员:" + Trim(main_ParamList.m_strUserName) + _
                                 ",打印时间:" + Now
        windowsOBJ.ShowDialog()
        windowsOBJ.Dispose()
        ' If the dialog saved column settings, ReadReportConfigSub reloads them into the same
        ' list, and its result decides whether the column headers can be clicked.
        If windowsOBJ.m_blnSaveConfitFlag Then
            '如果保存了设置,重新读取报表设置
            If ReadReportConfigSub(windowsOBJ.m_objListView) Then
                windowsOBJ.m_objListView.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Clickable
            Else
                windowsOBJ.m_objListView.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Nonclickable
            End If
        End If
        windowsOBJ = Nothing
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub


    '打开帐目
    Private Sub ButtonX4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo PROC_ERR
        Dim blnOrderFlag, blnTempFlag As Boolean
        Dim strOrderNo As String
        Dim strListNo As String
        Dim strRoomNo As String

        strRoomNo = ""
        strOrderNo = ""
        strListNo = ""
        blnTempFlag = False
        ' blnOrderFlag starts True and only the tab 0 branch clears it after showing the booking
        ' read-only. For tabs 1–3 the block below runs even with no selection, with an empty order
        ' number.
        blnOrderFlag = True

        '所有账户
        If SuperTabControl1.SelectedTabIndex = 0 Then
            If ListView1.Items.Count > 0 Then
                If ListView1.SelectedItems.Count > 0 Then
                    strOrderNo = Trim(ListView1.SelectedItems.Item(0).Text)
                    Dim frmOBJ As frmBookEdit
                    frmOBJ = New frmBookEdit("", "", "", "", "")
                    frmOBJ.m_blnNewFlag = False
                    frmOBJ.m_strDefRoomNo = ""
                    frmOBJ.m_strOrderNo = strOrderNo
                    frmOBJ.m_blnReadOnlyFlag = True
                    frmOBJ.ShowDialog()
                    frmOBJ.Dispose()
                    frmOBJ = Nothing
                    blnOrderFlag = False
                End If
            End If
            '住房账户
        ElseIf SuperTabControl1.SelectedTabIndex = 1 Then
            If ListView2.Items.Count > 0 Then
                If ListView2.SelectedItems.Count > 0 Then
                    strOrderNo = Trim(ListView2.SelectedItems.Item(0).Text)
                    ' Index 8 is the temp-account column filled by the refresh routines (for tab
                    ' 3, the BillDoFlag subitem); a temp order opens frmOrderTemp instead of the
                    ' check-in editor.
                    If Trim(ListView2.SelectedItems.Item(0).SubItems(8).Text) = "临时账" Then
                        blnTempFlag = True
                    End If
                End If
            End If
            '临时账户
        ElseIf SuperTabControl1.SelectedTabIndex = 2 Then
            If ListView3.Items.Count > 0 Then
                If ListView3.SelectedItems.Count > 0 Then
                    strOrderNo = Trim(ListView3.SelectedItems.Item(0).Text)
                    If Trim(ListView3.SelectedItems.Item(0).SubItems(8).Text) = "临时账" Then
                        blnTempFlag = True
                    End If
                End If
            End If
            '未结账户
        ElseIf SuperTabControl1.SelectedTabIndex = 3 Then
            If ListView4.Items.Count > 0 Then
                If ListView4.SelectedItems.Count > 0 Then
                    strOrderNo = Trim(ListView4.SelectedItems.Item(0).Text)
                    If Trim(ListView4.SelectedItems.Item(0).SubItems(8).Text) = "临时账" Then
                        blnTempFlag = True
                    End If
                End If
            End If
        End If

        If blnOrderFlag Then
            If blnTempFlag Then
                Dim frmOBJ As frmOrderTemp
                frmOBJ = New frmOrderTemp()
                frmOBJ.m_blnNewFlag = False
                frmOBJ.m_strOrderNo = Trim(strOrderNo)
                frmOBJ.ShowDialog()
                frmOBJ.Dispose()
                frmOBJ = Nothing
            Else
                ' Only room rows with Room_BillState above 1 are read. Sorting by that state
                ' ascending and using just the first row picks the room with the lowest such
                ' state. With no rows, ListNo and room number stay empty and ShowCheckInEdit is
                ' still called.
                sqlstr = "SELECT ListNo,Room_No FROM TR_Order_Room_List WHERE Room_BillState>1 AND Order_No='" + Replace(Trim(strOrderNo), "'", "''") + "'"
                sqlstr = sqlstr + " ORDER BY Room_BillState ASC"
                ' mds may still hold an earlier result, so it is emptied before being replaced.
                If Not mds Is Nothing Then
                    mds.Clear()
                End If
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                                strListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                                strRoomNo = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                            End If
                        End If
                    End If
                    mds.Clear()
                End If

                '所有账户//未结账户
                ShowCheckInEdit(strOrderNo, strListNo, strRoomNo, False, "", False, True, Nothing, False)
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' One handler serves all four lists: a double-click acts like ButtonX4 when it is enabled,
    ''' otherwise like ButtonX5, and does nothing when both are disabled. The list is passed on as
    ''' sender, which neither button handler reads.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick, ListView2.DoubleClick, ListView3.DoubleClick, ListView4.DoubleClick
        If ButtonX4.Enabled Then
            ButtonX4_Click(sender, e)
        ElseIf ButtonX5.Enabled Then
            ButtonX5_Click(sender, e)
        End If
    End Sub

    '账务处理
    Private Sub ButtonX5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo PROC_ERR
        ' The order number stays empty when the current list has no selection.
        Dim strOrderNo As String
        strOrderNo = ""
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                If ListView1.Items.Count > 0 Then
                    If ListView1.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView1.SelectedItems.Item(0).Text)
                    End If
                End If
            Case 1
                If ListView2.Items.Count > 0 Then
                    If ListView2.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView2.SelectedItems.Item(0).Text)
                    End If
                End If
            Case 2
                If ListView3.Items.Count > 0 Then
                    If ListView3.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView3.SelectedItems.Item(0).Text)
                    End If
                End If
            Case 3
                If ListView4.Items.Count > 0 Then
                    If ListView4.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView4.SelectedItems.Item(0).Text)
                    End If
                End If
        End Select
        ' Called even when nothing is selected, in which case the order number is empty. A settled
        ' order (tab 3) opens with the handling rights (结账返单, 付款调整, 结账补单), which the
        ' account checks against the user's own rights; the other tabs open read-only.
        ShowOrderConsume(strOrderNo, "0", SuperTabControl1.SelectedTabIndex = 3, SuperTabControl1.SelectedTabIndex <> 3, Nothing, False)
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '设置正常//终止账务
    Private Sub ButtonX6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo PROC_ERR
        Dim strOrderNo As String
        ' Acts only on tab 2's list and only with a row selected. ShowOrderConsume is called with
        ' both flags False, and a True result reloads tab 2 through RefreshOrderInformC.
        If ListView3.Items.Count > 0 Then
            If ListView3.SelectedItems.Count > 0 Then
                strOrderNo = Trim(ListView3.SelectedItems.Item(0).Text)
                If ShowOrderConsume(strOrderNo, "0", False, False, Nothing, False) Then
                    RefreshOrderInformC()
                End If
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

End Class
