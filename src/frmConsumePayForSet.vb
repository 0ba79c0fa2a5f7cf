''' <summary>
''' Lets the operator move part of what was already paid on one consumption order from one payment
''' method to another, and submits that change through the TR_ConsumePayForSet stored procedure. On
''' load it sums the order's existing payments per method into ListView1, shows room-fee,
''' other-item, item and paid totals, and fills both method combo boxes. The A buttons pick a member
''' card or company account for the original side and the B buttons pick one for the new side; each
''' stores the number, name and balance or available credit in the matching A or B fields.
''' Button1_Click reads those fields, the two combos, the amount and the reason, checks them against
''' ListView1 and the stored balances, then calls the procedure. On success it sets m_blnUpdateFlag
''' so the caller can reload, and closes; m_strOrderNo is read by the load-time query, so callers
''' set it before showing the form.
''' </summary>
Public Class frmConsumePayForSet
    ''' <summary>
    ''' 定义所修费用的费用单号
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strOrderNo As String
    ''' <summary>
    ''' 所修费用的包房单号(可以为空)
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strBListNo As String
    ''' <summary>
    ''' 确定 是否需要刷新数据
    ''' </summary>
    ''' <remarks></remarks>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' 定义默认会员查询的会员卡号
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strDefSubNo As String
    ''' <summary>
    ''' 定义默认查询客户的单位编号
    ''' </summary>
    ''' <remarks></remarks>
    Public m_strDefHangNo As String
    ''' <summary>
    ''' 是否自动刷新控件
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_blnIsAutoRef As Boolean = True
    ''' <summary>
    ''' 保存记录的行数
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_intRowIndex As Integer
    ''' <summary>
    ''' 本次消费合计
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_fltThisSumVal As Double
    ''' <summary>
    ''' 本次需要找零
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_fltThisLeave As Double
    ''' <summary>
    ''' 原有金额中的现金
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_fltCashVal As Double
    ''' <summary>
    ''' 原有会员收款———会员编号
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_strVIPSubNoA As String
    ''' <summary>
    ''' 原有会员收款———会员卡名称
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_strVIPSubNameA As String
    ''' <summary>
    ''' 原有会员收款———会员卡余额
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_fltVIPValueA As Double
    ''' <summary>
    ''' 原有挂账收款———单位编号
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_strCustomNoA As String
    ''' <summary>
    ''' 原有挂账收款———单位名称
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_strCustomNameA As String
    ''' <summary>
    ''' 原有挂账收款———挂账额度
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_fltCustomValA As Double
    ''' <summary>
    ''' 新增会员收款———会员编号
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_strVIPSubNoB As String
    ''' <summary>
    ''' 新增会员收款———会员卡名称
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_strVIPSubNameB As String
    ''' <summary>
    ''' 新增会员收款———会员卡余额
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_fltVIPValueB As Double
    ''' <summary>
    ''' 新增挂账收款———单位编号
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_strCustomNoB As String
    ''' <summary>
    ''' 新增挂账收款———单位名称
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_strCustomNameB As String
    ''' <summary>
    ''' 新增挂账收款———挂账额度
    ''' </summary>
    ''' <remarks></remarks>
    Dim m_fltCustomValB As Double

    ''' <summary>
    ''' Validates the adjustment and submits it. Button1 is disabled at the start and re-enabled on
    ''' every early exit, so a second click or F1 press cannot submit twice while a message box is
    ''' open. The error handler also re-enables it and discards the error, so a runtime failure
    ''' leaves the form open without any message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '确定.
        On Error GoTo err_

        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False
        Dim strReason As String
        Dim strLastType As String
        Dim strNowType As String
        Dim blnJudge As Boolean
        Dim fltOrgSumVal As Double
        Dim fltCZValue As Double '要补的金额
        Dim m_intRowCount As Integer
        Dim intRowIndex As Integer
        '判断输入
        strReason = Trim(TextBox2.Text)
        If strReason.Length = 0 Then
            MsgBox("请输入调整原因！", MsgBoxStyle.Exclamation, "提示")
            TextBox2.Focus()
            Button1.Enabled = True
            Exit Sub
        End If

        ' Only a positive amount passes, so values such as 0 or -5 are rejected before any payment
        ' method is examined.
        fltCZValue = main_ParamList.StringToDouble(TextBox1.Text)
        If fltCZValue <= 0 Then
            MsgBox("操作金额只能是大于零的数字！", MsgBoxStyle.Exclamation, "提示")
            TextBox1.Focus()
            Button1.Enabled = True
            Exit Sub
        End If
        '判断 原付款方式 是否正确
        If Trim(m_strVIPSubNoA).Length > 0 And Trim(m_strCustomNoA).Length > 0 Then
            ' Each side may carry only one account identity, because the type detection below lets
            ' an account number silently override a card number if both were set.
            MsgBox("原付款方式不能同时选择 会员卡和单位挂账 两种方式,只能选择一种方式！", MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Exit Sub
        End If
        '判断 新付款方式 是否正确
        If Trim(m_strVIPSubNoB).Length > 0 And Trim(m_strCustomNoB).Length > 0 Then
            MsgBox("新付款方式不能同时选择 会员卡和单位挂账 两种方式,只能选择一种方式！", MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Exit Sub
        End If
        '查找 原付款方式
        strLastType = Trim(ComboBox1.Text)
        ' A chosen card or account overrides the combo text. For example, with ComboBox1 at 现金 and
        ' card A selected, strLastType becomes 会员卡; this text must equal a PayFor_Type shown in
        ' ListView1 for the check below to find it.
        If Trim(m_strVIPSubNoA).Length > 0 Then
            strLastType = "会员卡"
        End If
        If Trim(m_strCustomNoA).Length > 0 Then
            strLastType = "挂账"
        End If

        ' Finds the first ListView1 row whose first column equals strLastType and checks that its
        ' summed amount covers the adjustment. For example, a 现金 row of 300 with an amount of 100
        ' passes, but a row of 80 fails. If no row matches, blnJudge stays False and the message
        ' reports an original amount of 0.
        fltOrgSumVal = 0
        blnJudge = False
        m_intRowCount = ListView1.Items.Count
        If m_intRowCount > 0 Then
            For intRowIndex = 0 To m_intRowCount - 1
                If Trim(ListView1.Items(intRowIndex).Text) = strLastType Then
                    fltOrgSumVal = main_ParamList.StringToDouble(ListView1.Items(intRowIndex).SubItems(1).Text)
                    If fltOrgSumVal >= fltCZValue Then
                        '检查是否足够
                        blnJudge = True
                    Else
                        blnJudge = False
                    End If
                    Exit For
                End If
            Next
        End If
        If blnJudge = False Then
            MsgBox("原付款方式的付款金额不足本次调整金额！" & vbCrLf & vbCrLf & _
            "原来付款金额:" & Trim(fltOrgSumVal.ToString) & vbCrLf & vbCrLf & _
            "操作金额:" & Trim(fltCZValue.ToString), MsgBoxStyle.Exclamation, "提示")
            Button1.Enabled = True
            Exit Sub
        End If
        '查找 新付款方式
        strNowType = Trim(ComboBox2.Text)
        ' The new side is checked against the balance or credit stored when the card or account
        ' was picked, not against a fresh lookup. For example, a card balance of 50 with an amount
        ' of 80 is rejected. As on the original side, a card or account replaces the combo text.
        If Trim(m_strVIPSubNoB).Length > 0 Then
            If m_fltVIPValueB < fltCZValue Then
                MsgBox("会员账户余额不足,不能从会员账户中扣款！", MsgBoxStyle.Exclamation, "提示")
                Button1.Enabled = True
                Exit Sub
            End If
            strNowType = "会员卡"
        End If
        If Trim(m_strCustomNoB).Length > 0 Then
            If m_fltCustomValB < fltCZValue Then
                MsgBox("单位信誉额度不够,不能继续单位挂账！", MsgBoxStyle.Exclamation, "提示")
                Button1.Enabled = True
                Exit Sub
            End If
            strNowType = "挂账"
        End If

        ' When both sides have the same type, two different cards or two different account numbers
        ' are still allowed, but the same card or account on both sides is rejected. Any other
        ' identical method, such as 现金→现金, is rejected outright.
        If strLastType = strNowType Then
            '补单补的是同一类方式
            If strLastType = "会员卡" Then
                If Trim(m_strVIPSubNoA) = Trim(m_strVIPSubNoB) Then
                    MsgBox("原付款方式和新付款方式中的 会员 信息不能一样！", MsgBoxStyle.Exclamation, "提示")
                    Button1.Enabled = True
                    Exit Sub
                End If
            ElseIf strLastType = "挂账" Then
                If Trim(m_strCustomNoA) = Trim(m_strCustomNoB) Then
                    MsgBox("原付款方式和新付款方式中的 挂账单位 信息不能一样！", MsgBoxStyle.Exclamation, "提示")
                    Button1.Enabled = True
                    Exit Sub
                End If
            Else
                MsgBox("原付款方式和新付款方式不能一样！", MsgBoxStyle.Exclamation, "提示")
                Button1.Enabled = True
                Exit Sub
            End If
        End If

        ' Answering No leaves the form open with Button1 enabled again, and nothing is sent.
        If MsgBox("确实要提交付款调整吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
        Else
            Button1.Enabled = True
            Exit Sub
        End If

        '提交
        strReason = "补单:付款调整," & strReason
        ' An empty booking number is sent as 0, because it is concatenated unquoted as a numeric
        ' argument. The public field itself is overwritten, so it keeps "0" afterwards.
        If Trim(m_strBListNo) = "" Then
            m_strBListNo = "0"
        End If
        ' The procedure arguments are, in order: order number, booking number, amount and current
        ' user name; then the original type, card and account; then the new type, card and
        ' account; then the reason with the 补单:付款调整 prefix. Single quotes in text values are
        ' doubled so they stay inside the SQL literals, and unset card or account numbers go as
        ' empty strings.
        sqlstr = "TR_ConsumePayForSet '" & Replace(Trim(m_strOrderNo), "'", "''") & "'," & Trim(m_strBListNo) & "," & Trim(fltCZValue.ToString) & ",'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
        sqlstr = sqlstr & ",'" & Replace(Trim(strLastType), "'", "''") & "','" & Replace(Trim(m_strVIPSubNoA), "'", "''") & "','" & Replace(Trim(m_strCustomNoA), "'", "''") & "'"
        sqlstr = sqlstr & ",'" & Replace(Trim(strNowType), "'", "''") & "','" & Replace(Trim(m_strVIPSubNoB), "'", "''") & "','" & Replace(Trim(m_strCustomNoB), "'", "''") & "','" & Replace(Trim(strReason), "'", "''") & "'"
        ' On success, a usage log entry records both methods and the amount, and m_blnUpdateFlag
        ' tells the caller to reload before the form closes. On failure the form stays open for
        ' another attempt.
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("结账补单,付款方式调整:" & strLastType & "->" & strNowType & ",调整金额:" & Trim(fltCZValue.ToString))
            '写入日志
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button1.Enabled = True
        End If
        Exit Sub
err_:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Closes without touching m_blnUpdateFlag, so a caller that checks it sees no change from this
    ''' form.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape behaves like Button2 and cancels. F1 submits only while Button1 is enabled, which is
    ''' the same guard Button1_Click applies to itself.
    ''' </summary>
    Private Sub frmConsumePayForSet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Clears both sides' card and account fields and labels, so a new form starts with nothing
    ''' chosen, then loads the paid list before the combos. m_blnIsAutoRef stays True until both are
    ''' filled, so the combo change handlers ignore the items and default text set during start-up.
    ''' Any error stops the remaining steps silently.
    ''' </summary>
    Private Sub frmConsumePayForSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo err_

        LabelA1.Text = ""
        LabelA2.Text = ""
        LabelB1.Text = ""
        LabelB2.Text = ""

        m_strVIPSubNoA = ""
        m_strVIPSubNameA = ""
        m_fltVIPValueA = 0
        m_strCustomNoA = ""
        m_strCustomNameA = ""
        m_fltCustomValA = 0

        m_strVIPSubNoB = ""
        m_strVIPSubNameB = ""
        m_fltVIPValueB = 0
        m_strCustomNoB = ""
        m_strCustomNameB = ""
        m_fltCustomValB = 0

        RefHavePayForList()
        InitBasicItem()
        m_blnIsAutoRef = False
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Both combos get a blank entry and 现金 first, then the other payment methods from
    ''' TR_Basic_Item for the current chain plus rows with an empty Chain_No, ordered by OrderNo and
    ''' then name. 会员卡, 挂账 and 现金 are left out of the query: cash is added above, and cards and
    ''' accounts are set through the A and B buttons.
    ''' </summary>
    Private Sub InitBasicItem()
        '初始化基本信息
        On Error GoTo err_
        '先加载 付款方式
        ComboBox1.Items.Add("")
        ComboBox1.Items.Add("现金")
        ComboBox2.Items.Add("")
        ComboBox2.Items.Add("现金")

        sqlstr = "SELECT Item_Type,Item_Name,OrderNo FROM TR_Basic_Item WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='') AND Item_Type='付款方式' AND Item_Name<>'会员卡' AND Item_Name<>'挂账' AND Item_Name<>'现金'"
        sqlstr = sqlstr & " ORDER BY Item_Type ASC,OrderNo ASC,Item_Name ASC"

        ' mds is cleared before it is reused here and again after the rows are read, so none of
        ' these rows stay in it afterwards.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    Dim intRowIndex As Integer
                    Dim strItemType As String
                    Dim strItemName As String
                    For intRowIndex = 0 To intCount - 1
                        If IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("Item_Type")) = False Then strItemType = Trim(mds.Tables(0).Rows(intRowIndex).Item("Item_Type")) Else strItemType = ""
                        If IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("Item_Name")) = False Then strItemName = Trim(mds.Tables(0).Rows(intRowIndex).Item("Item_Name")) Else strItemName = ""

                        ' The same name goes into both combos. Button1_Click compares this name
                        ' with the ListView1 row text, so a method is only found in the balance
                        ' check if its Item_Name equals the stored PayFor_Type.
                        ComboBox1.Items.Add(strItemName)
                        ComboBox2.Items.Add(strItemName)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Both sides default to cash, so submitting without changing a combo or picking a card or
        ' account hits the 现金→现金 rejection.
        ComboBox1.Text = "现金"
        ComboBox2.Text = "现金"
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' A single UNION query returns three kinds of rows: one row per payment type with its nonzero
    ''' payments summed, a 房费 row summing item values whose name contains 房费, and a 合计 row summing
    ''' all nonzero item values. The 房费 and 合计 rows feed only the totals. Each other row becomes a
    ''' ListView1 entry (type, amount) and adds to the paid total, and the 现金 sum is kept in
    ''' m_fltCashVal.
    ''' </summary>
    Private Sub RefHavePayForList()
        '刷新已付款列表
        On Error GoTo err_

        Dim fltAllPayFor As Double = 0 '所有已付金额
        Dim fltRoomPayFor As Double = 0 '所有已付房费
        Dim fltAllItemsValue As Double = 0 '所有项目金额
        Dim fltSumPayFor As Double
        Dim itmX As ListViewItem
        Dim i As Integer
        Dim intRowIndex As Integer
        m_fltCashVal = 0

        ListView1.Items.Clear()
        sqlstr = "SELECT PayFor_Type,Sum(PayFor_Value)AS SumPayFor FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND PayFor_Value<>0 GROUP BY PayFor_Type"
        sqlstr = sqlstr & " UNION SELECT '房费'AS PayFor_Type,SUM(Item_Value)AS SumPayFor FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND Item_Name Like '%房费%'"
        sqlstr = sqlstr & " UNION SELECT '合计'AS PayFor_Type,SUM(Item_Value)AS SumPayFor FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND Item_Value<>0"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    Dim strTemp As String
                    For intRowIndex = 0 To i
                        If IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("PayFor_Type")) = False Then strTemp = Trim(mds.Tables(0).Rows(intRowIndex).Item("PayFor_Type")) Else strTemp = ""
                        ' A NULL sum, for example when the order has no 房费 items, counts as 0.
                        If IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("SumPayFor")) = False Then fltSumPayFor = mds.Tables(0).Rows(intRowIndex).Item("SumPayFor") Else fltSumPayFor = 0
                        ' Example: items of 500 including 300 of room fees, paid as 现金 200 and 会员卡
                        ' 250. This gives T1 300, T2 200, T3 500, T4 450 and m_fltThisSumVal 50.
                        If strTemp = "房费" Then
                            fltRoomPayFor = fltRoomPayFor + fltSumPayFor
                        ElseIf strTemp = "合计" Then
                            fltAllItemsValue = fltAllItemsValue + fltSumPayFor
                        Else
                            itmX = New ListViewItem
                            itmX.Text = strTemp
                            itmX.SubItems.Add(Trim(fltSumPayFor.ToString))
                            ListView1.Items.Add(itmX)
                            fltAllPayFor = fltAllPayFor + fltSumPayFor

                            If strTemp = "现金" Then m_fltCashVal = fltSumPayFor
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        LabelT1.Text = Trim(fltRoomPayFor.ToString)
        ' The difference is rounded to two decimals, because subtracting doubles can leave tiny
        ' binary remainders in the label.
        LabelT2.Text = Trim(Math.Round(fltAllItemsValue - fltRoomPayFor, 2).ToString)
        LabelT3.Text = Trim(fltAllItemsValue.ToString)
        LabelT4.Text = Trim(fltAllPayFor.ToString)

        ' Item total minus payments: positive when the order is underpaid and negative when it is
        ' overpaid.
        m_fltThisSumVal = Math.Round(fltAllItemsValue - fltAllPayFor, 2)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Ignored until loading ends; after that, choosing an original method moves focus to the
    ''' amount box if it is enabled.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If m_blnIsAutoRef = True Then Exit Sub

        If TextBox1.Enabled = True Then
            TextBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same behaviour for the new-method combo, so the amount can be typed right after choosing.
    ''' </summary>
    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        If m_blnIsAutoRef = True Then Exit Sub

        If TextBox1.Enabled = True Then
            TextBox1.Focus()
        End If
    End Sub

    ''' <summary>
    ''' The caption decides the mode. 清除协议 means an original account is set and this click clears
    ''' it; any other caption opens the account picker. Changing the button text elsewhere would
    ''' break the toggle.
    ''' </summary>
    Private Sub ButtonA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA2.Click
        '选择单位挂账-原有
        On Error GoTo err_
        '清除挂账信息
        If ButtonA2.Text = "清除协议" Then
            m_strCustomNoA = ""
            m_strCustomNameA = ""
            m_fltCustomValA = 0

            LabelA2.Text = ""
            ButtonA2.Text = "单位挂账"

            If TextBox1.Enabled = True Then
                TextBox1.Focus()
            End If

            Exit Sub
        End If


        '更换单位挂账对象
        Dim frmX As frmCustomSelList

        frmX = New frmCustomSelList
        ' The picker's search text is prefilled with m_strDefHangNo.
        frmX.m_strDefText = Trim(m_strDefHangNo) '形成默认到数据库中查找的文本
        frmX.ShowDialog()
        If frmX.m_blnUpdateFlag = True Then
            Dim blnCustomFlag As Boolean = True
            '检查是否需要做密码确认
            If main_ParamList.m_blnCustomReckonPswd Then
                Dim frmY As frmCustomPswdCheck
                frmY = New frmCustomPswdCheck
                frmY.m_blnIsCheckInFlag = True
                frmY.m_fltDoWithValue = 0
                frmY.m_blnSelCanHangFlag = frmX.m_blnSelCanHangFlag
                frmY.m_fltSelLimitValue = frmX.m_fltSelLimitValue
                frmY.m_fltSelSumHangVal = frmX.m_fltSelSumHangVal
                frmY.m_fltSelSumScoreVal = frmX.m_fltSelSumScoreVal
                frmY.m_strSelCustomNo = frmX.m_strSelCustomNo
                frmY.m_strSelCustomName = frmX.m_strSelCustomName
                frmY.m_strSelCustomPswd = frmX.m_strSelCustomPswd
                frmY.m_strSelCustomType = frmX.m_strSelCustomType
                frmY.m_strSelRemarks = frmX.m_strSelRemarks
                frmY.ShowDialog()
                If frmY.m_blnUpdateFlag = True Then
                Else
                    '取消更新
                    blnCustomFlag = False
                End If
                frmY.Dispose()
                frmY = Nothing
            End If

            If blnCustomFlag Then
                '当前可以挂账,则写入控件
                m_strCustomNoA = Trim(frmX.m_strSelCustomNo)
                m_strCustomNameA = Trim(frmX.m_strSelCustomName)
                ' Available credit is the limit minus the amount already charged, rounded to two
                ' decimals; for example, a limit of 5000 and charges of 3200.456 give 1799.54.
                m_fltCustomValA = Math.Round(frmX.m_fltSelLimitValue - frmX.m_fltSelSumHangVal, 2)


                LabelA2.Text = m_strCustomNoA & "|" & m_strCustomNameA & ",信誉额:" & Trim(m_fltCustomValA.ToString)
                ButtonA2.Text = "清除协议"

                If TextBox1.Enabled = True Then
                    TextBox1.Focus()
                End If

            End If
        End If
        frmX.Dispose()
        frmX = Nothing

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same toggle as ButtonA2_Click, but for the new side. It passes the typed amount to the
    ''' password check. Without passwords, JudgeCustomCanHangReckon must accept the account's
    ''' can-charge flag, limit, charged sum and that amount. The amount is read when the account is
    ''' picked, so Button1_Click checks m_fltCustomValB again against the final amount.
    ''' </summary>
    Private Sub ButtonB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB2.Click
        '选择单位挂账-新增
        On Error GoTo err_

        '清除挂账信息
        If ButtonB2.Text = "清除协议" Then
            m_strCustomNoB = ""
            m_strCustomNameB = ""
            m_fltCustomValB = 0

            LabelB2.Text = ""
            ButtonB2.Text = "单位挂账"

            If TextBox1.Enabled = True Then
                TextBox1.Focus()
            End If

            Exit Sub
        End If


        '更换单位挂账对象
        Dim frmX As frmCustomSelList

        frmX = New frmCustomSelList
        frmX.m_strDefText = Trim(m_strDefHangNo) '形成默认到数据库中查找的文本
        frmX.ShowDialog()
        If frmX.m_blnUpdateFlag = True Then
            ' The amount typed so far is rounded to two decimals before it is passed to the
            ' checks.
            Dim fltHangOn As Double = main_ParamList.StringToDouble(TextBox1.Text) '本次要挂账的金额
            fltHangOn = Math.Round(fltHangOn, 2)
            Dim blnCustomFlag As Boolean = True
            '检查是否需要做密码确认
            If main_ParamList.m_blnCustomReckonPswd Then
                Dim frmY As frmCustomPswdCheck
                frmY = New frmCustomPswdCheck
                frmY.m_blnIsCheckInFlag = True
                frmY.m_fltDoWithValue = fltHangOn
                frmY.m_blnSelCanHangFlag = frmX.m_blnSelCanHangFlag
                frmY.m_fltSelLimitValue = frmX.m_fltSelLimitValue
                frmY.m_fltSelSumHangVal = frmX.m_fltSelSumHangVal
                frmY.m_fltSelSumScoreVal = frmX.m_fltSelSumScoreVal
                frmY.m_strSelCustomNo = frmX.m_strSelCustomNo
                frmY.m_strSelCustomName = frmX.m_strSelCustomName
                frmY.m_strSelCustomPswd = frmX.m_strSelCustomPswd
                frmY.m_strSelCustomType = frmX.m_strSelCustomType
                frmY.m_strSelRemarks = frmX.m_strSelRemarks
                frmY.ShowDialog()
                If frmY.m_blnUpdateFlag = True Then
                Else
                    '取消更新
                    blnCustomFlag = False
                End If
                frmY.Dispose()
                frmY = Nothing
            Else
                '检查当前是否可以挂账
                If JudgeCustomCanHangReckon(frmX.m_blnSelCanHangFlag, frmX.m_fltSelLimitValue, frmX.m_fltSelSumHangVal, fltHangOn) Then
                    blnCustomFlag = True
                Else
                    blnCustomFlag = False
                End If
            End If

            If blnCustomFlag Then
                '当前可以挂账,则写入控件
                m_strCustomNoB = Trim(frmX.m_strSelCustomNo)
                m_strCustomNameB = Trim(frmX.m_strSelCustomName)
                ' This stored credit is what Button1_Click compares with the amount; for example,
                ' a credit of 150 against an amount of 200 is rejected at submit.
                m_fltCustomValB = Math.Round(frmX.m_fltSelLimitValue - frmX.m_fltSelSumHangVal, 2)


                LabelB2.Text = m_strCustomNoB & "|" & m_strCustomNameB & ",信誉额:" & Trim(m_fltCustomValB.ToString)
                ButtonB2.Text = "清除协议"

                If TextBox1.Enabled = True Then
                    TextBox1.Focus()
                End If

            End If
        End If
        frmX.Dispose()
        frmX = Nothing

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Caption 清除会员 means a card is set on the original side, and the click clears it. Otherwise
    ''' there are two steps: frmVIPReadCard, prefilled from m_strDefSubNo, returns a card number,
    ''' then frmVIPReadInform shows that member with a default value of 0. Confirming stores the
    ''' number, name and remaining balance for the original side.
    ''' </summary>
    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        '选择会员-原有
        On Error GoTo err_

        '清除会员信息
        If ButtonA1.Text = "清除会员" Then
            m_strVIPSubNoA = ""
            m_strVIPSubNameA = ""
            m_fltVIPValueA = 0

            LabelA1.Text = ""
            ButtonA1.Text = "会员卡"

            If TextBox1.Enabled = True Then
                TextBox1.Focus()
            End If

            Exit Sub
        End If

        '读取会员卡
        Dim strVIPNo As String = ""
        Dim frmX As frmVIPReadCard
        frmX = New frmVIPReadCard
        frmX.m_strDefSubNo = Trim(m_strDefSubNo)
        frmX.ShowDialog()
        If frmX.m_blnUpdateFlag = True Then
            strVIPNo = Trim(frmX.m_strSelSubNo)
        End If
        frmX.Dispose()
        frmX = Nothing

        ' An empty number means the reader was cancelled or returned nothing. No member dialog
        ' opens, and the original side keeps its previous state.
        If strVIPNo.Length > 0 Then
            '有会员信息
            Dim frmY As frmVIPReadInform
            frmY = New frmVIPReadInform
            frmY.m_blnOnlyPayFor = False
            frmY.m_blnOnlyReckPswd = True
            frmY.m_blnShowHisList = False
            frmY.m_fltDefScoreVal = 0
            frmY.m_strVIPSubNo = strVIPNo
            frmY.m_strRoomNo = ""
            frmY.m_strOrderNo = Trim(m_strOrderNo)
            frmY.m_strBListNo = ""
            frmY.ShowDialog()
            If frmY.m_blnUpdateFlag = True Then
                '更新
                m_strVIPSubNoA = Trim(frmY.m_strVIPSubNo)
                m_strVIPSubNameA = Trim(frmY.m_strVIPSubName)
                m_fltVIPValueA = frmY.m_fltLeaveVal

                LabelA1.Text = m_strVIPSubNoA & "|" & m_strVIPSubNameA & ", 会员余额:" & Trim(m_fltVIPValueA.ToString)
                ButtonA1.Text = "清除会员"

                If TextBox1.Enabled = True Then
                    TextBox1.Focus()
                End If
            End If
            frmY.Dispose()
            frmY = Nothing
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same two-step card flow as ButtonA1_Click, but for the new side, and it passes the typed
    ''' amount rounded to two decimals as m_fltDefScoreVal. The stored balance m_fltVIPValueB is
    ''' checked against the final amount at submit; for example, a balance of 120 with an amount of
    ''' 150 is rejected.
    ''' </summary>
    Private Sub ButtonB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB1.Click
        '选择会员-新增
        On Error GoTo err_

        '清除会员信息
        If ButtonB1.Text = "清除会员" Then
            m_strVIPSubNoB = ""
            m_strVIPSubNameB = ""
            m_fltVIPValueB = 0

            LabelB1.Text = ""
            ButtonB1.Text = "会员卡"

            If TextBox1.Enabled = True Then
                TextBox1.Focus()
            End If

            Exit Sub
        End If

        '读取会员卡
        Dim strVIPNo As String = ""
        Dim frmX As frmVIPReadCard
        frmX = New frmVIPReadCard
        frmX.m_strDefSubNo = Trim(m_strDefSubNo)
        frmX.ShowDialog()
        If frmX.m_blnUpdateFlag = True Then
            strVIPNo = Trim(frmX.m_strSelSubNo)
        End If
        frmX.Dispose()
        frmX = Nothing

        If strVIPNo.Length > 0 Then
            '有会员信息
            Dim fltHangOn As Double = main_ParamList.StringToDouble(TextBox1.Text) '本次要挂账的金额
            fltHangOn = Math.Round(fltHangOn, 2)
            Dim frmY As frmVIPReadInform
            frmY = New frmVIPReadInform
            frmY.m_blnOnlyPayFor = False
            frmY.m_blnOnlyReckPswd = True
            frmY.m_blnShowHisList = False
            frmY.m_fltDefScoreVal = fltHangOn
            frmY.m_strVIPSubNo = strVIPNo
            frmY.m_strRoomNo = ""
            frmY.m_strOrderNo = Trim(m_strOrderNo)
            frmY.m_strBListNo = ""
            frmY.ShowDialog()
            If frmY.m_blnUpdateFlag = True Then
                '更新
                m_strVIPSubNoB = Trim(frmY.m_strVIPSubNo)
                m_strVIPSubNameB = Trim(frmY.m_strVIPSubName)
                ' This balance is the figure Button1_Click compares with the adjustment amount for
                ' a new-side card.
                m_fltVIPValueB = frmY.m_fltLeaveVal

                LabelB1.Text = m_strVIPSubNoB & "|" & m_strVIPSubNameB & ", 会员余额:" & Trim(m_fltVIPValueB.ToString)
                ButtonB1.Text = "清除会员"

                If TextBox1.Enabled = True Then
                    TextBox1.Focus()
                End If
            End If
            frmY.Dispose()
            frmY = Nothing
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter moves from the amount box to the reason box; Button1_Click requires both before it
    ''' submits.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub
End Class
