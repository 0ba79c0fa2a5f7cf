''' <summary>
''' Builds a hotel balance report for the current chain over a chosen time range and shows it in
''' ListView1. Load restores the option checkboxes from slots 5 to 8 of
''' main_ParamList.m_intReportOrderByID and sets a default range. It then calls
''' RefreshRoomChangeList, which runs several aggregate queries through the shared mds and sqlstr
''' and lays the results out in a fixed row-and-column grid. FormClosing writes the checkbox states
''' back to the same slots, so Load and FormClosing must use the same encoding. Refreshing and
''' printing are done through Button1 and Button2, and the sign rule and label text follow
''' CheckBoxX1 and CheckBoxX4.
''' </summary>
Public Class frmReportHotelPHBMonth
    ''' <summary>
    ''' Server date is read once in Load and is the anchor for both default ranges.
    ''' CheckBoxX3_CheckedChanged reuses it, so switching modes later does not query the server
    ''' clock again.
    ''' </summary>
    Dim m_datServerTime As Date
    ''' <summary>
    ''' Stays True while Load restores saved checkbox states, so CheckBoxX3_CheckedChanged ignores
    ''' those programmatic changes. Load sets the dates itself. The flag is cleared on both the
    ''' normal and the error path, so later user toggles take effect.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean = True  '是否第一次加载窗口

    ''' <summary>
    ''' Slot 5 is stored inverted: 0 means CheckBox1 (group by item name) was checked. Slots 6 to 8
    ''' store 1 for checked. Load tests every slot with "&gt; 0", so any new value written here must
    ''' keep that meaning.
    ''' </summary>
    Private Sub frmReportHotelPHBMonth_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '关闭前,记录当前参数到参数表中
        If CheckBox1.Checked = True Then
            main_ParamList.m_intReportOrderByID(5) = 0
        Else
            main_ParamList.m_intReportOrderByID(5) = 1
        End If
        If CheckBoxX2.Checked = True Then
            main_ParamList.m_intReportOrderByID(6) = 1
        Else
            main_ParamList.m_intReportOrderByID(6) = 0
        End If
        If CheckBoxX3.Checked = True Then
            main_ParamList.m_intReportOrderByID(7) = 1
        Else
            main_ParamList.m_intReportOrderByID(7) = 0
        End If
        If CheckBoxX4.Checked = True Then
            main_ParamList.m_intReportOrderByID(8) = 1
        Else
            main_ParamList.m_intReportOrderByID(8) = 0
        End If
    End Sub

    Private Sub frmReportHotelPHBMonth_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        ' Done first because both date branches below build on the server day rather than the
        ' local clock.
        m_datServerTime = GetServerDate()

        '加载上次操作的参数
        If main_ParamList.m_intReportOrderByID(5) > 0 Then
            ' A positive slot 5 selects CheckBox2. Both boxes of the pair are set explicitly here.
            ' RefreshRoomChangeList reads only CheckBox1 to choose grouping by name or by type.
            CheckBox1.Checked = False
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
            CheckBox1.Checked = True
        End If
        If main_ParamList.m_intReportOrderByID(6) > 0 Then
            CheckBoxX2.Checked = True
        Else
            CheckBoxX2.Checked = False
        End If
        If main_ParamList.m_intReportOrderByID(7) > 0 Then
            CheckBoxX3.Checked = True
        Else
            CheckBoxX3.Checked = False
        End If
        If main_ParamList.m_intReportOrderByID(8) > 0 Then
            CheckBoxX4.Checked = True
        Else
            CheckBoxX4.Checked = False
        End If

        ' Night-audit mode makes the range end at today's night-check time and start exactly one
        ' day earlier. For example, a night-check time of 06:00:00 gives yesterday 06:00:00 to
        ' today 06:00:00.
        If CheckBoxX3.Checked = True Then
            '按夜审时间统计
            DateTime1.Value = main_ParamList.StringToDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
            DateTime0.Value = DateTime1.Value.AddDays(-1)
        Else
            ' Calendar mode covers the previous whole day. The range runs from yesterday 00:00:00
            ' up to, but not including, today 00:00:00, because the queries use ">=" on the start
            ' and "<" on the end.
            DateTime1.Value = main_ParamList.StringToDate(m_datServerTime.ToString("yyyy-MM-dd") & " 00:00:00")
            DateTime0.Value = main_ParamList.StringToDate(m_datServerTime.AddDays(-1.0).ToString("yyyy-MM-dd") & " 00:00:00")
        End If

        ' Cleared before the refresh so that date or checkbox events raised from now on behave as
        ' user actions.
        m_blnIsFristRef = False
        Call RefreshRoomChangeList()
        Exit Sub
L0:
        ' Even when loading fails, the flag is cleared so that CheckBoxX3 keeps working. The error
        ' is reported, but no refresh is attempted.
        m_blnIsFristRef = False
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo L0
        ' ListViewSetOrder sorts by the clicked column. Any error is cleared silently, so a failed
        ' sort leaves the list unchanged.
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '重新检查窗口大小
    Private Sub ReSizeForm()
        ' Stretches GroupBox1 to the right edge. GroupBox2 takes the same width and fills the
        ' remaining height, and ListView1 sits inside GroupBox2 with small margins. Layout errors,
        ' for example from a minimised window, are swallowed.
        On Error GoTo L0
        With GroupBox1
            .Width = Me.ClientSize.Width - .Left
        End With
        With GroupBox2
            .Width = GroupBox1.Width
            .Height = Me.ClientSize.Height - .Top
        End With
        With ListView1
            ' The 4 and 10 pixel reductions keep the list inside the group box border and caption.
            .Width = GroupBox2.Width - 4
            .Height = GroupBox2.Height - 10
        End With
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '当窗口大小更改时,重新调整
    Private Sub frmReportHotelPHBMonth_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' Re-applied on every resize so the list always fills the window.
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' Holds the distinct item names, or item types, that had rows in the '抛单' state within the
    ''' current range. It is filled by RefreshRoomChangeList only when CheckBoxX2 is checked, and
    ''' read by GetItemNameIsPaoDan.
    ''' </summary>
    Dim m_mds As New DataSet
    '检查项目是否全部为抛单项目
    Private Function GetItemNameIsPaoDan(ByVal p_strItemName As String) As Boolean
        ' Does a linear scan of m_mds for a trimmed, case-sensitive match on Item_Name. It returns
        ' False when m_mds is empty, has no table or no rows, when nothing matches, or when an
        ' error occurs. A DBNull name is compared as an empty string.
        On Error GoTo L0
        GetItemNameIsPaoDan = False
        If m_mds IsNot Nothing Then
            If m_mds.Tables.Count > 0 Then
                If m_mds.Tables(0).Rows.Count > 0 Then
                    Dim liCount As Integer = m_mds.Tables(0).Rows.Count
                    For i As Integer = 0 To liCount - 1
                        Dim strItemName As String
                        If Not IsDBNull(m_mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            strItemName = Trim(m_mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            strItemName = ""
                        End If
                        If strItemName = Trim(p_strItemName) Then
                            Return True
                        End If
                    Next
                End If
            End If
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    '刷新,重新获取变更房间项目列表
    Private Sub RefreshRoomChangeList()
        ' Rebuilds the whole report in this order: opening balance A, income B by item, receipts C
        ' by payment type, period balance D, closing balance E, receivables F, and member balance
        ' G. Rows 0 and 1 are fixed headers; later steps write into columns 3 and 4 of rows
        ' created by earlier steps. On any error the list is emptied and the message is shown.
        On Error GoTo L0

        Dim datBegin, datEnd As Date
        Dim dblLastBalance, dblMoneySum, dblMoneySumA, dblMoneySumB As Double
        Dim dblCustomBalance, dblCustomBeforeBalance As Double
        Dim dblCustomSumVal, dblCustomSumPayVal As Double
        Dim strItemName As String
        Dim i As Integer
        Dim intSelect As Integer = 0
        dblLastBalance = 0
        dblMoneySumB = 0
        dblMoneySum = 0
        ' Remembers the selected row index so the same position can be reselected after the
        ' rebuild, provided the new list is long enough.
        If ListView1.SelectedItems.Count > 0 Then intSelect = ListView1.SelectedItems(0).Index
        Dim intRow As Integer
        Dim intRows As Integer

        ListView1.Items.Clear()

        ' Shows the wait panel during the queries. Both exit paths hide it again.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        '日期
        datBegin = (DateTime0.Value.ToString("yyyy-MM-dd HH:mm:ss"))
        datEnd = (DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss"))
        Dim ListItem As ListViewItem
        '2,计算上期余额
        sqlstr = "SELECT SUM(a.Item_Value)AS SumValue,SUM(a.PayFor_Value)AS SumPayVal FROM TR_Consume_List a,TR_Order_Inform b"
        ' Opening balance totals all consumption values and payment values for the chain strictly
        ' before the range start. It uses the same Order_No join as the period queries.
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime<'" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Only this prior-balance query filters out '抛单' rows in SQL. The period item totals below
        ' instead flag whole names or types by using m_mds.
        If CheckBoxX2.Checked = True Then
            sqlstr = sqlstr & " And a.Item_State<>'抛单'"
        End If

        If (mds IsNot Nothing) Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If (mds IsNot Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) Then
                        dblMoneySumA = mds.Tables(0).Rows(0).Item("SumValue")
                    Else
                        dblMoneySumA = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumPayVal")) Then
                        dblLastBalance = mds.Tables(0).Rows(0).Item("SumPayVal")
                    Else
                        dblLastBalance = 0
                    End If
                    ' CheckBoxX4 flips the sign convention. With 500 consumed and 300 paid,
                    ' checked gives 500 − 300 = 200 and unchecked gives 300 − 500 = −200. Every
                    ' later balance uses the same choice.
                    If CheckBoxX4.Checked = True Then
                        dblLastBalance = Math.Round(dblMoneySumA - dblLastBalance, 2)
                    Else
                        dblLastBalance = Math.Round(dblLastBalance - dblMoneySumA, 2)
                    End If
                End If
            End If
            mds.Clear()
        End If

        '添加头三行
        ListItem = New ListViewItem
        ' Row 0 is A with its figure in column 4. Row 1 carries the B and C headings; its column 1
        ' and column 4 totals are filled in once the item and payment loops finish.
        ListItem.Text = "A.期初余额"
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(Trim(dblLastBalance.ToString))
        ListItem.BackColor = Color.Linen
        ListItem.Font = Label2.Font
        ListItem.UseItemStyleForSubItems = True
        ListView1.Items.Add(ListItem)
        ListItem = New ListViewItem
        ListItem.Text = "B.本期收入"
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add("C.本期收款")
        ListItem.SubItems.Add(" ")
        ListItem.Font = Label2.Font
        ListItem.BackColor = Color.Linen
        ListItem.UseItemStyleForSubItems = True
        ListView1.Items.Add(ListItem)

        ' Stays empty unless CheckBoxX2 is checked. The "Length > 10" test below therefore only
        ' runs the '抛单' name query when one was built.
        Dim strItemSql = ""
        '1.项目栏
        '添加消费项目
        If CheckBox1.Checked = True Then
            '按项目名称统计-----------------------------
            sqlstr = "SELECT a.Item_Name,SUM(a.Item_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            ' Item_Value<>0 keeps rows that are only payments out of the income list. Each group
            ' becomes one row under heading B.
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Item_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.TradeTime>='" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            '增加检查是否包含抛单项目
            If CheckBoxX2.Checked = True Then
                ' Lists every distinct name that has at least one '抛单' row in the range. A name
                ' appears here even if only some of its rows are in that state.
                strItemSql = "SELECT DISTINCT a.Item_Name FROM TR_Consume_List a,TR_Order_Inform b"
                strItemSql = strItemSql & " WHERE a.Order_No=b.Order_No AND a.Item_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_state='抛单'"
                strItemSql = strItemSql & " AND a.TradeTime>='" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If
            sqlstr = sqlstr & " GROUP BY a.Item_Name ORDER BY a.Item_Name ASC"
        Else
            '按项目类型统计--------------------------------------------------------
            sqlstr = "SELECT a.Item_Type AS Item_Name,SUM(a.Item_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            ' Item_Type is aliased to Item_Name so the same display loop and GetItemNameIsPaoDan
            ' work for both grouping modes.
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Item_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.TradeTime>='" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            '增加检查是否包含抛单项目
            If CheckBoxX2.Checked = True Then
                strItemSql = "SELECT DISTINCT a.Item_Type AS Item_Name FROM TR_Consume_List a,TR_Order_Inform b"
                strItemSql = strItemSql & " WHERE a.Order_No=b.Order_No AND a.Item_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_state='抛单'"
                strItemSql = strItemSql & " AND a.TradeTime>='" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If
            sqlstr = sqlstr & " GROUP BY a.Item_Type ORDER BY Item_Name ASC"
        End If
        If m_mds IsNot Nothing Then
            ' Emptied before each refresh so names flagged in a previous run cannot affect this
            ' one when CheckBoxX2 is now off.
            m_mds.Clear()
        End If
        If strItemSql.Length > 10 Then
            m_mds = GetDateSet(strItemSql, True, False)
        End If

        If (mds IsNot Nothing) Then
            mds.Clear()
        End If
        ' Period item totals. Each result row is appended as a new list row after row 1, in name
        ' or type order.
        mds = GetDateSet(sqlstr, True, False)
        Dim blnIsPaoDan As Boolean
        If (mds IsNot Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    intRows = mds.Tables(0).Rows.Count - 1
                    For intRow = 0 To intRows
                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("SumValue")) Then
                            dblMoneySumA = mds.Tables(0).Rows(intRow).Item("SumValue")
                        Else
                            dblMoneySumA = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Item_Name")) Then
                            strItemName = mds.Tables(0).Rows(intRow).Item("Item_Name")
                        Else
                            strItemName = " "
                        End If
                        blnIsPaoDan = False
                        ' With CheckBoxX2 off, every group adds to B. With it on, a group whose
                        ' name is in m_mds is left out of B entirely and only shown.
                        If CheckBoxX2.Checked = False Then
                            dblMoneySumB = dblMoneySumB + dblMoneySumA
                        Else
                            If GetItemNameIsPaoDan(strItemName) = False Then
                                dblMoneySumB = dblMoneySumB + dblMoneySumA
                            Else
                                blnIsPaoDan = True
                            End If
                        End If
                        '添加显示行
                        ListItem = New ListViewItem
                        ListItem.Text = "  " & strItemName
                        ' A zero amount is shown as a blank cell rather than "0". The same rule
                        ' applies to most figures below.
                        If dblMoneySumA = 0 Then
                            ListItem.SubItems.Add(" ")
                        Else
                            ListItem.SubItems.Add(Trim(dblMoneySumA.ToString))
                        End If
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        If blnIsPaoDan = True Then
                            ' Per-subitem styling must be allowed before the blue colour can mark
                            ' a flagged row that was left out of B.
                            ListItem.UseItemStyleForSubItems = False
                            ListItem.ForeColor = Color.Blue
                        End If
                        ListView1.Items.Add(ListItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Row 1, column 1 gets the B total rounded to 2 decimals after all item rows are summed.
        ListView1.Items(1).SubItems(1).Text = Trim(Math.Round(dblMoneySumB, 2).ToString)

        ' Payment rows start at index 2. They are written into columns 3 and 4 beside the item
        ' rows, and new blank rows are appended only when the item rows run out.
        i = 1
        '2.收款栏-------------------------------------
        sqlstr = "SELECT PayFor_Type,SUM(SumPayA)AS SumPayA,SUM(SumPayB)AS SumPayB FROM"
        ' Splits each PayFor_Type into positive payments (SumPayA) and negative payments
        ' (SumPayB). Two grouped selects are joined by UNION and then regrouped, so each type ends
        ' up as one row with both sums.
        sqlstr = sqlstr & " (SELECT a.PayFor_Type,SUM(a.PayFor_Value)AS SumPayA,0 AS SumPayB FROM TR_Consume_List a,TR_Order_Inform b"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.PayFor_Value>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime>='" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " GROUP BY a.PayFor_Type"
        sqlstr = sqlstr & " UNION SELECT a.PayFor_Type,0 AS SumPayA,SUM(a.PayFor_Value) AS SumPayB FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.PayFor_Value<0"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime>='" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " GROUP BY a.PayFor_Type)t GROUP BY PayFor_Type ORDER BY PayFor_Type ASC"
        If (mds IsNot Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If (mds IsNot Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    intRows = mds.Tables(0).Rows.Count - 1
                    For intRow = 0 To intRows
                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("SumPayA")) Then
                            dblMoneySumA = mds.Tables(0).Rows(intRow).Item("SumPayA")
                        Else
                            dblMoneySumA = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("SumPayB")) Then
                            dblCustomSumVal = mds.Tables(0).Rows(intRow).Item("SumPayB")
                        Else
                            dblCustomSumVal = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("PayFor_Type")) Then
                            strItemName = mds.Tables(0).Rows(intRow).Item("PayFor_Type")
                        Else
                            strItemName = " "
                        End If
                        ' C accumulates the net of receipts and refunds. For example, 1000
                        ' received and −200 refunded for one type adds 800.
                        dblMoneySum = dblMoneySum + dblMoneySumA + dblCustomSumVal
                        '添加显示行
                        i = i + 1
                        ' Because i grows by one at a time, it can only equal Count when it is one
                        ' past the last row. Appending a blank row then makes index i valid. Each
                        ' payment type uses three rows: the net total, then 收, then 退.
                        If i = ListView1.Items.Count Then
                            ListItem = New ListViewItem
                            ListItem.Text = "  "
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListView1.Items.Add(ListItem)
                        End If
                        ListView1.Items(i).SubItems(3).Text = "  " & strItemName
                        ' Writes the per-type net: SumPayA plus SumPayB, rounded to 2 decimals.
                        ListView1.Items(i).SubItems(4).Text = Trim(Math.Round(dblMoneySumA + dblCustomSumVal, 2).ToString)

                        i = i + 1
                        If i = ListView1.Items.Count Then
                            ListItem = New ListViewItem
                            ListItem.Text = "  "
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListView1.Items.Add(ListItem)
                        End If
                        ' The receipts line shows SumPayA alone. It is left blank when that sum is
                        ' zero.
                        ListView1.Items(i).SubItems(3).Text = "    收"
                        If dblMoneySumA = 0 Then
                            ListView1.Items(i).SubItems(4).Text = " "
                        Else
                            ListView1.Items(i).SubItems(4).Text = Trim(dblMoneySumA.ToString)
                        End If

                        i = i + 1
                        If i = ListView1.Items.Count Then
                            ListItem = New ListViewItem
                            ListItem.Text = "  "
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListView1.Items.Add(ListItem)
                        End If
                        ' The refunds line shows SumPayB, which is negative when present and blank
                        ' when zero.
                        ListView1.Items(i).SubItems(3).Text = "    退"
                        If dblCustomSumVal = 0 Then
                            ListView1.Items(i).SubItems(4).Text = " "
                        Else
                            ListView1.Items(i).SubItems(4).Text = Trim(dblCustomSumVal.ToString)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Row 1, column 4 gets the C total once every payment type has been added.
        ListView1.Items(1).SubItems(4).Text = Trim(Math.Round(dblMoneySum, 2).ToString)
        '--------------------------------------------------------------------------
        '3.余额栏
        dblCustomBalance = 0
        ' D is income minus receipts, or the reverse, depending on CheckBoxX4. The CheckBoxX1
        ' branches also subtract or add dblCustomBalance, which is set to 0 just above.
        If CheckBoxX4.Checked = True Then
            If CheckBoxX1.Checked = True Then
                dblMoneySumA = Math.Round(dblMoneySumB - dblMoneySum - dblCustomBalance, 2)  '当前预授权金额字段尚未添加
            Else
                dblMoneySumA = Math.Round(dblMoneySumB - dblMoneySum, 2)
            End If
        Else
            If CheckBoxX1.Checked = True Then
                dblMoneySumA = Math.Round(dblMoneySum - dblMoneySumB + dblCustomBalance, 2)  '当前预授权金额字段尚未添加
            Else
                dblMoneySumA = Math.Round(dblMoneySum - dblMoneySumB, 2)
            End If
        End If

        ' D is appended after all item and payment rows, so its index depends on how many of those
        ' rows there were.
        ListItem = New ListViewItem
        ListItem.Text = "D.本期余额"
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(Trim(dblMoneySumA.ToString))
        ListItem.BackColor = Color.Linen
        ListItem.Font = Label2.Font
        ListItem.UseItemStyleForSubItems = True
        ListView1.Items.Add(ListItem)

        ' E is A carried forward by D under the same sign rule. For example, with CheckBoxX4
        ' checked, A=100, B=500 and C=300 give 100 + 500 − 300 = 300.
        If CheckBoxX4.Checked = True Then
            If CheckBoxX1.Checked = True Then
                dblMoneySumA = Math.Round(dblLastBalance + dblMoneySumB - dblMoneySum - dblCustomBalance, 2)  '当前预授权金额字段尚未添加
            Else
                dblMoneySumA = Math.Round(dblLastBalance + dblMoneySumB - dblMoneySum, 2)
            End If
        Else
            If CheckBoxX1.Checked = True Then
                dblMoneySumA = Math.Round(dblLastBalance - dblMoneySumB + dblMoneySum + dblCustomBalance, 2)  '当前预授权金额字段尚未添加
            Else
                dblMoneySumA = Math.Round(dblLastBalance - dblMoneySumB + dblMoneySum, 2)
            End If
        End If

        ListItem = New ListViewItem
        ListItem.Text = "E.期末余额"
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(Trim(dblMoneySumA.ToString))
        ListItem.BackColor = Color.Linen
        ListItem.Font = Label2.Font
        ListItem.UseItemStyleForSubItems = True
        ListView1.Items.Add(ListItem)
        '--------------------------------------------------------------------------
        '4.计算应收款
        dblCustomBeforeBalance = 0
        dblCustomSumVal = 0
        dblCustomSumPayVal = 0
        '（1）查询上期余额
        sqlstr = "SELECT SUM(SumValue)AS SumValue,SUM(SumScore)AS SumScore,SUM(SumPayVal)AS SumPayVal FROM (SELECT SUM(a.ScoreValue-a.PayForValue)AS SumValue,0 AS SumScore,0 AS SumPayVal"
        ' Receivables come from TR_Custom_Dubt_List joined to TR_Custom_Inform. The first select
        ' nets ScoreValue − PayForValue before the range. The second sums ScoreValue and
        ' PayForValue inside the range. The outer SUMs merge the two rows into one.
        sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime<'" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS SumValue,SUM(a.ScoreValue)AS SumScore,SUM(a.PayForValue)AS SumPayVal FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
        sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime>='" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "')t"

        If (mds IsNot Nothing) Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If (mds IsNot Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) Then
                        dblCustomBeforeBalance = mds.Tables(0).Rows(0).Item("SumValue")
                    Else
                        dblCustomBeforeBalance = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) Then
                        dblCustomSumVal = mds.Tables(0).Rows(0).Item("SumScore")
                    Else
                        dblCustomSumVal = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumPayVal")) Then
                        dblCustomSumPayVal = mds.Tables(0).Rows(0).Item("SumPayVal")
                    Else
                        dblCustomSumPayVal = 0
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' F is followed by exactly three detail rows: prior balance, period amounts and recovered
        ' amounts. The member section relies on this to find its rows.
        ListItem = New ListViewItem
        ListItem.Text = "F.应收款"
        ' F = prior balance + period amounts − period recoveries. For example, 200 + 150 − 100 =
        ' 250.
        dblMoneySumA = Math.Round(dblCustomBeforeBalance + dblCustomSumVal - dblCustomSumPayVal, 2)
        If dblMoneySumA = 0 Then
            ListItem.SubItems.Add(" ")
        Else
            ListItem.SubItems.Add(Trim(dblMoneySumA.ToString))
        End If
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.BackColor = Color.Linen
        ListItem.Font = Label2.Font
        ListItem.UseItemStyleForSubItems = True
        ListView1.Items.Add(ListItem)

        ListItem = New ListViewItem
        ListItem.Text = "  上期余额"
        If dblCustomBeforeBalance = 0 Then
            ListItem.SubItems.Add(" ")
        Else
            ListItem.SubItems.Add(Trim(dblCustomBeforeBalance.ToString))
        End If
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.UseItemStyleForSubItems = True
        ListView1.Items.Add(ListItem)

        ListItem = New ListViewItem
        ListItem.Text = "  本期发生"
        If dblCustomSumVal = 0 Then
            ListItem.SubItems.Add(" ")
        Else
            ListItem.SubItems.Add(Trim(dblCustomSumVal.ToString))
        End If
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.UseItemStyleForSubItems = True
        ListView1.Items.Add(ListItem)

        ListItem = New ListViewItem
        ListItem.Text = "  本期收回"
        If dblCustomSumPayVal = 0 Then
            ListItem.SubItems.Add(" ")
        Else
            ListItem.SubItems.Add(Trim(dblCustomSumPayVal.ToString))
        End If
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.SubItems.Add(" ")
        ListItem.UseItemStyleForSubItems = True
        ListView1.Items.Add(ListItem)

        '--------------------------------------------------------------------------
        '下面，计算会员余额统计
        dblCustomBeforeBalance = 0
        dblCustomSumVal = 0
        dblCustomSumPayVal = 0
        ' Member balances come from VIP_Consume_List. Before the range it takes PayFor_Val +
        ' PayFree_Val − Score_Val. Inside the range it sums Score_Val as consumption and
        ' PayFor_Val + PayFree_Val as top-ups. Note the filter here is on a.Chain_No, not
        ' b.Chain_No.
        sqlstr = "SELECT SUM(SumVal)AS SumValue,SUM(SumScore)AS SumScore,SUM(SumPay)AS SumPayVal FROM( SELECT SUM(a.PayFor_Val+a.PayFree_Val-a.Score_Val)AS SumVal,0 AS SumScore,0 AS SumPay"
        sqlstr = sqlstr & " FROM VIP_Consume_List a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.Trade_Date<'" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS SumVal,SUM(a.Score_Val)AS SumScore,SUM(a.PayFor_Val+a.PayFree_Val)AS SumPay FROM VIP_Consume_List a,VIP_Main b WHERE a.VIP_No=b.VIP_No"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.Trade_Date>='" & datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.Trade_Date<'" & datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "')t"

        If (mds IsNot Nothing) Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If (mds IsNot Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) Then
                        dblCustomBeforeBalance = mds.Tables(0).Rows(0).Item("SumValue")
                    Else
                        dblCustomBeforeBalance = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) Then
                        dblCustomSumVal = mds.Tables(0).Rows(0).Item("SumScore")
                    Else
                        dblCustomSumVal = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumPayVal")) Then
                        dblCustomSumPayVal = mds.Tables(0).Rows(0).Item("SumPayVal")
                    Else
                        dblCustomSumPayVal = 0
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' G reuses the last four rows, F and its three detail rows, writing into columns 3 and 4.
        ' For example, with 3 item rows and 2 payment types the list has 14 rows, so G goes in row
        ' 10.
        intRow = ListView1.Items.Count - 4
        ListView1.Items(intRow).SubItems(3).Text = "G.会员余额"
        ' G = opening balance − period consumption + period top-ups. For example, 1000 − 300 + 500
        ' = 1200.
        dblMoneySumA = Math.Round(dblCustomBeforeBalance - dblCustomSumVal + dblCustomSumPayVal, 2)
        If dblMoneySumA = 0 Then
            ListView1.Items(intRow).SubItems(4).Text = " "
        Else
            ListView1.Items(intRow).SubItems(4).Text = Trim(dblMoneySumA.ToString)
        End If

        intRow = intRow + 1
        ListView1.Items(intRow).SubItems(3).Text = "  期初余额"
        If dblCustomBeforeBalance = 0 Then
            ListView1.Items(intRow).SubItems(4).Text = " "
        Else
            ListView1.Items(intRow).SubItems(4).Text = Trim(dblCustomBeforeBalance.ToString)
        End If

        intRow = intRow + 1
        ListView1.Items(intRow).SubItems(3).Text = "  本期消费"
        If dblCustomSumVal = 0 Then
            ListView1.Items(intRow).SubItems(4).Text = " "
        Else
            ListView1.Items(intRow).SubItems(4).Text = Trim(dblCustomSumVal.ToString)
        End If

        intRow = intRow + 1
        ListView1.Items(intRow).SubItems(3).Text = "  本期充值"
        If dblCustomSumPayVal = 0 Then
            ListView1.Items(intRow).SubItems(4).Text = " "
        Else
            ListView1.Items(intRow).SubItems(4).Text = Trim(dblCustomSumPayVal.ToString)
        End If
        ' The saved index is reselected only if it still exists. A shorter report leaves nothing
        ' selected.
        If ListView1.Items.Count > intSelect Then
            ListView1.Items(intSelect).Selected = True
        End If
        '关闭等待框
        UcWaiterFor1.Visible = False
        Exit Sub
L0:
        ' On failure the partial grid is discarded, so a half-built report is never shown.
        UcWaiterFor1.Visible = False
        ListView1.Items.Clear()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' A manual refresh uses whatever range and options are currently set.
        Call RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0
        Dim frmDlg As New frmListViewPrintSet
        With frmDlg
            .m_objListView = ListView1
            .m_strReportTitle = Me.Text
            ' The print subtitle records the range exactly as shown in the two pickers, plus the
            ' print time and the current user name.
            .m_strReportSubTitle = "酒店日期:" & DateTime0.Value.ToString("yyyy-MM-dd HH:mm:ss") & "至" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
            .ShowDialog()
            ' The dialog is disposed as soon as it closes. It only held a reference to ListView1,
            ' which this form still owns.
            .Dispose()
            frmDlg = Nothing
        End With
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo L0
        ' Unless long-range lookups are allowed, an end value before m_datReportServerDay is moved
        ' onto that day while keeping its time of day. Setting the value raises this event again,
        ' and the second pass finds the value no longer earlier and leaves it alone.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Both CheckBoxX1 and CheckBoxX4 change the balance formula, so either one refreshes the
    ''' explanatory label. The figures themselves change only on the next refresh.
    ''' </summary>
    Private Sub CheckBoxX1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxX1.CheckedChanged, CheckBoxX4.CheckedChanged
        Call RefreshLableText()
    End Sub

    '刷新标题文字说明
    Private Sub RefreshLableText()
        ' Chooses one of four formula texts from the same two checkboxes that pick the signs in
        ' RefreshRoomChangeList's balance rows.
        On Error GoTo L0
        If CheckBoxX4.Checked = True Then
            If CheckBoxX1.Checked = True Then
                Label4.Text = "E.本期余额 = A.期初余额 + B.本期收入 - C.本期收款 - D.当前预授权"
            Else
                Label4.Text = "E.本期余额 = A.期初余额 + B.本期收入 - C.本期收款 "
            End If
        Else
            If CheckBoxX1.Checked = True Then
                Label4.Text = "E.本期余额 = A.期初余额 - B.本期收入 + C.本期收款 + D.当前预授权"
            Else
                Label4.Text = "E.本期余额 = A.期初余额 - B.本期收入 + C.本期收款 "
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub CheckBoxX3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxX3.CheckedChanged
        On Error GoTo L0
        ' Ignored during Load, which sets the dates itself after restoring the checkbox.
        If m_blnIsFristRef = True Then Exit Sub
        ' Switching modes only resets the date range from the stored server date. The report is
        ' not refreshed until Button1 is clicked.
        If CheckBoxX3.Checked = True Then
            '按夜审时间统计
            DateTime1.Value = main_ParamList.StringToDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
            DateTime0.Value = DateTime1.Value.AddDays(-1)
        Else
            DateTime1.Value = main_ParamList.StringToDate(m_datServerTime.ToString("yyyy-MM-dd") & " 00:00:00")
            DateTime0.Value = main_ParamList.StringToDate(m_datServerTime.AddDays(-1.0).ToString("yyyy-MM-dd") & " 00:00:00")
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
