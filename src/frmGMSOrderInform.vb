''' <summary>
''' Lists delivery order requests for a date range and lets the user filter, print, create, edit and
''' delete them. Load sets the default range to today, fills the branch, state and shift filter
''' boxes with InitBasic, then builds the list with RefreshReport. RefreshReport also calls
''' RefreshUserLimit, so the New, Edit and Delete buttons follow the user's current rights on every
''' refresh. The shared sqlstr and mds variables carry each query and its result. Edits and
''' deletions trigger RefreshReport again, and the selected row position is kept across refreshes
''' where it still exists.
''' </summary>
Public Class frmGMSOrderInform
    Private Sub frmGMSOrderInform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        DateTime1.Value = Today.Date
        ' 23.9999 hours is 86399.64 seconds, so the end picker shows today just before midnight.
        ' RefreshReport uses only its date part and appends 23:59:59 itself.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)

        ' Filters must be filled before the first RefreshReport, because the report reads its
        ' branch, state and shift conditions from the combo box text.
        Call InitBasic()
        Call RefreshReport()
    End Sub

    Private Sub frmGMSOrderInform_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub ReSizeForm()
        ' Resize can run before layout is final or at very small sizes, where the computed sizes
        ' could be invalid. Any error is cleared and the layout is left unchanged.
        On Error GoTo L0
        GroupBox1.Width = Me.Width - 3

        GroupBox2.Width = GroupBox1.Width
        ' The margins are fixed pixel offsets. For example, a form 600 high with GroupBox2 at top
        ' 80 gives 600 - 80 - 27 = 493 for the group box and 483 for the list.
        GroupBox2.Height = Me.Height - GroupBox2.Top - 27

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub RefreshUserLimit()
        ' Button4 opens the new-bill editor and Button5 the edit editor. Each is enabled by its
        ' own right key.
        If GetUserLimits("men_bar566") = True Then
            Button4.Enabled = True
        Else
            Button4.Enabled = False
        End If

        If GetUserLimits("men_bar567") = True Then
            Button5.Enabled = True
        Else
            Button5.Enabled = False
        End If

        ' Delete is enabled if any one of the four per-state delete rights is held. Button6_Click
        ' then checks the right matching the selected row's state.
        If GetUserLimits("men_bar568") = True Or _
           GetUserLimits("men_bar572") = True Or _
           GetUserLimits("men_bar573") = True Or _
           GetUserLimits("men_bar574") = True Then
            Button6.Enabled = True
        Else
            Button6.Enabled = False
        End If
    End Sub

    Private Sub InitBasic()
        On Error GoTo L0

        ' The wait indicator is closed on both the normal and the error path, so it never stays
        ' open after a failed query.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        Dim LngCount As Long, i As Long
        Dim StrBasicType As String
        Dim mStrBasicNo As String
        Dim mstrText As String

        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()

        ' "<所有>" is the no-filter entry. RefreshReport drops the matching condition whenever a box
        ' shows it.
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")

        ' These four texts map, in this order, to BillState values 0 to 3 in RefreshReport, and
        ' Button6_Click matches against the same texts.
        ComboBox2.Items.Add("登记")
        ComboBox2.Items.Add("提交")
        ComboBox2.Items.Add("完成")
        ComboBox2.Items.Add("取消")
        ComboBox2.Text = "<所有>"

        ' The current branch is always added first, as "number|name", the same format used for the
        ' queried branches below.
        mstrText = Trim(main_ParamList.m_strSelChainNo) & "|" & _
                   Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(mstrText)

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From dbo.TRF_AppGetChainFromUser('" & Replace(Trim(main_ParamList.m_strUserNo), "'", "''") & "')"
        ' The selected branch is left out of the query's branch list.
        sqlstr = sqlstr & " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"

        ' The UNION tags branch rows with IdTemp 1 and shift rows with IdTemp 2. Ordering by
        ' IdTemp therefore returns all branches before all shifts, and Basic_Type tells the loop
        ' which box each row fills.
        sqlstr = sqlstr & " UNION Select 2 As IdTemp,'营业班次' As Basic_Type,Item_Name As ItemText,'' As ItemNo From TR_Basic_Item Where Item_Type='配送营业班次'"
        sqlstr = sqlstr & " Order By IdTemp,Basic_Type,ItemNo,ItemText ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                LngCount = mds.Tables(0).Rows.Count
                If LngCount > 0 Then
                    ' The row count is turned into the last index so that the loop runs from 0 to
                    ' Count - 1.
                    LngCount = LngCount - 1
                    For i = 0 To LngCount
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Basic_Type")) Then
                            StrBasicType = Trim(mds.Tables(0).Rows(i).Item("Basic_Type"))
                        Else
                            StrBasicType = ""
                        End If

                        Select Case StrBasicType
                            Case "分店名称"
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                                    ' A branch row becomes "ItemNo|ItemText". A null part becomes
                                    ' empty but keeps the separator, so "|name" or "no|" can
                                    ' appear.
                                    mstrText = Trim(mds.Tables(0).Rows(i).Item("ItemNo").ToString)
                                Else
                                    mstrText = ""
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) Then
                                    mstrText = mstrText & "|" & Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    mstrText = mstrText & "|"
                                End If

                                ComboBox1.Items.Add(mstrText)

                            Case "营业班次"
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemText")) Then
                                    mstrText = Trim(mds.Tables(0).Rows(i).Item("ItemText").ToString)
                                Else
                                    mstrText = ""
                                End If

                                ComboBox3.Items.Add(mstrText)
                        End Select
                    Next
                End If
            End If
            ' The shared dataset is cleared after use so that its rows are not carried into the
            ' next query.
            mds.Clear()
        End If

        ' When the branch box is disabled, its text is left as it is. When enabled, it is preset
        ' to the currently selected branch.
        If ComboBox1.Enabled = True Then
            mstrText = Trim(main_ParamList.m_strSelChainNo) & "|" & _
                       Trim(main_ParamList.m_strSelChainName)
            ComboBox1.Text = mstrText
        End If

        ComboBox3.Text = "<所有>"
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Call RefreshUserLimit()

        Dim mblnPassFlag As Boolean
        Dim LngCount As Long, i As Long, mdatDate As Date
        Dim mStrBasicNo As String
        Dim mintPos As Integer
        Dim mstrDateFrom As String, mstrDateTo As String
        Dim mstrSearch As String
        Dim mintBillState As Integer
        Dim StrBillState As String
        Dim itmx As ListViewItem

        ' The selected index is saved before the list is cleared, so the same position can be
        ' reselected after the reload.
        mintPos = 0
        If ListView1.SelectedItems.Count > 0 Then
            mintPos = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        ' "<所有>" removes the branch condition. Any other text is passed to GetTypeTopNo, and its
        ' result becomes the Chain_No filter.
        mStrBasicNo = Trim(ComboBox1.Text)
        If mStrBasicNo = "<所有>" Then
            mStrBasicNo = ""
        Else
            mStrBasicNo = GetTypeTopNo(mStrBasicNo)
        End If

        ' Both ends are compared as strings against CGS_UseDate. For example, a start of 2 March
        ' and an end of 5 March give '...-03-02' to '...-03-05 23:59:59', which covers whole days
        ' inclusive.
        mstrDateFrom = DateTime1.Value.ToString("yyyy-MM-dd")
        mstrDateTo = DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59"

        ' Single quotes are doubled once here, so mstrSearch can be placed directly inside the
        ' LIKE patterns below.
        mstrSearch = Replace(Trim(TextBox1.Text), "'", "''")

        sqlstr = "Select * From CGS_Bill_Inform Where CGS_UseDate>='" & mstrDateFrom & "' And CGS_UseDate<='" & mstrDateTo & "'"
        If Trim(mStrBasicNo).Length > 0 Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(mStrBasicNo), "'", "''") & "'"
        End If

        ' A state text outside the four known ones adds no BillState condition.
        If Trim(ComboBox2.Text) <> "<所有>" Then
            Select Case Trim(ComboBox2.Text)
                Case "登记"
                    sqlstr = sqlstr & " And BillState=0"
                Case "提交"
                    sqlstr = sqlstr & " And BillState=1"
                Case "完成"
                    sqlstr = sqlstr & " And BillState=2"
                Case "取消"
                    sqlstr = sqlstr & " And BillState=3"
            End Select
        End If

        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And CGS_Runs='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If

        If Len(mstrSearch) > 0 Then
            ' The search term matches as a substring in any one of the four columns, and these
            ' conditions are grouped in parentheses so that the OR does not escape the AND chain.
            sqlstr = sqlstr & " And (Bill_No Like '%" & mstrSearch & "%'" & _
                              " Or Remarks Like '%" & mstrSearch & "%'" & _
                              " Or Send_Remarks Like '%" & mstrSearch & "%'" & _
                              " Or Send_Man Like '%" & mstrSearch & "%')"
        End If

        sqlstr = sqlstr & " Order By CGS_UseDate,Chain_No ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                LngCount = mds.Tables(0).Rows.Count
                If LngCount > 0 Then
                    LngCount = LngCount - 1
                    For i = 0 To LngCount
                        ' Columns are filled strictly in order: bill number as the item text, then
                        ' subitems 1 to 7 (time, user, branch, use date, shift, count, state).
                        ' Button6_Click reads the state from subitem 7, so the order must not
                        ' change.
                        itmx = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) Then
                            itmx.Text = mds.Tables(0).Rows(i).Item("Bill_No").ToString
                        Else
                            itmx.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            mdatDate = mds.Tables(0).Rows(i).Item("TradeTime")
                            itmx.SubItems.Add(Trim(mdatDate.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeUser")) Then
                            itmx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeUser")))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) Then
                            mStrBasicNo = Trim(mds.Tables(0).Rows(i).Item("Chain_No"))
                        Else
                            mStrBasicNo = ""
                        End If

                        ' When Chain_Name is null, the branch column shows only the number,
                        ' without the separator.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_Name")) Then
                            mStrBasicNo = mStrBasicNo & "|" & Trim(mds.Tables(0).Rows(i).Item("Chain_Name"))
                        End If
                        itmx.SubItems.Add(mStrBasicNo)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CGS_UseDate")) Then
                            mdatDate = mds.Tables(0).Rows(i).Item("CGS_UseDate")
                            itmx.SubItems.Add(mdatDate.ToString("yyyy-MM-dd"))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CGS_Runs")) Then
                            itmx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("CGS_Runs")))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CGS_Count")) Then
                            itmx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("CGS_Count").ToString))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        ' State 0, or any value not listed below, is shown as "登记". The send
                        ' columns are filled only for state 2 or 3, which sets mblnPassFlag.
                        mblnPassFlag = False
                        StrBillState = "登记"
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("BillState")) Then
                            mintBillState = mds.Tables(0).Rows(i).Item("BillState")
                            Select Case mintBillState
                                Case 1
                                    StrBillState = "提交"
                                Case 2
                                    StrBillState = "完成"
                                Case 3
                                    StrBillState = "取消"
                            End Select
                            itmx.SubItems.Add(StrBillState)
                            If mintBillState > 1 Then
                                mblnPassFlag = True
                            End If
                        Else
                            ' A null BillState leaves the state column blank and keeps
                            ' mblnPassFlag False.
                            itmx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckTime")) Then
                            mdatDate = mds.Tables(0).Rows(i).Item("CheckTime")
                            itmx.SubItems.Add(mdatDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckUser")) Then
                            itmx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("CheckUser")))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            itmx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            itmx.SubItems.Add(" ")
                        End If

                        ' Four send columns are always added, blank when not passed, so every row
                        ' has the same column count as the list headers.
                        If mblnPassFlag = True Then
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Send_Time")) Then
                                mdatDate = mds.Tables(0).Rows(i).Item("Send_Time")
                                itmx.SubItems.Add(mdatDate.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                itmx.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Send_Count")) Then
                                itmx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Send_Count").ToString))
                            Else
                                itmx.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Send_Man")) Then
                                itmx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Send_Man")))
                            Else
                                itmx.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Send_Remarks")) Then
                                itmx.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Send_Remarks")))
                            Else
                                itmx.SubItems.Add(" ")
                            End If
                        Else
                            itmx.SubItems.Add(" ")
                            itmx.SubItems.Add(" ")
                            itmx.SubItems.Add(" ")
                            itmx.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(itmx)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The old position is reselected only if the new list is long enough. If the list shrank
        ' below it, nothing is selected.
        If ListView1.Items.Count > mintPos Then
            ListView1.Items(mintPos).Selected = True
            ListView1.Items(mintPos).Focused = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
L0:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The print dialog receives the live ListView and a subtitle built from the current filter
        ' texts. It is disposed after it closes.
        Dim frmGP As New frmListViewPrintSet

        frmGP.m_objListView = ListView1
        frmGP.m_strReportTitle = "配送单管理"
        With frmGP
            .m_strReportSubTitle = "状态:" & Trim(ComboBox2.Text) & ", 分店:" & Trim(ComboBox1.Text) & ", 申请日期:" & Trim(DateTime1.Value.ToString("yyyy-MM-dd")) & "至" & Trim(DateTime2.Value.ToString("yyyy-MM-dd HH:mm")) & ",查找:" & Trim(TextBox1.Text)
        End With

        frmGP.ShowDialog()
        frmGP.Dispose()
        frmGP = Nothing
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshReport()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim frmOrderEdit As New frmGMSOrderEdit
        ' A new bill starts with an empty number. The list is refreshed only if the editor sets
        ' m_blnUpdateFlag.
        frmOrderEdit.m_blnNewFlag = True
        frmOrderEdit.m_strBillNo = ""
        frmOrderEdit.ShowDialog()

        If frmOrderEdit.m_blnUpdateFlag = True Then
            Call RefreshReport()
        End If

        frmOrderEdit.Dispose()
        frmOrderEdit = Nothing
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' This check is needed because the double-click and Enter handlers call this method
        ' directly, which bypasses the disabled button.
        If Button5.Enabled = False Then Exit Sub
        Dim frmOrderEdit As frmGMSOrderEdit
        If ListView1.SelectedItems.Count > 0 Then
            frmOrderEdit = New frmGMSOrderEdit
            frmOrderEdit.m_blnNewFlag = False
            ' The bill number comes from the item text, the first column, of the first selected
            ' row.
            frmOrderEdit.m_strBillNo = Trim(ListView1.SelectedItems(0).Text)
            frmOrderEdit.ShowDialog()

            If frmOrderEdit.m_blnUpdateFlag = True Then
                Call RefreshReport()
            End If

            frmOrderEdit.Dispose()
            frmOrderEdit = Nothing
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Button5_Click(sender, e)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button5_Click(sender, e)
        End If
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo L0

        ' Nothing happens without a selection. With MultiSelect, only the first selected row is
        ' handled.
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub

        Dim mstrBillNo As String
        Dim mstrBillState As String

        mstrBillNo = Trim(ListView1.SelectedItems(0).Text)
        ' Subitem 7 holds the state text written by RefreshReport, and each state requires its own
        ' delete right.
        mstrBillState = Trim(ListView1.SelectedItems(0).SubItems(7).Text)

        '登记 提交 完成 取消 ，对应不同的删除权限
        Select Case mstrBillState
            Case "登记"
                If GetUserLimits("men_bar568") = False Then
                    MsgBox("对不起,您没有删除配送申请单的权限！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If

            Case "提交"
                If GetUserLimits("men_bar572") = False Then
                    MsgBox("对不起,您没有删除已提交配送的申请单的权限！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If

            Case "完成"
                If GetUserLimits("men_bar573") = False Then
                    MsgBox("对不起,您没有删除已配送完成的配送申请单的权限！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If

            Case "取消"
                If GetUserLimits("men_bar574") = False Then
                    MsgBox("对不起,您没有删除已取消的配送申请单的权限！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If
        End Select

        If MsgBox("确实要删除单号为:" & mstrBillNo & "的配送申请单吗？" & vbCrLf & "单号状态: " & mstrBillState, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "Delete CGS_Bill_Inform Where Bill_No='" & Replace(mstrBillNo, "'", "''") & "'"
            ' The list is refreshed and the usage log is written only when the delete command
            ' reports success.
            If RunCommSql(sqlstr, True, False, False) = True Then
                Call RefreshReport()
                Call WriteUsedInform("删除配送申请单:" & mstrBillNo & ",状态:" & mstrBillState)
            End If
        End If
        Exit Sub
L0:
        ' Any error raised here is shown to the user in a message box, then cleared.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

End Class
