' Builds a payment and balance report for the current chain over a window set by four date-time
' pickers, and fills ListView1 with numbered sections: receipt totals per item, guest accounts,
' receivables, member cards, a credit total and a consumption summary. Load restores two checkbox
' choices from main_ParamList.m_intReportOrderByID, sets the window from the server date and then
' calls RefreshPayMentList, which Button1 also calls. FormClosing writes the choices back.
' RefreshPayMentList runs every query through GetDateSet into the shared mds dataset. When
' CheckBoxX2 is checked it first loads a department list into m_mds, and GetDepartPDNames and
' GetItemDepartIsHad read that list afterwards. Each routine clears runtime errors through its own
' On Error handler.
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.Metro
Imports System.Math
Imports DevComponents.Editors
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmReportPayMentList
    ''' <summary>
    ''' Date returned by GetServerDate in Load. The day before it gives the default begin date, and
    ''' CheckBoxX4_CheckedChanged reuses it instead of asking for the date again.
    ''' </summary>
    Private m_datServerTime As Date
    ''' <summary>
    ''' Department names, in a single DepartName column, loaded by RefreshPayMentList only when
    ''' CheckBoxX2 is checked. When the box is unchecked the dataset keeps its previous content, but
    ''' the helpers that read it are not called in that case.
    ''' </summary>
    Private m_mds As New DataSet
    ''' <summary>
    ''' Guard for CheckBoxX4_CheckedChanged: while it is True the handler returns without touching
    ''' the time pickers. Load sets it to False just before the first refresh.
    ''' </summary>
    Private m_blnIsFristRef As Boolean

    ''' <summary>
    ''' Saves the two checkbox choices as 1 or 0 so that Load can read them back the next time the
    ''' form opens. Slot 4 follows CheckBoxX2 and slot 7 follows CheckBoxX4.
    ''' </summary>
    Private Sub frmReportPayMentList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CheckBoxX2.Checked = True Then
            main_ParamList.m_intReportOrderByID(4) = 1
        Else
            main_ParamList.m_intReportOrderByID(4) = 0
        End If
        If CheckBoxX4.Checked = True Then
            main_ParamList.m_intReportOrderByID(7) = 1
        Else
            main_ParamList.m_intReportOrderByID(7) = 0
        End If
    End Sub

    Private Sub frmReportPayMentList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo errProc

        ' Any value above zero counts as checked, so a slot written as 1 by FormClosing restores
        ' the checked state.
        If main_ParamList.m_intReportOrderByID(4) > 0 Then
            CheckBoxX2.Checked = True
        Else
            CheckBoxX2.Checked = False
        End If

        If main_ParamList.m_intReportOrderByID(7) > 0 Then
            CheckBoxX4.Checked = True
        Else
            CheckBoxX4.Checked = False
        End If

        ' Read before the pickers are set, because every default below is built from it.
        m_datServerTime = GetServerDate()
        ' Begin is always the day before the server date and end is the server date itself. Only
        ' the time of day depends on CheckBoxX4. With the box checked both ends use the
        ' night-check time: if it holds 04:00, the window runs from yesterday 04:00:00 up to today
        ' 04:00:00.
        If CheckBoxX4.Checked = True Then
            DateTime3.Value = m_datServerTime.Date.AddDays(-1)
            DateTime4.Value = main_ParamList.m_datNightCheckTime
            DateTime1.Value = m_datServerTime.Date
            DateTime2.Value = main_ParamList.m_datNightCheckTime
        Else
            DateTime3.Value = m_datServerTime.Date.AddDays(-1)
            ' Midnight of the day before the server date. Only its time part, 00:00:00, is read
            ' later, so the window becomes one full day, from yesterday 00:00:00 up to today
            ' 00:00:00.
            DateTime4.Value = main_ParamList.StringToDate(m_datServerTime.AddDays(-1).ToString("yyyy-MM-dd") & " 00:00:00")
            DateTime1.Value = m_datServerTime.Date
            ' Copies the same midnight so that begin and end share the same time of day.
            DateTime2.Value = DateTime4.Value
        End If

        ' Lowered before the first refresh so that later clicks on CheckBoxX4 update the time
        ' pickers.
        m_blnIsFristRef = False
        ' Fills the list once with the default window. In this class the report is otherwise
        ' rebuilt only by Button1, so date changes show only after that button is clicked.
        RefreshPayMentList()

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Switches both time pickers between the night-check time and midnight when CheckBoxX4
    ''' toggles. The dates stay as they are, and the list is not refreshed here.
    ''' </summary>
    Private Sub CheckBoxX4_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxX4.CheckedChanged
        On Error GoTo errProc
        If m_blnIsFristRef = True Then
            Exit Sub
        End If

        If CheckBoxX4.Checked = True Then
            DateTime4.Value = main_ParamList.m_datNightCheckTime
            DateTime2.Value = main_ParamList.m_datNightCheckTime
        Else
            ' Same midnight as in Load, built from m_datServerTime. Only its 00:00:00 time is used
            ' later.
            DateTime4.Value = main_ParamList.StringToDate(m_datServerTime.AddDays(-1).ToString("yyyy-MM-dd") & " 00:00:00")
            DateTime2.Value = DateTime4.Value
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the clicked column index to ListViewSetOrder. Any error it raises is cleared here.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errProc
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the right edge of the client area and lets GroupBox2 take the
    ''' remaining height. ListView1 is then inset inside it by 4 pixels in width and 10 in height.
    ''' An error skips the remaining steps.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo errProc
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Recomputes the layout on every resize.
    ''' </summary>
    Private Sub frmReportPayMentList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' Builds the SQL fragment that keeps items named after the loaded departments out of the
    ''' TR_Consume_List queries. For each non-empty name in m_mds it appends " And
    ''' a.Item_Type&lt;&gt;'&lt;name&gt;消费'", doubling any single quote in the name. Names A and B
    ''' give " And a.Item_Type&lt;&gt;'A消费' And a.Item_Type&lt;&gt;'B消费'". It returns an empty
    ''' string when m_mds is Nothing, has no table or no rows, or when an error occurs, so callers
    ''' can test Length before appending.
    ''' </summary>
    Private Function GetDepartPDNames() As String
        On Error GoTo errProc
        Dim p_strReturn As String = ""
        Dim p_lngCount As Integer
        Dim p_intI As Integer
        Dim p_strDepartName As String
        Dim p_strItemName As String = ""

        If m_mds Is Nothing = False Then
            If m_mds.Tables.Count > 0 Then
                If m_mds.Tables(0).Rows.Count > 0 Then
                    p_lngCount = m_mds.Tables(0).Rows.Count
                    For p_intI = 0 To p_lngCount - 1
                        If IsDBNull(m_mds.Tables(0).Rows(p_intI).Item("DepartName")) = False Then
                            ' Trimmed so that padded values can still match an item type. A NULL
                            ' name is treated as empty and skipped.
                            p_strDepartName = Trim(CType(m_mds.Tables(0).Rows(p_intI).Item("DepartName"), String))
                        Else
                            p_strDepartName = ""
                        End If
                        If p_strDepartName.Length > 0 Then
                            ' Each condition starts with a space and And, so the fragment can be
                            ' appended directly after a WHERE clause that already has conditions.
                            p_strItemName = p_strItemName & " And a.Item_Type<>'" & p_strDepartName.Replace("'", "''") & "消费'"
                        End If
                    Next
                End If
                ' Returns an empty string when the table has no rows.
                Return p_strItemName
            End If
        End If
        Return p_strReturn
errProc:
        Err.Clear()
        Return p_strReturn
    End Function

    ''' <summary>
    ''' Rebuilds ListView1 from scratch for the window from DateTime3 plus DateTime4 to DateTime1
    ''' plus DateTime2. Rows are added in a fixed order, and later steps depend on row positions:
    ''' the receipt heading is row 0, and p_intNumber remembers each section heading so its totals
    ''' can be written in once the detail rows are known. p_dblItemPay serves as column accumulators
    ''' for several sections in turn. p_dblTotalSumValue collects the column-8 net of each section
    ''' for the credit total, and p_dblCFZJ carries the restaurant amount into the summary.
    ''' </summary>
    Private Sub RefreshPayMentList()
        On Error GoTo errProc
        Dim p_intI, p_lngCount As Integer
        Dim p_intRecoveringCount As Integer
        Dim p_datBegin As Date
        Dim p_datEnd As Date
        Dim p_dblItemPay(7) As Double
        Dim p_dblListValue As Double, p_dblDayVal As Double
        Dim p_dblSumVal As Double = 0
        Dim p_ListViewItem As ListViewItem
        Dim p_strItemName As String, p_dblValue As Double
        Dim p_intRow, p_intNumber As Integer
        Dim p_dblTotalSumValue As Double = 0
        Dim p_dblCFZJ As Double = 0
        Dim p_dblAllBillRate As Double
        Dim p_dblBusinessSum As Double
        Dim p_strBillType As String
        Dim p_strAppIDSave As String
        Dim p_strGetItemDepartName As String = ""
        Dim p_blnIsQC As Boolean
        Dim p_dblTBAllRate As Double
        Dim p_dblDayIn As Double
        Dim p_dblDayCF As Double
        Dim p_dblSumValue As Double
        Dim p_lngRow As Integer

        ' Index of the row selected before clearing, or 0 when nothing was selected. It is
        ' selected again at the end if the new list is long enough.
        p_lngRow = 0
        If ListView1.SelectedItems.Count > 0 Then
            p_lngRow = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' Shows the waiting indicator. Both the normal exit and the error handler hide it again.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' Takes the begin date from DateTime3 and its time from DateTime4, and the end from
        ' DateTime1 and DateTime2. For example, DateTime3 on yesterday with DateTime4 at 04:00:00
        ' gives a begin of yesterday 04:00:00. The queries below include the begin time and
        ' exclude the end time.
        p_datBegin = main_ParamList.StringToDate(DateTime3.Value.ToString("yyyy-MM-dd") & " " & DateTime4.Value.ToString("HH:mm:ss"))
        p_datEnd = main_ParamList.StringToDate(DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm:ss"))

        ' Receipt totals come from the table-valued function TRFDZ_PayMentListTJ. It is called
        ' with the trimmed chain number and both window ends formatted as yyyy-MM-dd HH:mm:ss.
        ' Each row carries an item name and seven payment sums, ordered by MyRID.
        sqlstr = "SELECT MyRID,ItemName,SumPay1,SumPay2,SumPay3,SumPay4,SumPay5,SumPay6,SumPay7 FROM dbo.TRFDZ_PayMentListTJ('" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " ,'" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "','" & p_datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "') ORDER BY MyRID ASC"
        ' mds and sqlstr are not declared in this method and every query below reuses them, so the
        ' old dataset is cleared before it is replaced.
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Heading row for section 1. It is row 0 because the list was just cleared.
                    ' Its eight value cells start blank and receive the column totals after the
                    ' loop.
                    p_ListViewItem = New ListViewItem
                    p_ListViewItem.Text = "1.收款合计"
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.BackColor = Color.WhiteSmoke
                    p_ListViewItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(p_ListViewItem)

                    ' Slots 0 to 6 total SumPay1 to SumPay7, and slot 7 totals the row sums.
                    For p_intI = 0 To 7
                        p_dblItemPay(p_intI) = 0
                    Next

                    p_lngCount = mds.Tables(0).Rows.Count
                    For p_intI = 0 To p_lngCount - 1
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("ItemName")) = False Then
                            p_strItemName = CStr(mds.Tables(0).Rows(p_intI).Item("ItemName"))
                        Else
                            p_strItemName = ""
                        End If
                        p_ListViewItem = New ListViewItem
                        ' Detail rows are indented under their heading by two leading spaces.
                        p_ListViewItem.Text = "  " & p_strItemName
                        p_dblValue = 0
                        ' Each SumPayN goes into column N. NULL or zero shows a blank cell and
                        ' adds nothing. Any other value is shown unrounded and is added both to
                        ' the row sum and to its column slot.
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("SumPay1")) = False Then
                            p_dblSumVal = CType(mds.Tables(0).Rows(p_intI).Item("SumPay1"), Double)
                            If p_dblSumVal = 0 Then
                                p_ListViewItem.SubItems.Add(" ")
                            Else
                                p_ListViewItem.SubItems.Add((Trim(p_dblSumVal.ToString)))
                                p_dblValue = p_dblValue + p_dblSumVal
                                p_dblItemPay(0) = p_dblItemPay(0) + p_dblSumVal
                            End If
                        Else
                            p_ListViewItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("SumPay2")) = False Then
                            p_dblSumVal = CType(mds.Tables(0).Rows(p_intI).Item("SumPay2"), Double)
                            If p_dblSumVal = 0 Then
                                p_ListViewItem.SubItems.Add(" ")
                            Else
                                p_ListViewItem.SubItems.Add((Trim(p_dblSumVal.ToString)))
                                p_dblValue = p_dblValue + p_dblSumVal
                                p_dblItemPay(1) = p_dblItemPay(1) + p_dblSumVal
                            End If
                        Else
                            p_ListViewItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("SumPay3")) = False Then
                            p_dblSumVal = CType(mds.Tables(0).Rows(p_intI).Item("SumPay3"), Double)
                            If p_dblSumVal = 0 Then
                                p_ListViewItem.SubItems.Add(" ")
                            Else
                                p_ListViewItem.SubItems.Add((Trim(p_dblSumVal.ToString)))
                                p_dblValue = p_dblValue + p_dblSumVal
                                p_dblItemPay(2) = p_dblItemPay(2) + p_dblSumVal
                            End If
                        Else
                            p_ListViewItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("SumPay4")) = False Then
                            p_dblSumVal = CType(mds.Tables(0).Rows(p_intI).Item("SumPay4"), Double)
                            If p_dblSumVal = 0 Then
                                p_ListViewItem.SubItems.Add(" ")
                            Else
                                p_ListViewItem.SubItems.Add((Trim(p_dblSumVal.ToString)))
                                p_dblValue = p_dblValue + p_dblSumVal
                                p_dblItemPay(3) = p_dblItemPay(3) + p_dblSumVal
                            End If
                        Else
                            p_ListViewItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("SumPay5")) = False Then
                            p_dblSumVal = CType(mds.Tables(0).Rows(p_intI).Item("SumPay5"), Double)
                            If p_dblSumVal = 0 Then
                                p_ListViewItem.SubItems.Add(" ")
                            Else
                                p_ListViewItem.SubItems.Add((Trim(p_dblSumVal.ToString)))
                                p_dblValue = p_dblValue + p_dblSumVal
                                p_dblItemPay(4) = p_dblItemPay(4) + p_dblSumVal
                            End If
                        Else
                            p_ListViewItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("SumPay6")) = False Then
                            p_dblSumVal = CType(mds.Tables(0).Rows(p_intI).Item("SumPay6"), Double)
                            If p_dblSumVal = 0 Then
                                p_ListViewItem.SubItems.Add(" ")
                            Else
                                p_ListViewItem.SubItems.Add((Trim(p_dblSumVal.ToString)))
                                p_dblValue = p_dblValue + p_dblSumVal
                                p_dblItemPay(5) = p_dblItemPay(5) + p_dblSumVal
                            End If
                        Else
                            p_ListViewItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("SumPay7")) = False Then
                            p_dblSumVal = CType(mds.Tables(0).Rows(p_intI).Item("SumPay7"), Double)
                            If p_dblSumVal = 0 Then
                                p_ListViewItem.SubItems.Add(" ")
                            Else
                                p_ListViewItem.SubItems.Add((Trim(p_dblSumVal.ToString)))
                                p_dblValue = p_dblValue + p_dblSumVal
                                p_dblItemPay(6) = p_dblItemPay(6) + p_dblSumVal
                            End If
                        Else
                            p_ListViewItem.SubItems.Add(" ")
                        End If
                        ' Column 8 holds the row total. For example, SumPay1 = 100 and SumPay3 =
                        ' 50 with the rest zero give blanks in columns 2 and 4 to 7, show 150 in
                        ' column 8, and add 150 to p_dblItemPay(7).
                        If p_dblValue = 0 Then
                            p_ListViewItem.SubItems.Add(" ")
                        Else
                            p_ListViewItem.SubItems.Add((Trim(p_dblValue.ToString)))
                            p_dblItemPay(7) = p_dblItemPay(7) + p_dblValue
                        End If
                        ' UseItemStyleForSubItems is switched off so that the grey background of
                        ' the total cell shows.
                        p_ListViewItem.SubItems(8).BackColor = Color.WhiteSmoke
                        p_ListViewItem.UseItemStyleForSubItems = False
                        ListView1.Items.Add(p_ListViewItem)
                    Next
                    ' Writes the column totals into row 0, rounded to two decimals. A zero total
                    ' leaves the blank placeholder. The test converts each total to text and back
                    ' before comparing it with zero.
                    For p_intI = 0 To 7
                        If CType(p_dblItemPay(p_intI).ToString, Double) <> 0 Then
                            ListView1.Items(0).SubItems(p_intI + 1).Text = Trim(Round(p_dblItemPay(p_intI), 2).ToString)
                        End If
                    Next
                End If
                mds.Clear()
            End If
        End If

        ' The receipts grand total is the first part of the credit total shown in section 5.
        p_dblTotalSumValue = p_dblTotalSumValue + p_dblItemPay(7)

        If CheckBoxX2.Checked = True Then
            ' Loads the names of departments that appear on settled bills (BillState 2) of the
            ' current chain, one row per name because of GROUP BY. This must happen before
            ' GetDepartPDNames and GetItemDepartIsHad read m_mds further down.
            sqlstr = "SELECT c.DepartName FROM TCP_Bill_Inform a,TCP_Bill_Item b,TCP_Depart_Inform c WHERE b.Bill_No=a.Bill_No And a.BillState=2"
            sqlstr = sqlstr & " And a.DListNo=c.ListNo AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY c.DepartName"
            If (m_mds Is Nothing = False) Then
                m_mds.Clear()
            End If
            m_mds = GetDateSet(sqlstr, True, False)
        End If

        ' Caption row naming columns 1 to 4 for the balance sections that follow. Its text cell
        ' stays blank.
        p_ListViewItem = New ListViewItem
        p_ListViewItem.Text = " "
        p_ListViewItem.SubItems.Add("上日余额")
        p_ListViewItem.SubItems.Add("本日发生")
        p_ListViewItem.SubItems.Add("本日收回")
        p_ListViewItem.SubItems.Add("本日余额")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems(1).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(2).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(3).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(4).BackColor = Color.WhiteSmoke
        p_ListViewItem.UseItemStyleForSubItems = False
        ListView1.Items.Add(p_ListViewItem)
        '**************************************************************************
        '收包含客房部在内的所有部门的数据
        p_intNumber = 0
        ' Slots 0 to 4 are reused for section 2: opening balance, amount arising, amount
        ' recovered, closing balance and the column-8 net.
        p_dblItemPay(0) = 0
        p_dblItemPay(1) = 0
        p_dblItemPay(2) = 0
        p_dblItemPay(3) = 0
        p_dblItemPay(4) = 0
        p_ListViewItem = New ListViewItem
        ' Section 2 heading. Its figures are filled in after its three detail rows.
        p_ListViewItem.Text = "2.宾客账"
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(1).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(2).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(3).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(4).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(8).BackColor = Color.WhiteSmoke
        p_ListViewItem.UseItemStyleForSubItems = False
        ListView1.Items.Add(p_ListViewItem)

        ' Index of the section 2 heading, which the section totals are written into further down.
        p_intNumber = ListView1.Items.Count - 1
        '前日滞留客房消费
        p_dblDayIn = 0
        p_dblDayCF = 0
        p_dblDayVal = 0
        p_dblTBAllRate = 0
        p_dblSumValue = 0
        p_strGetItemDepartName = ""
        ' The department filter is built once and appended to every TR_Consume_List query,
        ' including the summary in section 6.
        If CheckBoxX2.Checked = True Then
            p_strGetItemDepartName = GetDepartPDNames()
        End If
        '当天部门发生
        sqlstr = "SELECT SUM(SumValue)AS SumValue,SUM(SumScore)AS SumScore,SUM(SumPayVal)AS SumPayVal FROM ("
        sqlstr = sqlstr & " SELECT SUM(a.Item_Value-a.PayFor_Value)AS SumValue,0 AS SumScore,0 AS SumPayVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No And b.TempFlag=1"
        ' Inserted after the join and before the chain condition. The fragment begins with And, so
        ' the WHERE clause stays valid.
        If p_strGetItemDepartName.Length > 0 Then
            sqlstr = sqlstr & " " & p_strGetItemDepartName
        End If
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.TradeTime<'" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS SumValue,SUM(a.Item_Value)AS SumScore,SUM(a.PayFor_Value)AS SumPayVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No And b.TempFlag=1"
        If p_strGetItemDepartName.Length > 0 Then
            sqlstr = sqlstr & " " & p_strGetItemDepartName
        End If
        ' Begin is inclusive and end is exclusive, so consecutive windows never count an entry
        ' twice.
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.TradeTime>='" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND a.TradeTime<'" & p_datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "')t"

        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' NULL from an empty SUM counts as zero.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) = False Then
                        p_dblDayIn = CType(mds.Tables(0).Rows(0).Item("SumValue"), Double)
                    Else
                        p_dblDayIn = 0
                    End If
                    '前日挂帐,发生,收回
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) = False Then
                        p_dblDayCF = CType(mds.Tables(0).Rows(0).Item("SumScore"), Double)
                    Else
                        p_dblDayCF = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumPayVal")) = False Then
                        p_dblTBAllRate = CType(mds.Tables(0).Rows(0).Item("SumPayVal"), Double)
                    Else
                        p_dblTBAllRate = 0
                    End If
                End If
                mds.Clear()
            End If
        End If

        ' Closing balance = opening + arising - recovered, and column 8 holds arising - recovered.
        ' For example, opening 200, arising 500 and recovered 300 give a closing balance of 400
        ' and a net of 200.
        p_dblDayVal = Round(p_dblDayIn + p_dblDayCF - p_dblTBAllRate, 2)

        p_dblSumValue = Round(p_dblDayCF - p_dblTBAllRate, 2)
        p_ListViewItem = New ListViewItem
        p_ListViewItem.Text = "  客房吧消费账"
        p_ListViewItem.SubItems.Add(Trim(p_dblDayIn.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayCF.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblTBAllRate.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayVal.ToString))
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(Trim(p_dblSumValue.ToString))
        p_ListViewItem.SubItems(8).BackColor = Color.WhiteSmoke
        p_ListViewItem.UseItemStyleForSubItems = False
        ListView1.Items.Add(p_ListViewItem)
        ' Adds this row to the section 2 accumulators before the working variables are reset for
        ' the next query.
        p_dblItemPay(0) = p_dblItemPay(0) + p_dblDayIn
        p_dblItemPay(1) = p_dblItemPay(1) + p_dblDayCF
        p_dblItemPay(2) = p_dblItemPay(2) + p_dblTBAllRate
        p_dblItemPay(3) = p_dblItemPay(3) + p_dblDayVal
        p_dblItemPay(4) = p_dblItemPay(4) + p_dblSumValue
        p_dblDayIn = 0
        p_dblDayCF = 0
        p_dblDayVal = 0
        p_dblTBAllRate = 0
        p_dblSumValue = 0
        '前日表外，表外结帐，当前发生，收回
        sqlstr = "SELECT SUM(SumValue)AS SumValue,SUM(SumScore)AS SumScore,SUM(SumPayVal)AS SumPayVal FROM ("
        sqlstr = sqlstr & " SELECT SUM(a.Item_Value-a.PayFor_Value)AS SumValue,0 AS SumScore,0 AS SumPayVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No And b.TempFlag<>1"
        If p_strGetItemDepartName.Length > 0 Then
            sqlstr = sqlstr & " " & p_strGetItemDepartName
        End If
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.TradeTime<'" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS SumValue,SUM(a.Item_Value)AS SumScore,SUM(a.PayFor_Value)AS SumPayVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No And b.TempFlag<>1"
        If p_strGetItemDepartName.Length > 0 Then
            sqlstr = sqlstr & " " & p_strGetItemDepartName
        End If
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.TradeTime>='" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND a.TradeTime<'" & p_datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "')t"
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) = False Then
                        p_dblDayIn = CType(mds.Tables(0).Rows(0).Item("SumValue"), Double)
                    Else
                        p_dblDayIn = 0
                    End If
                    '前日挂帐,发生,收回
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) = False Then
                        p_dblDayCF = CType(mds.Tables(0).Rows(0).Item("SumScore"), Double)
                    Else
                        p_dblDayCF = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumPayVal")) = False Then
                        p_dblTBAllRate = CType(mds.Tables(0).Rows(0).Item("SumPayVal"), Double)
                    Else
                        p_dblTBAllRate = 0
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' Same balance rule as the previous row.
        p_dblDayVal = Round(p_dblDayIn + p_dblDayCF - p_dblTBAllRate, 2)

        p_dblSumValue = Round(p_dblDayCF - p_dblTBAllRate, 2)
        p_ListViewItem = New ListViewItem
        p_ListViewItem.Text = "  客房消费"
        p_ListViewItem.SubItems.Add(Trim(p_dblDayIn.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayCF.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblTBAllRate.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayVal.ToString))
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(Trim(p_dblSumValue.ToString))
        p_ListViewItem.SubItems(8).BackColor = Color.WhiteSmoke
        p_ListViewItem.UseItemStyleForSubItems = False
        ListView1.Items.Add(p_ListViewItem)
        p_dblItemPay(0) = p_dblItemPay(0) + p_dblDayIn
        p_dblItemPay(1) = p_dblItemPay(1) + p_dblDayCF
        p_dblItemPay(2) = p_dblItemPay(2) + p_dblTBAllRate
        p_dblItemPay(3) = p_dblItemPay(3) + p_dblDayVal
        p_dblItemPay(4) = p_dblItemPay(4) + p_dblSumValue
        p_dblDayIn = 0
        p_dblDayCF = 0
        p_dblDayVal = 0
        p_dblTBAllRate = 0
        p_dblSumValue = 0
        ' Whole-bill discount of settled restaurant bills. It is kept for the restaurant heading
        ' in the summary section.
        p_dblAllBillRate = 0
        '餐厅部分
        sqlstr = "SELECT Sum(a.AllBillRate)AS SumAllRate,Sum(a.FactValue+a.AllBillRate)AS SumPay FROM TCP_Bill_Inform a,TCP_Depart_Inform b Where a.DListNo=b.ListNo And a.BillState=2"
        sqlstr = sqlstr & " And a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.ReckonTime>='" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.ReckonTime<'" & p_datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumPay")) = False Then
                        p_dblDayCF = CType(mds.Tables(0).Rows(0).Item("SumPay"), Double)
                    Else
                        p_dblDayCF = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumAllRate")) = False Then
                        p_dblAllBillRate = CType(mds.Tables(0).Rows(0).Item("SumAllRate"), Double)
                    Else
                        p_dblAllBillRate = 0
                    End If
                End If
                mds.Clear()
            End If
        End If
        p_dblDayCF = 0
        ' Arising amount for the restaurant row: the sum of TCP_Bill_PayFor.PayForVal on settled
        ' bills in the window.
        sqlstr = "SELECT SUM(b.PayForVal) AS SumPay FROM TCP_Bill_Inform a,TCP_Bill_PayFor b WHERE a.Bill_No=b.Bill_No And a.BillState=2"
        sqlstr = sqlstr & " And a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.ReckonTime>='" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss")
        sqlstr = sqlstr & "' AND a.ReckonTime<'" & p_datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumPay")) = False Then
                        p_dblDayCF = CType(mds.Tables(0).Rows(0).Item("SumPay"), Double)
                    Else
                        p_dblDayCF = 0
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' The restaurant row counts the whole payment sum as both arising and recovered. Its
        ' opening balance stays at the zero set after the previous row, so its closing balance and
        ' net are zero. For example, payments of 800 show 0, 800, 800 and 0, with a net of 0.
        ' p_dblCFZJ carries the 800 into the summary section.
        p_dblCFZJ = p_dblDayCF
        p_dblTBAllRate = p_dblDayCF
        p_dblDayVal = Round(p_dblDayIn + p_dblDayCF - p_dblTBAllRate, 2)
        p_dblSumValue = Round(p_dblDayCF - p_dblTBAllRate, 2)
        p_ListViewItem = New ListViewItem
        p_ListViewItem.Text = "  餐厅消费"
        p_ListViewItem.SubItems.Add(Trim(p_dblDayIn.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayCF.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblTBAllRate.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayVal.ToString))
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(Trim(p_dblSumValue.ToString))
        p_ListViewItem.SubItems(8).BackColor = Color.WhiteSmoke
        p_ListViewItem.UseItemStyleForSubItems = False
        ListView1.Items.Add(p_ListViewItem)

        p_dblItemPay(0) = p_dblItemPay(0) + p_dblDayIn
        p_dblItemPay(1) = p_dblItemPay(1) + p_dblDayCF
        p_dblItemPay(2) = p_dblItemPay(2) + p_dblTBAllRate
        p_dblItemPay(3) = p_dblItemPay(3) + p_dblDayVal
        p_dblItemPay(4) = p_dblItemPay(4) + p_dblSumValue

        ' The section 2 heading receives the rounded sums of its three rows, and its net is added
        ' to the credit total.
        ListView1.Items(p_intNumber).SubItems(1).Text = Trim(Round(p_dblItemPay(0), 2).ToString)
        ListView1.Items(p_intNumber).SubItems(2).Text = Trim(Round(p_dblItemPay(1), 2).ToString)
        ListView1.Items(p_intNumber).SubItems(3).Text = Trim(Round(p_dblItemPay(2), 2).ToString)
        ListView1.Items(p_intNumber).SubItems(4).Text = Trim(Round(p_dblItemPay(3), 2).ToString)
        ListView1.Items(p_intNumber).SubItems(8).Text = Trim(Round(p_dblItemPay(4), 2).ToString)
        p_dblTotalSumValue = p_dblTotalSumValue + p_dblItemPay(4)
        '**************************************************************************
        'AR账
        p_dblDayIn = 0
        p_dblDayCF = 0
        p_dblDayVal = 0
        p_dblTBAllRate = 0
        p_dblSumValue = 0
        ' Receivables for customers of the current chain. SumValue is ScoreValue minus PayForValue
        ' of TR_Custom_Dubt_List entries before the begin time. SumScore and SumPayVal are
        ' ScoreValue and PayForValue inside the window. The outer SUM merges the two UNION halves
        ' as in section 2.
        sqlstr = "SELECT SUM(SumValue)AS SumValue,SUM(SumScore)AS SumScore,SUM(SumPayVal)AS SumPayVal FROM (SELECT SUM(a.ScoreValue-a.PayForValue)AS SumValue,0 AS SumScore,0 AS SumPayVal"
        sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.TradeTime<'" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS SumValue,SUM(a.ScoreValue)AS SumScore,SUM(a.PayForValue)AS SumPayVal FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
        sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.TradeTime>='" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss")
        sqlstr = sqlstr & "' AND a.TradeTime<'" & p_datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "')t"
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) = False Then
                        p_dblDayIn = CType(mds.Tables(0).Rows(0).Item("SumValue"), Double)
                    Else
                        p_dblDayIn = 0
                    End If
                    '前日挂帐,发生,收回
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) = False Then
                        p_dblDayCF = CType(mds.Tables(0).Rows(0).Item("SumScore"), Double)
                    Else
                        p_dblDayCF = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumPayVal")) = False Then
                        p_dblTBAllRate = CType(mds.Tables(0).Rows(0).Item("SumPayVal"), Double)
                    Else
                        p_dblTBAllRate = 0
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' Same rule as the guest rows: closing = opening + arising - recovered, and net = arising
        ' - recovered.
        p_dblDayVal = Round(p_dblDayIn + p_dblDayCF - p_dblTBAllRate, 2)

        p_dblSumValue = Round(p_dblDayCF - p_dblTBAllRate, 2)
        p_ListViewItem = New ListViewItem
        p_ListViewItem.Text = "3.AR账"
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(1).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(2).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(3).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(4).BackColor = Color.WhiteSmoke
        p_ListViewItem.SubItems(8).BackColor = Color.WhiteSmoke
        p_ListViewItem.UseItemStyleForSubItems = False
        ListView1.Items.Add(p_ListViewItem)
        ' Index of the section 3 heading. It receives the same rounded figures as its single
        ' detail row.
        p_intNumber = ListView1.Items.Count - 1

        p_ListViewItem = New ListViewItem
        p_ListViewItem.Text = "  应收账"
        p_ListViewItem.SubItems.Add(Trim(p_dblDayIn.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayCF.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblTBAllRate.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayVal.ToString))
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(Trim(p_dblSumValue.ToString))
        p_ListViewItem.SubItems(8).BackColor = Color.WhiteSmoke
        p_ListViewItem.UseItemStyleForSubItems = False
        ListView1.Items.Add(p_ListViewItem)
        ' Heading and detail row show the same values; only the heading's values are rounded here.
        ListView1.Items(p_intNumber).SubItems(1).Text = Trim(Round(p_dblDayIn, 2).ToString)
        ListView1.Items(p_intNumber).SubItems(2).Text = Trim(Round(p_dblDayCF, 2).ToString)
        ListView1.Items(p_intNumber).SubItems(3).Text = Trim(Round(p_dblTBAllRate, 2).ToString)
        ListView1.Items(p_intNumber).SubItems(4).Text = Trim(Round(p_dblDayVal, 2).ToString)
        ListView1.Items(p_intNumber).SubItems(8).Text = Trim(Round(p_dblSumValue, 2).ToString)
        p_dblTotalSumValue = p_dblTotalSumValue + p_dblSumValue

        '会员卡
        p_dblDayIn = 0
        p_dblDayCF = 0
        p_dblDayVal = 0
        p_dblTBAllRate = 0
        p_dblSumValue = 0
        ' Member cards, filtered on a.Chain_No. The opening figure before the begin time is
        ' PayFor_Val plus PayFree_Val minus Score_Val. Inside the window, SumScore is Score_Val
        ' and SumPayVal is PayFor_Val plus PayFree_Val.
        sqlstr = "SELECT SUM(SumVal)AS SumValue,SUM(SumScore)AS SumScore,SUM(SumPay)AS SumPayVal FROM( SELECT SUM(a.PayFor_Val+a.PayFree_Val-a.Score_Val)AS SumVal,0 AS SumScore,0 AS SumPay"
        sqlstr = sqlstr & " FROM VIP_Consume_List a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Trade_Date<'" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS SumVal,SUM(a.Score_Val)AS SumScore,SUM(a.PayFor_Val+a.PayFree_Val)AS SumPay FROM VIP_Consume_List a,VIP_Main b WHERE a.VIP_No=b.VIP_No"
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.Trade_Date>='" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.Trade_Date<'" & p_datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "')t"
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) = False Then
                        p_dblDayIn = CType(mds.Tables(0).Rows(0).Item("SumValue"), Double)
                    Else
                        p_dblDayIn = 0
                    End If
                    '前日挂帐,发生,收回
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) = False Then
                        p_dblDayCF = CType(mds.Tables(0).Rows(0).Item("SumScore"), Double)
                    Else
                        p_dblDayCF = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SumPayVal")) = False Then
                        p_dblTBAllRate = CType(mds.Tables(0).Rows(0).Item("SumPayVal"), Double)
                    Else
                        p_dblTBAllRate = 0
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' The signs are reversed compared with the other sections, to match the opening figure:
        ' closing = opening - SumScore + SumPayVal. The net is still SumScore - SumPayVal. For
        ' example, opening 1000, SumScore 300 and SumPayVal 500 give a closing figure of 1200 and
        ' a net of -200, which lowers the credit total.
        p_dblDayVal = Round(p_dblDayIn - p_dblDayCF + p_dblTBAllRate, 2)
        p_dblSumValue = Round(p_dblDayCF - p_dblTBAllRate, 2)
        p_ListViewItem = New ListViewItem
        ' Unlike sections 2 and 3, this section has a single row that carries both the label and
        ' the figures.
        p_ListViewItem.Text = "4.会员卡"
        p_ListViewItem.SubItems.Add(Trim(p_dblDayIn.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayCF.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblTBAllRate.ToString))
        p_ListViewItem.SubItems.Add(Trim(p_dblDayVal.ToString))
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(Trim(p_dblSumValue.ToString))
        p_ListViewItem.SubItems(8).BackColor = Color.WhiteSmoke
        p_ListViewItem.UseItemStyleForSubItems = False
        ListView1.Items.Add(p_ListViewItem)

        ' The credit total now holds the receipts grand total plus the nets of sections 2, 3 and
        ' 4.
        p_dblTotalSumValue = p_dblTotalSumValue + p_dblSumValue

        '**************************************************************************
        p_ListViewItem = New ListViewItem
        ' Section 5 shows only the credit total, in column 8, rounded to two decimals.
        p_ListViewItem.Text = "5.贷方总计"
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(Trim(Round(p_dblTotalSumValue, 2).ToString))
        p_ListViewItem.SubItems(8).BackColor = Color.WhiteSmoke
        p_ListViewItem.UseItemStyleForSubItems = False
        ListView1.Items.Add(p_ListViewItem)

        p_ListViewItem = New ListViewItem
        ' Section 6 heading. Its column 1 receives the business sum after the detail rows, and
        ' only when the summary query returns rows.
        p_ListViewItem.Text = "6.综合营业汇总"
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        p_ListViewItem.SubItems.Add(" ")
        ListView1.Items.Add(p_ListViewItem)

        ' Consumption inside the window, grouped by Item_Type, across all orders of the chain
        ' whatever their TempFlag, and with the same department filter. MRID and AppID are
        ' constants, so every row falls into one group.
        sqlstr = "SELECT 0 AS MRID,'客房' AS AppID,a.Item_Type AS ItemName,SUM(a.Item_Value)AS DayVal"
        sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No"
        If p_strGetItemDepartName.Length > 0 Then
            sqlstr = sqlstr & " " & p_strGetItemDepartName
        End If
        sqlstr = sqlstr & " And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.TradeTime>='" & p_datBegin.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And a.TradeTime<'" & p_datEnd.ToString("yyyy-MM-dd HH:mm:ss") & "' GROUP BY a.Item_Type"
        sqlstr = sqlstr & " ORDER BY MRID ASC,APPID ASC,ItemName ASC"
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                p_lngCount = mds.Tables(0).Rows.Count
                If p_lngCount > 0 Then
                    p_intRow = 0
                    p_intRecoveringCount = 0
                    p_blnIsQC = False
                    p_dblDayVal = 0
                    p_dblBusinessSum = 0
                    ' Index of the section 6 heading. p_intRow tracks the heading of the current
                    ' group, and p_dblDayVal is the running sum of that group's items.
                    p_intNumber = ListView1.Items.Count - 1
                    p_intRecoveringCount = 0
                    p_strAppIDSave = ""
                    For p_intI = 0 To p_lngCount - 1
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("AppID")) = False Then
                            p_strBillType = CType(mds.Tables(0).Rows(p_intI).Item("AppID"), String)
                        Else
                            p_strBillType = CStr(0)
                        End If
                        ' A new AppID starts a group. The previous group's sum is written into its
                        ' heading, and a new heading lettered by count is added: A for the first
                        ' group, B for the second (Chr(64 + n)). p_strAppIDSave starts empty, so
                        ' the first row always opens a group.
                        If p_strBillType <> p_strAppIDSave Then
                            If p_intRow > 0 Then
                                ListView1.Items(p_intRow).SubItems(1).Text = Trim(p_dblDayVal.ToString)
                            End If
                            p_intRecoveringCount = p_intRecoveringCount + 1
                            p_ListViewItem = New ListViewItem
                            p_ListViewItem.Text = " " & UCase(Chr(64 + p_intRecoveringCount)) & "." & p_strBillType
                            p_ListViewItem.SubItems.Add(" ")
                            ' A group named after the restaurant shows the whole-bill discount in
                            ' columns 2 and 3 of its heading.
                            If (p_strBillType = "餐厅") Then
                                p_ListViewItem.SubItems.Add("整单折扣：")
                                p_ListViewItem.SubItems.Add(Trim(p_dblAllBillRate.ToString))
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.BackColor = Color.WhiteSmoke
                                p_ListViewItem.SubItems(1).BackColor = Color.WhiteSmoke
                                p_ListViewItem.SubItems(2).BackColor = Color.WhiteSmoke
                                p_ListViewItem.SubItems(3).BackColor = Color.WhiteSmoke
                                p_ListViewItem.UseItemStyleForSubItems = False
                                ListView1.Items.Add(p_ListViewItem)
                            Else
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.SubItems.Add(" ")
                                p_ListViewItem.BackColor = Color.WhiteSmoke
                                p_ListViewItem.SubItems(1).BackColor = Color.WhiteSmoke
                                p_ListViewItem.UseItemStyleForSubItems = False
                                ListView1.Items.Add(p_ListViewItem)
                            End If
                            p_intRow = ListView1.Items.Count - 1
                            p_strAppIDSave = p_strBillType
                            ' The finished group's sum is added to the business sum. For the first
                            ' group it is still 0.
                            p_dblBusinessSum = p_dblBusinessSum + p_dblDayVal
                            p_dblDayVal = 0
                        End If
                        p_ListViewItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("ItemName")) = False Then
                            p_strItemName = CType(mds.Tables(0).Rows(p_intI).Item("ItemName"), String)
                        Else
                            p_strItemName = ""
                        End If
                        p_blnIsQC = False
                        ' With CheckBoxX2 checked, an item whose name contains the two-character
                        ' suffix is looked up in the department list after its last two characters
                        ' are removed; "X消费" is looked up as "X". On a match, p_blnIsQC marks the
                        ' item.
                        If CheckBoxX2.Checked = True Then
                            If InStr(p_strItemName, "消费") > 0 Then
                                If GetItemDepartIsHad(Mid(p_strItemName, 1, p_strItemName.Length - 2)) = True Then
                                    '抛单
                                    p_blnIsQC = True
                                End If
                            End If
                        End If

                        ' A marked item gets a marker prefix and blue text. Its amount is still
                        ' shown in column 1.
                        If p_blnIsQC = True Then
                            p_ListViewItem.Text = " 抛 " & p_strItemName
                        Else
                            p_ListViewItem.Text = "    " & p_strItemName
                        End If

                        If IsDBNull(mds.Tables(0).Rows(p_intI).Item("DayVal")) = False Then
                            p_dblListValue = CType(mds.Tables(0).Rows(p_intI).Item("DayVal"), Double)
                            p_ListViewItem.SubItems.Add(Trim(p_dblListValue.ToString))
                            ' Marked items are left out of the group sum, and so out of the
                            ' business sum.
                            If p_blnIsQC = False Then
                                p_dblDayVal = p_dblDayVal + p_dblListValue
                            End If
                        Else
                            p_ListViewItem.SubItems.Add(" ")
                        End If
                        p_ListViewItem.SubItems.Add(" ")
                        p_ListViewItem.SubItems.Add(" ")
                        p_ListViewItem.SubItems.Add(" ")
                        p_ListViewItem.SubItems.Add(" ")
                        p_ListViewItem.SubItems.Add(" ")
                        p_ListViewItem.SubItems.Add(" ")
                        p_ListViewItem.SubItems.Add(" ")
                        p_ListViewItem.UseItemStyleForSubItems = False
                        If p_blnIsQC = True Then
                            p_ListViewItem.ForeColor = Color.Blue
                        End If
                        ListView1.Items.Add(p_ListViewItem)
                    Next
                    ' Closes the last group: its sum is rounded into its heading and added to the
                    ' business sum.
                    If p_intRow > 0 Then
                        p_dblBusinessSum = p_dblBusinessSum + p_dblDayVal
                        ListView1.Items(p_intRow).SubItems(1).Text = Trim(Round(p_dblDayVal, 2).ToString)
                    End If
                    ' Restaurant heading, added after the room group and always lettered B. Column
                    ' 1 holds the payment sum from section 2 and the whole-bill discount appears
                    ' beside it. The row is created only when the summary query returned rows.
                    p_ListViewItem = New ListViewItem
                    p_ListViewItem.Text = " B.餐厅"
                    p_ListViewItem.SubItems.Add(Trim(p_dblCFZJ.ToString))
                    p_ListViewItem.SubItems.Add("整单折扣：")
                    p_ListViewItem.SubItems.Add(Trim(p_dblAllBillRate.ToString))
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.SubItems.Add(" ")
                    p_ListViewItem.BackColor = Color.WhiteSmoke
                    p_ListViewItem.SubItems(1).BackColor = Color.WhiteSmoke
                    p_ListViewItem.SubItems(2).BackColor = Color.WhiteSmoke
                    p_ListViewItem.SubItems(3).BackColor = Color.WhiteSmoke
                    p_ListViewItem.UseItemStyleForSubItems = False
                    ListView1.Items.Add(p_ListViewItem)
                    ' Business sum = room group totals without marked items + restaurant payments.
                    ' For example, room items of 1200, of which 300 are marked, plus restaurant
                    ' payments of 800 give 1700.
                    p_dblBusinessSum = p_dblBusinessSum + p_dblCFZJ
                    If p_intNumber > 0 Then
                        ListView1.Items(p_intNumber).SubItems(1).Text = Trim(Round(p_dblBusinessSum, 2).ToString)
                    End If
                End If
            End If
            ' Cleared even when the query returned no table.
            mds.Clear()
        End If

        ' Restores the earlier selection by index. Because the list was rebuilt, that row may now
        ' hold different content.
        If ListView1.Items.Count > p_lngRow Then
            ListView1.Items(p_lngRow).Selected = True
        End If

        UcWaiterFor1.Visible = False
        Exit Sub
' On any runtime error the indicator is hidden and the list keeps the rows added so far.
errProc:
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True when a trimmed DepartName in m_mds equals the given text. It returns False when
    ''' m_mds is Nothing or empty, when nothing matches, or when an error occurs. RefreshPayMentList
    ''' passes an item name with its last two characters removed.
    ''' </summary>
    Private Function GetItemDepartIsHad(p_strItemName As String) As Boolean
        On Error GoTo errProc
        Dim p_blnReturn As Boolean = False
        Dim p_intI, p_lngCount As Integer
        Dim p_strDepartName As String

        If m_mds Is Nothing = False Then
            If m_mds.Tables.Count > 0 Then
                If m_mds.Tables(0).Rows.Count > 0 Then
                    p_lngCount = m_mds.Tables(0).Rows.Count
                    For p_intI = 0 To p_lngCount - 1
                        If IsDBNull(m_mds.Tables(0).Rows(p_intI).Item("DepartName")) = False Then
                            p_strDepartName = Trim(CType(m_mds.Tables(0).Rows(p_intI).Item("DepartName"), String))
                        Else
                            p_strDepartName = ""
                        End If
                        If p_strDepartName = p_strItemName Then
                            Return True
                        End If
                    Next
                End If
            End If
        End If
        Return p_blnReturn
errProc:
        Err.Clear()
        Return p_blnReturn
    End Function

    ''' <summary>
    ''' Same linear search as GetItemDepartIsHad, but over an Item_Name column of m_mds, comparing
    ''' the trimmed value exactly. It returns False when m_mds is Nothing or empty, when nothing
    ''' matches, or when an error occurs.
    ''' </summary>
    Private Function GetItemNameIsPaoDan(p_strItemName As String) As Boolean
        On Error GoTo errProc
        Dim p_blnReturn As Boolean = False
        Dim p_intI, p_lngCount As Integer
        Dim p_strType As String

        If m_mds Is Nothing = False Then
            If m_mds.Tables.Count > 0 Then
                If m_mds.Tables(0).Rows.Count > 0 Then
                    p_lngCount = m_mds.Tables(0).Rows.Count
                    For p_intI = 0 To p_lngCount - 1
                        If IsDBNull(m_mds.Tables(0).Rows(p_intI).Item("Item_Name")) = False Then
                            p_strType = Trim(CType(m_mds.Tables(0).Rows(p_intI).Item("Item_Name"), String))
                        Else
                            p_strType = ""
                        End If
                        If p_strType = p_strItemName Then
                            Return True
                        End If
                    Next
                End If
            End If
        End If
        Return p_blnReturn
errProc:
        Err.Clear()
        Return p_blnReturn
    End Function

    ''' <summary>
    ''' Reruns the report with the current picker values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshPayMentList()
    End Sub

    ''' <summary>
    ''' Opens frmListViewPrintSet on ListView1 with the form title as report title. The subtitle
    ''' gives the window in hours and minutes, the print time and the current user name. The dialog
    ''' is disposed once it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errProc
        Dim p_frmListViewPrintSet As New frmListViewPrintSet

        p_frmListViewPrintSet.m_objListView = ListView1
        p_frmListViewPrintSet.m_strReportTitle = Me.Text
        p_frmListViewPrintSet.m_strReportSubTitle = "酒店日期:" & DateTime3.Value.ToString("yyyy-MM-dd") & " " & DateTime4.Value.ToString("HH:mm") & "至" & DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm") & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        p_frmListViewPrintSet.ShowDialog()
        p_frmListViewPrintSet.Dispose()
        p_frmListViewPrintSet = Nothing
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(sender As Object, e As EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errProc
        ' Unless main_ParamList.m_blnReportFindLongDay is set, an end date earlier than
        ' main_ParamList.m_datReportServerDay is moved onto that day and keeps the picked time; a
        ' pick of an earlier day at 04:00 becomes that day at 04:00.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < (main_ParamList.m_datReportServerDay) Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' CheckBoxX1 and CheckBoxX3 change only the formula text in Label5.
    ''' </summary>
    Private Sub CheckBoxX1_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxX1.CheckedChanged, CheckBoxX3.CheckedChanged
        RefreshLableText()
    End Sub

    ''' <summary>
    ''' Chooses one of four formula captions. CheckBoxX3 decides whether the balance reads arising
    ''' minus recovered or recovered minus arising. CheckBoxX1 decides whether an extra term is
    ''' added. RefreshPayMentList reads neither box, so the figures in the list do not change with
    ''' them.
    ''' </summary>
    Private Sub RefreshLableText()
        On Error GoTo errProc
        If CheckBoxX3.Checked = True Then
            If CheckBoxX1.Checked = True Then
                Label5.Text = "本日余额 =本日发生 - 本日收回 - 当前预授权"
            Else
                Label5.Text = "本日余额 = 本日发生 - 本日收回"
            End If
        Else
            If CheckBoxX1.Checked = True Then
                Label5.Text = "本日余额 = 本日收回 - 本日发生 + 当前预授权"
            Else
                Label5.Text = "本日余额 = 本日收回 - 本日发生"
            End If
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub
End Class
