' Builds a one-day hotel cash and balance report for the current chain in a five-column ListView.
' The business day starts at the chosen date plus the night-check time and runs for 24 hours.
' RefreshRoomChangeList runs every query and lays out the rows; Load and Button1 call it. The
' check boxes only change how it groups, filters and signs the figures, and which formulas the
' labels show. The field m_mds carries the names of items in the '抛单' state from
' RefreshRoomChangeList to GetItemNameIsPaoDan, so it has to be filled before that lookup runs.
' Check box states are saved into main_ParamList on closing and read back on load.
Option Explicit On
Public Class frmReportHotelPHB

    ''' <summary>
    ''' Server date read once in Load. Only its date part seeds DateTime1, so the default report day
    ''' follows the server clock rather than the local one.
    ''' </summary>
    Private m_datServerTime As Date
    ''' <summary>
    ''' Holds the distinct names in the '抛单' state for the report window. Each refresh clears it and
    ''' refills it only when CheckBoxX2 is checked; GetItemNameIsPaoDan scans its first table.
    ''' </summary>
    Private m_mds As New DataSet()

    ''' <summary>
    ''' Saves the options into main_ParamList so Load can restore them on the next opening. Slot 3
    ''' stores the grouping choice inverted (0 when CheckBox1 is checked), slot 4 the '抛单' exclusion
    ''' and slot 8 the balance sign mode. CheckBoxX1 is not saved.
    ''' </summary>
    Private Sub frmReportHotelPHB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        If CheckBox1.Checked Then
            main_ParamList.m_intReportOrderByID(3) = 0
        Else
            main_ParamList.m_intReportOrderByID(3) = 1
        End If
        If CheckBoxX2.Checked Then
            main_ParamList.m_intReportOrderByID(4) = 1
        Else
            main_ParamList.m_intReportOrderByID(4) = 0
        End If
        If CheckBoxX3.Checked Then
            main_ParamList.m_intReportOrderByID(8) = 1
        Else
            main_ParamList.m_intReportOrderByID(8) = 0
        End If
    End Sub

    Private Sub frmReportHotelPHB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error, such as a failed server-date read, skips the rest, so the form stays open
        ' with whatever was set so far and no list.
        On Error GoTo err_handle
        m_datServerTime = GetServerDate()
        DateTime1.Value = m_datServerTime.Date
        ' DateTime2 supplies only the time of day that starts the report day;
        ' RefreshRoomChangeList joins it to DateTime1's date.
        DateTime2.Value = main_ParamList.m_datNightCheckTime
        ' A positive slot 3 clears CheckBox1, which makes the refresh group income by Item_Type
        ' instead of Item_Name; CheckBox2 is always set to the opposite of CheckBox1.
        If main_ParamList.m_intReportOrderByID(3) > 0 Then
            CheckBox1.Checked = False
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
            CheckBox1.Checked = True
        End If
        If main_ParamList.m_intReportOrderByID(4) > 0 Then
            CheckBoxX2.Checked = True
        Else
            CheckBoxX2.Checked = False
        End If
        If main_ParamList.m_intReportOrderByID(8) > 0 Then
            CheckBoxX3.Checked = True
        Else
            CheckBoxX3.Checked = False
        End If

        ' The first load runs only after the options are restored, because the queries read the
        ' check boxes directly.
        Call RefreshRoomChangeList()
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_handle
        Call ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the right edge of the client area and the lower one to the
    ''' bottom, then fits the list inside GroupBox2 with small margins. Errors while sizing are
    ''' ignored.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo err_handle
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
err_handle:
        Call Err.Clear()
    End Sub

    Private Sub frmReportHotelPHB_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Returns True when the name appears in the thrown-item list loaded into m_mds. The stored
    ''' name and the argument are both trimmed. If m_mds is missing, empty or not loaded, the
    ''' result is False, and it is also False after an error.
    ''' </summary>
    Private Function GetItemNameIsPaoDan(ByVal p_strItemName As String) As Boolean
        On Error GoTo err_handle
        Dim intRowIndex As Integer
        Dim strItemName As String
        Dim blnPaoDan As Boolean = False
        If m_mds IsNot Nothing AndAlso m_mds.Tables.Count > 0 AndAlso m_mds.Tables(0).Rows.Count > 0 Then
            For intRowIndex = 0 To m_mds.Tables(0).Rows.Count - 1
                ' A null Item_Name counts as an empty string, so a blank or all-space argument
                ' matches such a row once trimmed.
                If Not IsDBNull(m_mds.Tables(0).Rows(intRowIndex)("Item_Name")) Then
                    strItemName = Trim(m_mds.Tables(0).Rows(intRowIndex)("Item_Name"))
                Else
                    strItemName = ""
                End If
                If strItemName = Trim(p_strItemName) Then
                    ' Stops at the first match; later duplicate names are not examined.
                    Return True
                End If
            Next
        End If
        Return blnPaoDan
err_handle:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Rebuilds the whole report by clearing the list and running up to seven queries in a fixed
    ''' order. Columns 0 and 1 carry income-side labels and amounts, columns 3 and 4 carry
    ''' payment-side ones, and column 2 stays blank. Later sections write into rows that earlier
    ''' ones added, by index, so the order of the sections has to be kept. An error jumps to the
    ''' end, hides the wait panel and leaves the rows built so far.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo err_handle
        Dim datLastNightCheckTime As Date
        Dim datTomorrow As Date
        Dim dblSumValue As Double
        Dim item As ListViewItem
        Dim intLoop1 As Integer
        Dim intLoop2 As Integer
        Dim strTradeDate As String
        Dim strItemName As String
        Dim intItem As Integer

        'A.上日余额
        Dim dblPayForValA As Double = 0
        ' dblScoreValA totals B (day's income) and dblPayForValC totals C (day's receipts).
        ' Together with dblPayForValA they are reset and reused later for receivables and member
        ' funds.
        Dim dblScoreValA As Double
        Dim dblScoreValB As Double
        Dim dblPayForValC As Double = 0
        'Y.当前预授权
        Dim dblCreditVal As Double
        Dim strPayType As String
        Dim blnPaoDan As Boolean
        ' Row selected before the list is cleared, restored at the end if the new list is long
        ' enough. With nothing selected it stays 0, so the first row ends up selected.
        Dim intSubIndex As Integer = 0
        Dim strPaoDanSql As String

        If ListView1.SelectedItems.Count > 0 Then
            intSubIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' Window start is DateTime1's date plus DateTime2's time. A night-check time of 04:00
        ' makes the day run from 04:00 on the chosen date to 04:00 the next day; queries use start
        ' inclusive and end exclusive.
        strTradeDate = DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm:ss")
        datLastNightCheckTime = CDate(strTradeDate)
        datTomorrow = datLastNightCheckTime.AddDays(1)

        'A.上日余额
        sqlstr = "SELECT SUM(a.Item_Value)AS SumValue,SUM(a.PayFor_Value)AS SumPayVal FROM TR_Consume_List a,TR_Order_Inform b"
        ' Balance A sums every consumption line and payment of the chain dated before the window
        ' start. With CheckBoxX2 checked, lines in the '抛单' state are left out of both sums.
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.TradeTime<'" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If CheckBoxX2.Checked Then
            sqlstr = sqlstr & " And a.Item_State<>'抛单'"
        End If
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        ' mds is reused by every query below; it is cleared before each fetch and again after each
        ' read.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumValue")) Then
                    dblSumValue = CDbl(mds.Tables(0).Rows(0)("SumValue"))
                Else
                    dblSumValue = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumPayVal")) Then
                    dblPayForValA = CDbl(mds.Tables(0).Rows(0)("SumPayVal"))
                Else
                    dblPayForValA = 0
                End If
                ' CheckBoxX3 picks the sign: checked gives charges minus payments, otherwise
                ' payments minus charges. Charges 500 and payments 300 give 200 or -200. D and E
                ' use the same sign, so they stay consistent with A.
                If CheckBoxX3.Checked Then
                    dblPayForValA = Math.Round(dblSumValue - dblPayForValA, 2)
                Else
                    dblPayForValA = Math.Round(dblPayForValA - dblSumValue, 2)
                End If
            End If
            mds.Clear()
        End If
       
        ' Row 0 holds A in column 4.
        item = New ListViewItem
        item.Text = "A.上日余额"
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(Trim(dblPayForValA.ToString))
        item.BackColor = System.Drawing.Color.Linen
        item.Font = Label2.Font
        item.UseItemStyleForSubItems = True
        ListView1.Items.Add(item)

        'B.当日收入
        item = New ListViewItem
        ' Row 1 holds B in columns 0 and 1 and C in columns 3 and 4. Both amounts are filled in by
        ' index 1 after the detail loops.
        item.Text = "B.当日收入"
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add("C.当日收款")
        item.SubItems.Add(" ")
        item.Font = Label2.Font
        item.BackColor = System.Drawing.Color.Linen
        item.UseItemStyleForSubItems = True
        ListView1.Items.Add(item)
        strPaoDanSql = ""

        ' CheckBox1 groups the day's income by Item_Name. Otherwise it groups by Item_Type,
        ' aliased to Item_Name so the reading loop treats both alike. Lines with zero Item_Value
        ' are skipped.
        If CheckBox1.Checked Then
            sqlstr = "SELECT a.Item_Name,SUM(a.Item_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Item_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.TradeTime>='" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datTomorrow.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            ' The '抛单' name list uses the same grouping column, chain and window as the income
            ' query, so its names compare directly with the group names.
            If CheckBoxX2.Checked Then
                strPaoDanSql = "SELECT DISTINCT a.Item_Name FROM TR_Consume_List a,TR_Order_Inform b"
                strPaoDanSql = strPaoDanSql & " WHERE a.Order_No=b.Order_No AND a.Item_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_state='抛单'"
                strPaoDanSql = strPaoDanSql & " AND a.TradeTime>='" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datTomorrow.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If
            sqlstr = sqlstr & " GROUP BY a.Item_Name ORDER BY a.Item_Name ASC"
        Else
            sqlstr = "SELECT a.Item_Type AS Item_Name,SUM(a.Item_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Item_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            sqlstr = sqlstr & " AND a.TradeTime>='" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datTomorrow.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            If CheckBoxX2.Checked Then
                strPaoDanSql = "SELECT DISTINCT a.Item_Type AS Item_Name FROM TR_Consume_List a,TR_Order_Inform b"
                strPaoDanSql = strPaoDanSql & " WHERE a.Order_No=b.Order_No AND a.Item_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Item_state='抛单'"
                strPaoDanSql = strPaoDanSql & " AND a.TradeTime>='" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datTomorrow.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            End If
            sqlstr = sqlstr & " GROUP BY a.Item_Type ORDER BY Item_Name ASC"
        End If
        If m_mds IsNot Nothing Then
            m_mds.Clear()
        End If
        ' Only a query that was actually built is run. With CheckBoxX2 clear, m_mds stays empty
        ' from the step above and is never consulted.
        If strPaoDanSql.Length > 10 Then
            m_mds = GetDateSet(strPaoDanSql, True, False)
        End If

        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                intLoop2 = mds.Tables(0).Rows.Count - 1
                blnPaoDan = False
                For intLoop1 = 0 To intLoop2
                    If Not IsDBNull(mds.Tables(0).Rows(intLoop1)("SumValue")) Then
                        dblSumValue = CDbl(mds.Tables(0).Rows(intLoop1)("SumValue"))
                    Else
                        dblSumValue = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intLoop1)("Item_Name")) Then
                        strItemName = CStr(mds.Tables(0).Rows(intLoop1)("Item_Name"))
                    Else
                        strItemName = " "
                    End If

                    ' With CheckBoxX2 checked, a group whose name is in the '抛单' list is coloured
                    ' blue and left out of B. The whole group is excluded even if only some of its
                    ' lines have that state, because the income query does not filter by state.
                    blnPaoDan = False
                    If Not CheckBoxX2.Checked Then
                        dblScoreValA = dblScoreValA + dblSumValue
                    Else
                        If Not GetItemNameIsPaoDan(strItemName) Then
                            dblScoreValA = dblScoreValA + dblSumValue
                        Else
                            blnPaoDan = True
                        End If
                    End If
                    item = New ListViewItem
                    item.Text = "  " & strItemName
                    ' Zero amounts show as a blank cell in detail rows, while totals show 0.
                    If dblSumValue = 0 Then
                        item.SubItems.Add(" ")
                    Else
                        item.SubItems.Add(Trim(dblSumValue.ToString))
                    End If

                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    item.SubItems.Add(" ")
                    If blnPaoDan Then
                        item.UseItemStyleForSubItems = False
                        item.ForeColor = Color.Blue
                    End If
                    ListView1.Items.Add(item)
                Next
            End If
            mds.Clear()
        End If
       
        ' Writes total B into row 1, column 1, rounded to two places.
        ListView1.Items.Item(1).SubItems(1).Text = Trim(Math.Round(dblScoreValA, 2).ToString)
        ' intItem tracks the last row whose columns 3 and 4 have been written. Payment rows start
        ' at index 2, beside the income detail rows.
        intItem = 1
        '收退款情况
        sqlstr = "SELECT PayFor_Type,SUM(SumPayA)AS SumPayA,SUM(SumPayB)AS SumPayB FROM (SELECT a.PayFor_Type,SUM(a.PayFor_Value)AS SumPayA,0 AS SumPayB FROM TR_Consume_List a,TR_Order_Inform b"
        ' For each payment type, SumPayA sums the positive payments (receipts) and SumPayB the
        ' negative ones (refunds) in the window. The outer query merges the two halves into one
        ' row per type.
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.PayFor_Value>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime>='" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datTomorrow.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " GROUP BY a.PayFor_Type"
        sqlstr = sqlstr & " UNION SELECT a.PayFor_Type,0 AS SumPayA,SUM(a.PayFor_Value) AS SumPayB FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.PayFor_Value<0"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime>='" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datTomorrow.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " GROUP BY a.PayFor_Type)t GROUP BY PayFor_Type ORDER BY PayFor_Type ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                intLoop2 = mds.Tables(0).Rows.Count - 1
                For intLoop1 = 0 To intLoop2
                    If Not IsDBNull(mds.Tables(0).Rows(intLoop1)("SumPayA")) Then
                        dblSumValue = CDbl(mds.Tables(0).Rows(intLoop1)("SumPayA"))
                    Else
                        dblSumValue = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intLoop1)("SumPayB")) Then
                        dblScoreValB = CDbl(mds.Tables(0).Rows(intLoop1)("SumPayB"))
                    Else
                        dblScoreValB = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(intLoop1)("PayFor_Type")) Then
                        strPayType = CStr(mds.Tables(0).Rows(intLoop1)("PayFor_Type"))
                    Else
                        strPayType = " "
                    End If
                    ' C accumulates the net of each type. Refunds are negative, so receipts 1000
                    ' and refunds -200 add 800.
                    dblPayForValC = dblPayForValC + (dblSumValue + dblScoreValB)
                    intItem = intItem + 1
                    ' Each payment type takes three rows in columns 3 and 4: the type with its
                    ' net, then receipts, then refunds. When the income rows run out, a blank row
                    ' is appended; intItem grows by one at a time, so it never passes Count. With
                    ' A, B and two income rows (Count 4), one type writes rows 2 and 3 and appends
                    ' row 4.
                    If intItem = ListView1.Items.Count Then
                        item = New ListViewItem
                        item.Text = "  "
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        ListView1.Items.Add(item)
                    End If
                    ListView1.Items.Item(intItem).SubItems(3).Text = "  " & strPayType
                    ListView1.Items.Item(intItem).SubItems(4).Text = Trim(Math.Round(dblSumValue + dblScoreValB, 2).ToString)

                    intItem = intItem + 1
                    If intItem = ListView1.Items.Count Then
                        item = New ListViewItem
                        item.Text = "  "
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        ListView1.Items.Add(item)
                    End If
                    ListView1.Items.Item(intItem).SubItems(3).Text = "    收"
                    If dblSumValue = 0 Then
                        ListView1.Items.Item(intItem).SubItems(4).Text = " "
                    Else
                        ListView1.Items.Item(intItem).SubItems(4).Text = Trim(dblSumValue.ToString)
                    End If
                    intItem = intItem + 1

                    If intItem = ListView1.Items.Count Then
                        item = New ListViewItem
                        item.Text = "  "
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        ListView1.Items.Add(item)
                    End If
                    ListView1.Items.Item(intItem).SubItems(3).Text = "    退"
                    If dblScoreValB = 0 Then
                        ListView1.Items.Item(intItem).SubItems(4).Text = " "
                    Else
                        ListView1.Items.Item(intItem).SubItems(4).Text = Trim(dblScoreValB.ToString)
                    End If
                Next
            End If
            mds.Clear()
        End If
        ' Total C goes into row 1, column 4.
        ListView1.Items.Item(1).SubItems(4).Text = Trim(Math.Round(dblPayForValC, 2).ToString)

        '客户预授权
        dblCreditVal = 0
        ' Y is a current total, not tied to the report window. It sums the credit of orders with
        ' Order_State below 2 whose pre-authorisation StateFlag is 0 or null, matched to the chain
        ' on both tables.
        sqlstr = "SELECT Sum(CreditVal)AS SumValue FROM TR_RoomCreditPre_List a,TR_Order_Inform b WHERE a.OrderNo=b.Order_No And b.Order_State<2 AND (a.StateFlag=0 OR a.StateFlag IS NULL)"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumValue")) Then
                    dblCreditVal = CDbl(mds.Tables(0).Rows(0)("SumValue"))
                End If
            End If
            mds.Clear()
        End If
        ' Y goes on the row after the last payment row, appending one if needed; with no payment
        ' types it lands on row 2.
        intItem = intItem + 1
        If intItem = ListView1.Items.Count Then
            item = New ListViewItem
            item.Text = "  "
            item.SubItems.Add(" ")
            item.SubItems.Add(" ")
            item.SubItems.Add(" ")
            item.SubItems.Add(" ")
            ListView1.Items.Add(item)
        End If
        ListView1.Items.Item(intItem).SubItems(3).Text = "Y.当前预授权"
        ' Str always uses a period as the decimal separator and pads non-negative numbers with a
        ' leading space, which Trim removes.
        ListView1.Items.Item(intItem).SubItems(4).Text = Trim(Str(dblCreditVal))

        ListView1.Items.Item(intItem).SubItems(3).Font = Label2.Font
        ListView1.Items.Item(intItem).SubItems(4).Font = Label2.Font
        ' Turning off the item style makes the Label2 font apply to these two cells only, leaving
        ' the income cells of the same row as they are.
        ListView1.Items.Item(intItem).UseItemStyleForSubItems = False

        '当日余额
        If CheckBoxX3.Checked Then
            ' D is the day's movement in the sign set by CheckBoxX3; Y is subtracted or added only
            ' when CheckBoxX1 is checked. With B 1000, C 800 and Y 200, CheckBoxX3 alone gives
            ' 200, both boxes give 0, neither gives -200 and CheckBoxX1 alone gives 0.
            If CheckBoxX1.Checked Then
                dblSumValue = Math.Round(dblScoreValA - dblPayForValC - dblCreditVal, 2)
            Else
                dblSumValue = Math.Round(dblScoreValA - dblPayForValC, 2)
            End If
        Else
            If CheckBoxX1.Checked Then
                dblSumValue = Math.Round(dblPayForValC - dblScoreValA + dblCreditVal, 2)
            Else
                dblSumValue = Math.Round(dblPayForValC - dblScoreValA, 2)
            End If
        End If
       
        ' D and E are appended after whatever row Y used, so their positions depend on how many
        ' income and payment rows exist.
        item = New ListViewItem
        item.Text = "D.当日余额"
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(Trim(dblSumValue.ToString))
        item.BackColor = System.Drawing.Color.Linen
        item.Font = Label2.Font
        item.UseItemStyleForSubItems = True
        ListView1.Items.Add(item)

        '本期余额
        If CheckBoxX3.Checked Then
            ' E adds A to the same terms as D. Because A was signed by CheckBoxX3 too, E equals A
            ' plus D in every mode: with A 200 and the figures above, CheckBoxX3 alone gives 400.
            If CheckBoxX1.Checked Then
                dblSumValue = Math.Round(dblPayForValA + dblScoreValA - dblPayForValC - dblCreditVal, 2)
            Else
                dblSumValue = Math.Round(dblPayForValA + dblScoreValA - dblPayForValC, 2)
            End If
        Else
            If CheckBoxX1.Checked Then
                dblSumValue = Math.Round(dblPayForValA - dblScoreValA + dblPayForValC + dblCreditVal, 2)
            Else
                dblSumValue = Math.Round(dblPayForValA - dblScoreValA + dblPayForValC, 2)
            End If
        End If
        item = New ListViewItem
        item.Text = "E.本期余额"
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(Trim(dblSumValue.ToString))
        item.BackColor = System.Drawing.Color.Linen
        item.Font = Label2.Font
        item.UseItemStyleForSubItems = True

        ListView1.Items.Add(item)

        '应收款余额
        dblPayForValA = 0
        ' Receivables (F): the prior balance sums ScoreValue minus PayForValue before the window,
        ' while the day's charges and recoveries sum ScoreValue and PayForValue inside it. Each
        ' half of the UNION yields one row, and the outer SUM folds them into one.
        dblScoreValA = 0
        dblPayForValC = 0
        sqlstr = "SELECT SUM(SumValue)AS SumValue,SUM(SumScore)AS SumScore,SUM(SumPayVal)AS SumPayVal FROM (SELECT SUM(a.ScoreValue-a.PayForValue)AS SumValue,0 AS SumScore,0 AS SumPayVal"
        sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime<'" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        sqlstr = sqlstr & " UNION SELECT 0 AS SumValue,SUM(a.ScoreValue)AS SumScore,SUM(a.PayForValue)AS SumPayVal FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
        sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.TradeTime>='" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & datTomorrow.ToString("yyyy-MM-dd HH:mm:ss") & "')t"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumValue")) Then
                    dblPayForValA = CDbl(mds.Tables(0).Rows(0)("SumValue"))
                Else
                    dblPayForValA = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumScore")) Then
                    dblScoreValA = CDbl(mds.Tables(0).Rows(0)("SumScore"))
                Else
                    dblScoreValA = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumPayVal")) Then
                    dblPayForValC = CDbl(mds.Tables(0).Rows(0)("SumPayVal"))
                Else
                    dblPayForValC = 0
                End If
            End If
            mds.Clear()
        End If
        ' F and its three detail rows use columns 0 and 1; member-fund figures are later written
        ' into columns 3 and 4 of the same four rows.
        item = New ListViewItem
        item.Text = "F.应收款"
        ' F = prior + charged - recovered, so 500 + 300 - 200 gives 600.
        dblSumValue = Math.Round(dblPayForValA + dblScoreValA - dblPayForValC, 2)
        If dblSumValue = 0 Then
            item.SubItems.Add(" ")
        Else
            item.SubItems.Add(Trim(dblSumValue.ToString))
        End If

        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.BackColor = System.Drawing.Color.Linen
        item.Font = Label2.Font
        item.UseItemStyleForSubItems = True
        ListView1.Items.Add(item)
        item = New ListViewItem
        item.Text = "  上日余额"
        If dblPayForValA = 0 Then
            item.SubItems.Add(" ")
        Else
            item.SubItems.Add(Trim(dblPayForValA.ToString))
        End If
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.UseItemStyleForSubItems = True
        ListView1.Items.Add(item)
        item = New ListViewItem
        item.Text = "  当日发生"
        If dblScoreValA = 0 Then
            item.SubItems.Add(" ")
        Else
            item.SubItems.Add(Trim(dblScoreValA.ToString))
        End If
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.UseItemStyleForSubItems = True
        ListView1.Items.Add(item)
        item = New ListViewItem
        item.Text = "  当日收回"
        If dblPayForValC = 0 Then
            item.SubItems.Add(" ")
        Else
            item.SubItems.Add(Trim(dblPayForValC.ToString))
        End If
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.SubItems.Add(" ")
        item.UseItemStyleForSubItems = True
        ListView1.Items.Add(item)

        '会员资金
        dblPayForValA = 0
        ' Member funds (G): the prior balance is payments plus free amounts minus consumption
        ' before the window. It is filtered on Trade_Date and the chain of the consumption line,
        ' and the day's consumption and top-up come from inside the window.
        dblScoreValA = 0
        dblPayForValC = 0
        sqlstr = "SELECT SUM(SumVal)AS SumValue,SUM(SumScore)AS SumScore,SUM(SumPay)AS SumPayVal FROM( SELECT SUM(a.PayFor_Val+a.PayFree_Val-a.Score_Val)AS SumVal,0 AS SumScore,0 AS SumPay"
        sqlstr = sqlstr & " FROM VIP_Consume_List a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.Trade_Date<'" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        sqlstr = sqlstr & " UNION SELECT 0 AS SumVal,SUM(a.Score_Val)AS SumScore,SUM(a.PayFor_Val+a.PayFree_Val)AS SumPay FROM VIP_Consume_List a,VIP_Main b WHERE a.VIP_No=b.VIP_No"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.Trade_Date>='" & datLastNightCheckTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.Trade_Date<'" & datTomorrow.ToString("yyyy-MM-dd HH:mm:ss") & "')t"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumValue")) Then
                    dblPayForValA = CDbl(mds.Tables(0).Rows(0)("SumValue"))
                Else
                    dblPayForValA = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumScore")) Then
                    dblScoreValA = CDbl(mds.Tables(0).Rows(0)("SumScore"))
                Else
                    dblScoreValA = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("SumPayVal")) Then
                    dblPayForValC = CDbl(mds.Tables(0).Rows(0)("SumPayVal"))
                Else
                    dblPayForValC = 0
                End If
            End If
            mds.Clear()
        End If
        ' The last four rows are F and its three details, appended just above, so Count - 4 is the
        ' F row. G can only be written after those rows exist.
        intItem = ListView1.Items.Count - 4
        ListView1.Items.Item(intItem).SubItems(3).Text = "G.会员余额"
        ' G = prior - consumed + topped up, so 1000 - 150 + 300 gives 1150.
        dblSumValue = Math.Round(dblPayForValA - dblScoreValA + dblPayForValC, 2)
        If dblSumValue = 0 Then
            ListView1.Items.Item(intItem).SubItems(4).Text = " "
        Else
            ListView1.Items.Item(intItem).SubItems(4).Text = Trim(dblSumValue.ToString)
        End If

        intItem = intItem + 1
        ListView1.Items.Item(intItem).SubItems(3).Text = "  上日余额"
        If dblPayForValA = 0 Then
            ListView1.Items.Item(intItem).SubItems(4).Text = " "
        Else
            ListView1.Items.Item(intItem).SubItems(4).Text = Trim(dblPayForValA.ToString)
        End If
        intItem = intItem + 1
        ListView1.Items.Item(intItem).SubItems(3).Text = "  当日消费"
        If dblScoreValA = 0 Then
            ListView1.Items.Item(intItem).SubItems(4).Text = " "
        Else
            ListView1.Items.Item(intItem).SubItems(4).Text = Trim(dblScoreValA.ToString)
        End If
        intItem = intItem + 1
        ListView1.Items.Item(intItem).SubItems(3).Text = "  当日充值"
        If dblPayForValC = 0 Then
            ListView1.Items.Item(intItem).SubItems(4).Text = " "
        Else
            ListView1.Items.Item(intItem).SubItems(4).Text = Trim(dblPayForValC.ToString)
        End If
        ' Reselects the previously selected row index when the new list still has it.
        If ListView1.Items.Count > intSubIndex Then
            ListView1.Items(intSubIndex).Selected = True
        End If
        UcWaiterFor1.Visible = False
        Exit Sub
err_handle:
        ' An error part-way through leaves the list partly built and the wait panel hidden.
        UcWaiterFor1.Visible = False
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads the report after dates or options change; the date and check box handlers do not
    ''' reload it themselves.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    ''' <summary>
    ''' Hands the list and its titles to the print settings dialog, which is shown modally and
    ''' disposed afterwards. The subtitle gives the report day and start time, the local print time
    ''' and the current user.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_handle
        Dim frmPrintSet As HotelRoomT6.frmListViewPrintSet
        frmPrintSet = New frmListViewPrintSet
        frmPrintSet.m_objListView = ListView1
        frmPrintSet.m_strReportTitle = Me.Text
        frmPrintSet.m_strReportSubTitle = "酒店日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & " " & Me.DateTime2.Value.ToString("HH:mm") & ", 打印:" & Now().ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmPrintSet.ShowDialog()
        frmPrintSet.Dispose()
        frmPrintSet = Nothing
        Exit Sub
err_handle:
        Err.Clear()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless main_ParamList.m_blnReportFindLongDay allows older days, a date before
    ''' m_datReportServerDay is moved up to that day, keeping the chosen time of day. The list is
    ''' not reloaded here.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_handle
        If Not main_ParamList.m_blnReportFindLongDay Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' CheckBoxX1 and CheckBoxX3 only update the formula labels here; the D and E figures in the
    ''' list change on the next refresh.
    ''' </summary>
    Private Sub CheckBoxX1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBoxX1.CheckedChanged, CheckBoxX3.CheckedChanged
        Call RefreshLableText()
    End Sub

    ''' <summary>
    ''' Shows the formulas for D and E that match the sign mode (CheckBoxX3) and whether
    ''' pre-authorisation is included (CheckBoxX1), following the same four cases as the arithmetic
    ''' in RefreshRoomChangeList.
    ''' </summary>
    Private Sub RefreshLableText()
        On Error GoTo err_handle
        If CheckBoxX3.Checked Then '算法二 （人工余额加减计算方法）
            If CheckBoxX1.Checked Then
                Label4.Text = "E.本期余额 = A.上日余额 + B.当日收入 - C.当日收款 - D.当前预授权"
                Label5.Text = "D.当日余额 = B.当日收入 - C.当日收款 - D.当前预授权"
            Else
                Label4.Text = "E.本期余额 = A.上日余额 + B.当日收入 - C.当日收款 "
                Label5.Text = "D.当日余额 = B.当日收入 - C.当日收款"
            End If
        Else '算法一 （电脑加减计算余额）
            If CheckBoxX1.Checked Then
                Label4.Text = "E.本期余额 = A.上日余额 - B.当日收入 + C.当日收款 + D.当前预授权"
                Label5.Text = "D.当日余额 = C.当日收款 - B.当日收入 + D.当前预授权"
            Else
                Label4.Text = "E.本期余额 = A.上日余额 - B.当日收入 + C.当日收款 "
                Label5.Text = "D.当日余额 = C.当日收款 - B.当日收入"

            End If
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

End Class
