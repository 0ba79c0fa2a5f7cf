' Builds the hand-in report form: on load it sets the period, fills the teller, payment-method and
' sort-order filters, and refreshes the report panels. FillPayForHZ queries the chain's payments
' for the period, writes them to ListView1 by payment type, and returns per-method totals;
' RefreshPayForHZ stores those totals in the m_flt fields. Button0 passes those fields to
' frmReportPayUpEdit to create a new hand-in list, and closes the form once the edit form reports
' a save. The form shares sqlstr, mds and m_sds as working state, and saves its check-box and sort
' choices to main_ParamList when it closes.
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Partial Public Class frmReportPayUpA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Opens frmReportPayUpEdit for a new list. The current values are the totals from the last
    ''' refresh, so they match the list only as it was last refreshed. The In and Last values are
    ''' zero, the list number is "0", and the teller is the one chosen in ComboBox1.
    ''' </summary>
    Private Sub Button0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button0.Click
        ' Any error is cleared and the handler just exits, so a failure leaves the form open with
        ' no message; the other handlers follow the same pattern.
        On Error GoTo ErrorHandle

        Dim blnIsUpdate As Boolean = False

        Dim frmReportpayupedit As New frmReportPayUpEdit

        frmReportpayupedit.m_blnIsNewFlag = True
        frmReportpayupedit.m_datStartTime = DateTime1.Value
        frmReportpayupedit.m_datEndTime = DateTime2.Value
        frmReportpayupedit.m_fltCashValIn = 0
        frmReportpayupedit.m_fltCreditValIn = 0
        frmReportpayupedit.m_fltVIPValIn = 0
        frmReportpayupedit.m_fltHangValIn = 0
        frmReportpayupedit.m_fltTicketValIn = 0
        frmReportpayupedit.m_fltWXValIn = 0
        frmReportpayupedit.m_fltALIValIn = 0
        frmReportpayupedit.m_fltSMValIn = 0
        frmReportpayupedit.m_fltOtherValIn = 0

        frmReportpayupedit.m_fltCashVal = m_fltCashVal
        frmReportpayupedit.m_fltCreditVal = m_fltCreditVal
        frmReportpayupedit.m_fltVIPVal = m_fltVIPVal
        frmReportpayupedit.m_fltHangVal = m_fltHangVal
        frmReportpayupedit.m_fltTicketVal = m_fltTicketVal
        frmReportpayupedit.m_fltWXVal = m_fltWXVal
        frmReportpayupedit.m_fltALIVal = m_fltALIVal
        frmReportpayupedit.m_fltSMVal = m_fltSMVal
        frmReportpayupedit.m_fltOtherVal = m_fltOtherVal

        frmReportpayupedit.m_fltCashValLast = 0
        frmReportpayupedit.m_fltCreditValLast = 0
        frmReportpayupedit.m_fltVIPValLast = 0
        frmReportpayupedit.m_fltHangValLast = 0
        frmReportpayupedit.m_fltTicketValLast = 0
        frmReportpayupedit.m_fltWXValLast = 0
        frmReportpayupedit.m_fltALIValLast = 0
        frmReportpayupedit.m_fltSMValLast = 0
        frmReportpayupedit.m_fltOtherValLast = 0

        frmReportpayupedit.m_strRunName = ""

        frmReportpayupedit.m_strListNo = "0"
        frmReportpayupedit.m_strUserName = Trim(ComboBox1.Text)

        ' ShowDialog blocks until the edit form closes, so its update flag and run name are read
        ' after it has finished.
        frmReportpayupedit.ShowDialog()
        If frmReportpayupedit.m_blnUpdateFlag = True Then
            m_strRunsName = frmReportpayupedit.m_strRunName
            blnIsUpdate = True
        End If

        ' Dispose comes only after the edit form's fields have been copied out.
        frmReportpayupedit.Dispose()
        frmReportpayupedit = Nothing

        ' Button0 is disabled first, so a second new list cannot be started for the same payments.
        ' m_blnUpdateFlag is set only after Button2_Click has run, just before the form closes.
        If blnIsUpdate Then
            Button0.Enabled = False
            Button2.Enabled = True
            Button2_Click(sender, e)
            m_blnUpdateFlag = True
            Me.Close()
        End If

Exit_Handle:
        Exit Sub
ErrorHandle:
        Err.Clear()
        Resume Exit_Handle
    End Sub
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHandle
        ' Moves the end of the period up to the current server time and refreshes every panel;
        ' DateTime1 is left as it was.
        m_datServerTime = GetServerDate()
        DateTime2.Value = m_datServerTime
        Call RefreshAllItem()
Exit_Handle:
        Exit Sub
ErrorHandle:
        Err.Clear()
        Resume Exit_Handle
    End Sub
    Private Sub RefreshAllItem()
        ' Widening GroupBox3 keeps its bottom edge fixed: 352 + 275 = 627 and 532 + 95 = 627.
        ' ListView1 gains the 180 pixels that GroupBox3 gives up (346 versus 526).
        If CheckBox1.Checked = True Or CheckBox4.Checked = True Or CheckBox5.Checked = True Then
            GroupBox3.Height = 275
            ListView3.Height = 266
            GroupBox3.Top = 352
            GroupBox2.Height = 356
            ListView1.Height = 346
        Else
            GroupBox3.Height = 95
            ListView3.Height = 86
            GroupBox3.Top = 359 + 173
            GroupBox2.Height = 363 + 173
            ListView1.Height = 353 + 173
        End If

        ' RefreshPayForHZ is the only one of the three that updates the m_flt totals that Button0
        ' passes on.
        Call RefreshPayForHZ()
        Call RefreshVIPAndHang()
        Call RefreshPayForList()
    End Sub
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Saves the check boxes and the sort index to main_ParamList; Load restores the check boxes
    ''' and InitBasicItem restores the sort index.
    ''' </summary>
    Private Sub frmReportPayUpA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandle
        main_ParamList.m_blnReportPayUpPrintVIP = CheckBox1.Checked
        main_ParamList.m_blnReportPayUpPrintList = CheckBox3.Checked
        main_ParamList.m_blnReportPayUprPrintPOS = CheckBox2.Checked
        main_ParamList.m_blnReportPayUpPrintHang = CheckBox4.Checked
        main_ParamList.m_blnReportPayUpReckCount = CheckBox5.Checked
        ' Slot 5 of m_blnReportCheckFlag holds CheckBox6 here, and Load reads it from the same
        ' slot.
        main_ParamList.m_blnReportCheckFlag(5) = CheckBox6.Checked
        main_ParamList.m_intReportPayUpDefOrderID = ComboBox4.SelectedIndex

        If m_sds IsNot Nothing Then m_sds.Clear()
        m_sds.Dispose()
        m_sds = Nothing

Exit_Handle:
        Exit Sub
ErrorHandle:
        Err.Clear()
        Resume Exit_Handle
    End Sub
    Private Sub frmReportPayUpA_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same path as Button3.
        If e.KeyCode = Keys.Escape Then
            Button3_Click(sender, e)
        End If
    End Sub
    Private Sub frmReportPayUpA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandle

        ' 1900-01-01 is the start date used when no earlier list exists; GetLastPayUpTime
        ' overwrites it with the end time of the last list.
        m_datServerTime = GetServerDate()
        DateTime1.Value = "1900-01-01"
        DateTime2.Value = m_datServerTime

        CheckBox1.Checked = main_ParamList.m_blnReportPayUpPrintVIP
        CheckBox3.Checked = main_ParamList.m_blnReportPayUpPrintList
        CheckBox2.Checked = main_ParamList.m_blnReportPayUprPrintPOS
        CheckBox4.Checked = main_ParamList.m_blnReportPayUpPrintHang
        CheckBox5.Checked = main_ParamList.m_blnReportPayUpReckCount
        CheckBox6.Checked = main_ParamList.m_blnReportCheckFlag(5)

        ' A new hand-in starts where the chain's last list ended. When showing an existing list,
        ' the form uses the start, end and user the caller supplied in the m_Def fields.
        If m_blnIsNewFlag = True Then
            Button0.Enabled = True
            Button2.Enabled = False
            Label7.Visible = False

            Call GetLastPayUpTime()

            ' DateTime2 is set to the server time again after the lookup, so only DateTime1
            ' depends on the last list.
            DateTime2.Value = m_datServerTime
        Else
            Button0.Enabled = False
            Button2.Enabled = True
            Label7.Visible = True

            DateTime1.Value = m_datDefStartTime
            DateTime2.Value = m_datDefEndTime
        End If

        ' InitBasicItem must run before the single-user branch. It adds the "<所有>" entries and
        ' selects them, and the branch below then adds the one user and overrides that selection.
        Call InitBasicItem()

        If m_blnIsNewFlag = True Then
            ' With m_blnReportPayUpOneUser set, the teller filter is fixed to the logged-in user
            ' for a new list, or to the list's user otherwise. The name may then appear twice in
            ' the combo, once from the user query.
            If main_ParamList.m_blnReportPayUpOneUser = True Then
                ComboBox1.Items.Add(Trim(main_ParamList.m_strUserName))
                ComboBox2.Items.Add(Trim(main_ParamList.m_strUserName))
                ComboBox1.Text = Trim(main_ParamList.m_strUserName)
                ComboBox2.Text = Trim(main_ParamList.m_strUserName)
            End If
        Else
            If main_ParamList.m_blnReportPayUpOneUser = True Then
                ComboBox1.Items.Add(Trim(m_strDefUserName))
                ComboBox2.Items.Add(Trim(m_strDefUserName))
                ComboBox1.Text = Trim(m_strDefUserName)
                ComboBox2.Text = Trim(m_strDefUserName)
            End If
        End If

        ' The refresh runs only after the dates, filters and sort order are all in place. Both
        ' flags are cleared after this first refresh.
        Call RefreshAllItem()
        m_blnUpdateFlag = False

        m_blnIsFristRefresh = False

Exit_Handle:
        Exit Sub
ErrorHandle:
        Err.Clear()
        Resume Exit_Handle
    End Sub
    Private Sub GetLastPayUpTime()
        On Error GoTo ErrorHandle

        ' Finds the end time of the list with the highest ListNo for the current chain. Single
        ' quotes in the chain number are doubled before it goes into the SQL text.
        sqlstr = "SELECT EndTime FROM TR_PayUp_List WHERE ListNo=(SELECT Max(ListNo) FROM TR_PayUp_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"

        If mds IsNot Nothing Then mds.Clear()
        ' If nothing comes back, or EndTime is null, DateTime1 keeps the value it had before this
        ' call.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EndTime")) Then
                        DateTime1.Value = mds.Tables(0).Rows(0).Item("EndTime")
                    End If
                End If
            End If
            mds.Clear()
        End If

Exit_Handle:
        Exit Sub
ErrorHandle:
        Err.Clear()
        Resume Exit_Handle
    End Sub
    Private Sub InitBasicItem()
        On Error GoTo ErrorHandle
        Dim intRMID As Integer
        ' "<所有>" is added first, so it is item 0 in ComboBox1 to ComboBox3.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ComboBox3.Items.Add("<所有>")

        ' The position of each sort option is what m_intReportPayUpDefOrderID stores, so
        ' reordering these items changes the meaning of saved settings.
        ComboBox4.Items.Add("操作时间")
        ComboBox4.Items.Add("操作员")
        ComboBox4.Items.Add("单号")
        ComboBox4.Items.Add("房号")
        ComboBox4.Items.Add("项目名称")
        ComboBox4.Items.Add("付款方式")
        ComboBox4.Items.Add("项目单号")

        ' A single query fills both lists. RMID 1 rows are the user names of groups in this chain
        ' or in "<所有>". RMID 2 rows are the payment methods for this chain or for a blank chain.
        ' UNION drops duplicate rows, and ORDER BY puts the users before the methods, each sorted
        ' by name.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b " &
         "WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"

        sqlstr = sqlstr & " UNION " &
                 "SELECT 2 AS RMID,Item_Name " &
                 "FROM TR_Basic_Item WHERE Item_Type='付款方式' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"

        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For k As Integer = 0 To intCount - 1
                        ' A row with a null RMID gets 0 and is skipped by both branches.
                        If Not IsDBNull(mds.Tables(0).Rows(k).Item("RMID")) Then
                            intRMID = mds.Tables(0).Rows(k).Item("RMID")
                        Else
                            intRMID = 0
                        End If
                        If intRMID = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Item_Name")) Then
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(k).Item("Item_Name")))
                                ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(k).Item("Item_Name")))
                            End If
                        ElseIf intRMID = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Item_Name")) Then
                                ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(k).Item("Item_Name")))
                            End If
                        End If
                    Next k
                End If
            End If
            mds.Clear()
        End If

        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        ComboBox4.Text = "操作时间"

        ' Index 0 is already the default, so only a positive saved index is applied. An index past
        ' the last item raises an error that the handler swallows, and the first sort option stays
        ' selected.
        If main_ParamList.m_intReportPayUpDefOrderID > 0 Then
            ComboBox4.SelectedIndex = main_ParamList.m_intReportPayUpDefOrderID
        End If

Exit_Handle:
        Exit Sub
ErrorHandle:
        Err.Clear()
        Resume Exit_Handle
    End Sub
    ''' <summary>
    ''' Fills ListView1 with the period's payments by payment method and the item statistics
    ''' (FillPayForHZ) and keeps the per-method totals.
    ''' </summary>
    Private Sub RefreshPayForHZ()
        On Error GoTo ErrorHandle
        ' The "PayUpListNo" column selects hand-in lists. For a new list, open payments are rows
        ' whose list column is 0 up to DateTime2; DateTime1 is not passed.
        Dim fltVals() As Double = FillPayForHZ(ListView1, "PayUpListNo", ComboBox1.Text, DateTime2.Value, m_blnIsNewFlag, m_strDefListNo)
        ' The array order fixes this mapping: 0 cash, 1 credit, 2 VIP, 3 hang, 4 ticket, 5 WX, 6
        ' ALI, 7 SM, 8 other.
        m_fltCashVal = fltVals(0) : m_fltCreditVal = fltVals(1) : m_fltVIPVal = fltVals(2) : m_fltHangVal = fltVals(3) : m_fltTicketVal = fltVals(4)
        m_fltWXVal = fltVals(5) : m_fltALIVal = fltVals(6) : m_fltSMVal = fltVals(7) : m_fltOtherVal = fltVals(8)
        ' On an error the m_flt totals keep the values from the previous refresh.
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView1 with the payments not yet in a list (p_blnIsNew: up to p_datTo, of the
    ''' teller chosen) or of list p_strListNo, strListCol naming the list column (PayUpListNo for
    ''' a hand-in, PayOtherListNo for a hand-over): by payment method (deposit, prepayment and
    ''' checkout, each taken and refunded, and the total due), then the END row and the item
    ''' statistics. Returns each method's total in ListView0's fixed order (cash, credit card,
    ''' member card, on account, voucher, WeChat, Alipay, scan pay, other).
    ''' </summary>
    Friend Shared Function FillPayForHZ(ByVal ListView1 As ListView, ByVal strListCol As String, ByVal p_strTeller As String, ByVal p_datTo As Date, ByVal p_blnIsNew As Boolean, ByVal p_strListNo As String) As Double()
        ' colTypes maps each payment-type name to its row index in ListView1, so each type gets
        ' exactly one row however many items it has.
        Dim strCondition As String
        Dim strTeller As String
        Dim lds As DataSet
        Dim lv As ListViewItem
        Dim intRow As Integer
        Dim intCol As Integer
        Dim fltVal As Double
        Dim fltSum(7) As Double
        Dim fltVals(8) As Double
        Dim strType As String
        Dim strName As String
        Dim colTypes As New Collection

        ListView1.Items.Clear()

        ' "<所有>" removes the teller filter, which is applied only to open payments.
        strTeller = Trim(p_strTeller).Replace("'", "''")
        If strTeller = "<所有>" Then strTeller = ""
        strCondition = " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND (a.Credit_Flag=0 OR a.Credit_Flag=2)"
        If p_blnIsNew Then
            ' TradeTime is compared with text in yyyy-MM-dd HH:mm:ss form. For an existing list
            ' the number goes through Val, so a non-numeric value becomes 0.
            strCondition = strCondition & " AND a." & strListCol & "=0 AND a.TradeTime<='" & p_datTo.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            If strTeller.Length > 0 Then strCondition = strCondition & " AND a.TradeUser='" & strTeller & "'"
        Else
            strCondition = strCondition & " AND a." & strListCol & "=" & CLng(Val(Trim(p_strListNo)))
        End If

        ' Amounts are split by sign: positive amounts are summed into InVal and negative ones
        ' (refunds) into OutVal. Zero amounts are excluded.
        sqlstr = "SELECT a.PayFor_Type,a.Item_Name,SUM(CASE WHEN a.PayFor_Value>0 THEN a.PayFor_Value ELSE 0 END) AS InVal,SUM(CASE WHEN a.PayFor_Value<0 THEN a.PayFor_Value ELSE 0 END) AS OutVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b" & strCondition & " AND a.PayFor_Value<>0 GROUP BY a.PayFor_Type,a.Item_Name ORDER BY a.PayFor_Type"
        lds = GetDateSet(sqlstr, True, False)
        If lds IsNot Nothing AndAlso lds.Tables.Count > 0 Then
            For Each row As DataRow In lds.Tables(0).Rows
                strType = IIf(IsDBNull(row("PayFor_Type")), "", Trim(row("PayFor_Type").ToString))
                If strType = "" Then strType = "其他"
                strName = IIf(IsDBNull(row("Item_Name")), "", Trim(row("Item_Name").ToString))
                ' The first time a type appears it gets a row with seven blank sub-items, and its
                ' index is recorded under the type name.
                If Not colTypes.Contains(strType) Then
                    lv = New ListViewItem(strType)
                    For intCol = 1 To 7
                        lv.SubItems.Add(" ")
                    Next
                    ListView1.Items.Add(lv)
                    colTypes.Add(ListView1.Items.Count - 1, strType)
                End If
                intRow = colTypes(strType)
                ' Columns 1/2 booking deposit, 3/4 prepayment, 5/6 checkout and other payments.
                If strName = "预订金" Then
                    intCol = 1
                ElseIf strName = "预付款" Then
                    intCol = 3
                Else
                    intCol = 5
                End If
                ' k = 0 adds InVal to intCol and k = 1 adds OutVal to intCol + 1, rounding to two
                ' places each time. Items other than deposit and prepayment accumulate in the same
                ' pair: cash items of 300 and 50.5 show 350.5 in column 5.
                For k As Integer = 0 To 1
                    fltVal = IIf(IsDBNull(row(IIf(k = 0, "InVal", "OutVal"))), 0, CDbl(row(IIf(k = 0, "InVal", "OutVal"))))
                    If fltVal <> 0 Then
                        fltVal = Math.Round(main_ParamList.StringToDouble(ListView1.Items(intRow).SubItems(intCol + k).Text) + fltVal, 2)
                        ListView1.Items(intRow).SubItems(intCol + k).Text = Trim(fltVal.ToString)
                    End If
                Next
            Next
        End If

        ' Column 7 is the net of columns 1 to 6, since refunds are negative: a deposit of 200, a
        ' refund of -50 and a checkout of 300 give 450. The row's type name picks its slot in the
        ' returned array, and any name not in the list, including "其他", goes to slot 8.
        For intRow = 0 To ListView1.Items.Count - 1
            fltVal = 0
            For intCol = 1 To 6
                fltVal = fltVal + main_ParamList.StringToDouble(ListView1.Items(intRow).SubItems(intCol).Text)
                fltSum(intCol) = fltSum(intCol) + main_ParamList.StringToDouble(ListView1.Items(intRow).SubItems(intCol).Text)
            Next
            fltVal = Math.Round(fltVal, 2)
            fltSum(7) = fltSum(7) + fltVal
            ListView1.Items(intRow).SubItems(7).Text = Trim(fltVal.ToString)
            intCol = Array.IndexOf(New String() {"现金", "信用卡", "会员卡", "挂账", "抵用券", "微信", "支付宝", "扫码支付"}, Trim(ListView1.Items(intRow).Text))
            If intCol < 0 Then intCol = 8
            fltVals(intCol) = fltVals(intCol) + fltVal
        Next
        ' In the totals row, a column that sums to zero is shown blank.
        lv = New ListViewItem("合计:")
        For intCol = 1 To 7
            lv.SubItems.Add(IIf(fltSum(intCol) = 0, " ", Trim(Math.Round(fltSum(intCol), 2).ToString)))
        Next
        lv.BackColor = Color.Cyan
        ListView1.Items.Add(lv)

        ' The END row separates the payment totals from the item statistics below it.
        lv = New ListViewItem(" ")
        For intCol = 1 To 7
            lv.SubItems.Add(" ")
        Next
        ' The marker sits in the tag of sub-item 1, not in its text, so the row itself shows
        ' blank.
        lv.SubItems(1).Tag = "END"
        ListView1.Items.Add(lv)

        lv = New ListViewItem("Σ营业项目统计")
        For intCol = 1 To 7
            lv.SubItems.Add(" ")
        Next
        lv.BackColor = Color.OldLace
        ListView1.Items.Add(lv)
        ' fltSum(1) and fltSum(2) are reused as the amount and count totals of the item section.
        fltSum(1) = 0 : fltSum(2) = 0
        ' This query uses the same strCondition, so the item statistics cover the same payments as
        ' the section above, limited to non-zero item values.
        sqlstr = "SELECT a.Item_Name,SUM(a.Item_Value) AS SumValue,SUM(a.Item_Count) AS SumCount FROM TR_Consume_List a,TR_Order_Inform b" & strCondition & " AND a.Item_Value<>0 GROUP BY a.Item_Name ORDER BY a.Item_Name"
        lds = GetDateSet(sqlstr, True, False)
        If lds IsNot Nothing AndAlso lds.Tables.Count > 0 Then
            For Each row As DataRow In lds.Tables(0).Rows
                strName = IIf(IsDBNull(row("Item_Name")), "其他", Trim(row("Item_Name").ToString))
                fltVal = IIf(IsDBNull(row("SumValue")), 0, CDbl(row("SumValue")))
                lv = New ListViewItem(strName)
                lv.SubItems.Add(Trim(Math.Round(fltVal, 2).ToString))
                ' The count is summed by parsing this text back, so the count total matches what
                ' is displayed.
                lv.SubItems.Add(Trim(IIf(IsDBNull(row("SumCount")), 0, CDbl(row("SumCount"))).ToString))
                For intCol = 3 To 7
                    lv.SubItems.Add(" ")
                Next
                ListView1.Items.Add(lv)
                fltSum(1) = fltSum(1) + fltVal
                fltSum(2) = fltSum(2) + main_ParamList.StringToDouble(lv.SubItems(2).Text)
            Next
        End If
        lv = New ListViewItem("合计:")
        lv.SubItems.Add(Trim(Math.Round(fltSum(1), 2).ToString))
        lv.SubItems.Add(Trim(fltSum(2).ToString))
        For intCol = 3 To 7
            lv.SubItems.Add(" ")
        Next
        lv.BackColor = Color.OldLace
        ListView1.Items.Add(lv)
        ' The returned totals come only from the payment-type section; the item statistics do not
        ' change them.
        Return fltVals
    End Function

End Class
