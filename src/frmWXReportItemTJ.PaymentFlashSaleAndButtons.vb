' Fills two report tabs of a statistics window from SQL queries, and handles the window's shared
' buttons and list events. RefreshReportF sums payments per payment type twice: once by bill time
' and once by payment time. RefreshReportG lists flash-sale activities and keeps each one's ListNo
' in its row's Tag for the edit and delete buttons. Both reports read the same date range and
' search box, run their query through GetDateSet into the shared mds, and set their tab's Tag to
' "1" once filled. Button1_Click clears every tab mark and refreshes only the selected tab; Load
' starts TimerRF, whose first tick runs that refresh.
Partial Public Class frmWXReportItemTJ
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents ListView6 As ListViewDoubleBuffered
    Friend WithEvents ListView7 As ListViewDoubleBuffered
    Friend WithEvents ButtonX2 As DevComponents.DotNetBar.ButtonX

    ''' <summary>
    ''' Builds two payment-type summaries in ListView6. The first groups bills whose own TradeTime
    ''' falls in the range. After a blank row and two heading rows, the second groups payment
    ''' records whose TradeTime falls in the range. Each block ends with a totals row summed in
    ''' SumBill.
    ''' </summary>
    Private Sub RefreshReportF()
        '报表F: 按付款方式汇总(按实际付款时间进行统计)

        On Error GoTo RefreshReportFErr

        Dim objItem As ListViewItem

        Dim sumRow As Int64
        Dim curRow As Int64

        ' Holds the index, not a bill number, of the row selected before the refresh, so the same
        ' position can be reselected at the end; it stays 0 when nothing was selected.
        Dim strSelBillNo As Integer = 0
        Dim strSqlSumBill As String
        Dim strSqlBillState As String
        Dim strQueryText As String
        Dim SumBill As Double
        Dim SumBillPayVal As Double

        If ListView6.SelectedItems.Count > 0 Then
            strSelBillNo = ListView6.SelectedItems.Item(0).Index
        End If
        ListView6.Items.Clear()

        SumBill = 0

        ' Marks the tab as filled before any query runs, so the early exit below still leaves it
        ' marked.
        TabControl1.Tabs(5).Tag = "1"

        '=======================
        '显示数据信息
        strSqlBillState = ""
        ' Each checked box adds one " OR b.BillState=N" term; the five boxes map to states 0 to 4.
        If CheckBox1.Checked = True Then
            strSqlBillState = strSqlBillState & " OR b.BillState=0"
        End If
        If CheckBox2.Checked = True Then
            strSqlBillState = strSqlBillState & " OR b.BillState=1"
        End If
        If CheckBox3.Checked = True Then
            strSqlBillState = strSqlBillState & " OR b.BillState=2"
        End If
        If CheckBox4.Checked = True Then
            strSqlBillState = strSqlBillState & " OR b.BillState=3"
        End If
        If CheckBox5.Checked = True Then
            strSqlBillState = strSqlBillState & " OR b.BillState=4"
        End If
        ' Mid from position 4 drops the leading " OR". With boxes 1 and 3 checked, " OR
        ' b.BillState=0 OR b.BillState=2" becomes " b.BillState=0 OR b.BillState=2". With no box
        ' checked, the method leaves with the list already cleared and nothing added.
        If strSqlBillState.Length > 8 Then
            strSqlBillState = Mid(strSqlBillState, 4)
        Else
            strSqlBillState = ""
            Exit Sub
        End If


        ' Query for the second block: the range is tested on the payment record's own TradeTime
        ' (a), joined to its bill and limited to bills with DListNo=0.
        strSqlSumBill = "SELECT a.PayForType,SUM(a.PayForVal)As SumPayVal FROM WX_Bill_PayFor a,WX_Bill_Inform b Where a.Bill_No=b.Bill_No And b.DListNo=0"
        ' The start bound is written to the minute and the end bound to the second, so seconds in
        ' DateTime1 are ignored while the 23:59:59 end set in Load is kept.
        strSqlSumBill = strSqlSumBill & " And a.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And a.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If strSqlBillState.Length > 10 Then
            strSqlSumBill = strSqlSumBill & " And (" & strSqlBillState & ")"
        End If
        ' Single quotes are doubled so the search text stays inside its SQL string literals. It
        ' matches Bill_No, FinishMan, SendOutMan, ReceiveMan or ReceiveTel exactly, and
        ' ReceiveAddr as a substring.
        strQueryText = Trim(TextBox1.Text).Replace("'", "''")
        If strQueryText.Length > 0 Then
            strSqlSumBill = strSqlSumBill & " And (b.Bill_No='" & strQueryText & "' Or b.FinishMan='" & strQueryText & "' Or b.SendOutMan='" & strQueryText & "' Or b.ReceiveMan='" & strQueryText & "' Or b.ReceiveTel='" & strQueryText & "' Or b.ReceiveAddr Like '%" & strQueryText & "%')"
        End If
        strSqlSumBill = strSqlSumBill & " Group By a.PayForType Order By a.PayForType ASC"

        ' Query for the first block: same joins and filters, except the range is tested on the
        ' bill's TradeTime (b). It goes into sqlstr, which is not declared in this method and is
        ' overwritten by each query.
        sqlstr = "SELECT a.PayForType,SUM(a.PayForVal)As SumPayVal FROM WX_Bill_PayFor a,WX_Bill_Inform b Where a.Bill_No=b.Bill_No And b.DListNo=0"
        sqlstr = sqlstr & " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If strSqlBillState.Length > 10 Then
            sqlstr = sqlstr & " And (" & strSqlBillState & ")"
        End If
        strQueryText = Trim(TextBox1.Text).Replace("'", "''")
        If strQueryText.Length > 0 Then
            sqlstr = sqlstr & " And (b.Bill_No='" & strQueryText & "' Or b.FinishMan='" & strQueryText & "' Or b.SendOutMan='" & strQueryText & "' Or b.ReceiveMan='" & strQueryText & "' Or b.ReceiveTel='" & strQueryText & "' Or b.ReceiveAddr Like '%" & strQueryText & "%')"
        End If
        sqlstr = sqlstr & " Group By a.PayForType Order By a.PayForType ASC"

        ' Only a returned DataSet with at least one table and one row produces rows; a null or
        ' empty result goes straight on to the separator rows.
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then

            If mds.Tables.Count > 0 Then

                sumRow = mds.Tables(0).Rows.Count

                If sumRow > 0 Then
                    ' The loop bound is the last row index, so the count is reduced by one; a
                    ' count of 3 runs curRow from 0 to 2.
                    sumRow -= 1
                    For curRow = 0 To sumRow
                        objItem = New ListViewItem

                        ' A null payment type shows as a single space, so the row still appears
                        ' with its amount.
                        If Not IsDBNull(mds.Tables(0).Rows(curRow).Item("PayForType")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(curRow).Item("PayForType"))
                        Else
                            objItem.Text = " "
                        End If

                        ' A null sum adds a blank cell and is left out of SumBill; rows of 120.5,
                        ' null and 30 give a total of 150.5.
                        If Not IsDBNull(mds.Tables(0).Rows(curRow).Item("SumPayVal")) Then
                            SumBillPayVal = mds.Tables(0).Rows(curRow).Item("SumPayVal")
                            SumBill += SumBillPayVal
                            objItem.SubItems.Add(SumBillPayVal.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ListView6.Items.Add(objItem)
                    Next

                    ' Totals row: UseItemStyleForSubItems makes the Linen background cover the
                    ' amount cell as well.
                    objItem = New ListViewItem
                    objItem.Text = "合计: "
                    objItem.SubItems.Add(Trim(SumBill.ToString))
                    objItem.BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = True
                    ListView6.Items.Add(objItem)
                End If
            End If

            ' Clears the rows of mds after they have been copied, since the same variable is
            ' reused for the next query.
            mds.Clear()
        End If

        ' A blank separator, a heading row and a column-caption row for the payment-time block are
        ' added even when the first query returned nothing.
        objItem = New ListViewItem
        objItem.Text = " "
        objItem.SubItems.Add(" ")
        ListView6.Items.Add(objItem)

        ' SumBill is reset so the second totals row counts only the payment-time sums.
        SumBill = 0

        objItem = New ListViewItem
        objItem.Text = "∑按实际付款时间统计"
        objItem.SubItems.Add(Trim(SumBill.ToString))
        objItem.BackColor = Color.WhiteSmoke
        objItem.UseItemStyleForSubItems = True
        ListView6.Items.Add(objItem)

        objItem = New ListViewItem
        objItem.Text = "付款方式"
        objItem.SubItems.Add("付款金额")
        objItem.BackColor = Color.WhiteSmoke
        objItem.UseItemStyleForSubItems = True
        ListView6.Items.Add(objItem)

        ' Second query, by payment time; its rows and total are appended after the caption row by
        ' the same rules as the first block.
        mds = GetDateSet(strSqlSumBill, True, False)

        If Not (mds Is Nothing) Then

            If mds.Tables.Count > 0 Then

                sumRow = mds.Tables(0).Rows.Count

                If sumRow > 0 Then
                    sumRow -= 1
                    For curRow = 0 To sumRow
                        objItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(curRow).Item("PayForType")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(curRow).Item("PayForType"))
                        Else
                            objItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(curRow).Item("SumPayVal")) Then
                            SumBillPayVal = mds.Tables(0).Rows(curRow).Item("SumPayVal")
                            SumBill += SumBillPayVal
                            objItem.SubItems.Add(SumBillPayVal.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ListView6.Items.Add(objItem)
                    Next

                    objItem = New ListViewItem
                    objItem.Text = "合计: "
                    objItem.SubItems.Add(Trim(SumBill.ToString))
                    objItem.BackColor = Color.Linen
                    objItem.UseItemStyleForSubItems = True
                    ListView6.Items.Add(objItem)
                End If
            End If

            mds.Clear()
        End If

        ' Reselects by position; if the list now has no row at the old index, nothing is selected.
        If ListView6.Items.Count > strSelBillNo Then
            ListView6.Items.Item(strSelBillNo).Selected = True
        End If

        objItem = Nothing
        Exit Sub

' Any error ends the refresh, shows the error text and leaves whatever rows were already added.
' The tab's mark is cleared so the tab loads again on its next visit.
RefreshReportFErr:
        objItem = Nothing
        TabControl1.Tabs(5).Tag = ""
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Lists flash-sale activities whose TradeTime lies in the range in ListView7, highest ListNo
    ''' first; the search box matches TitleText as a substring.
    ''' </summary>
    Private Sub RefreshReportG()
        '秒杀活动
        On Error GoTo RefreshReportGErr

        Dim objItem As ListViewItem

        Dim sumRow As Int64
        Dim curRow As Int64

        Dim strSelBillNo As Integer = 0
        Dim strQueryText As String
        Dim datDateValue As Date

        If ListView7.SelectedItems.Count > 0 Then
            strSelBillNo = ListView7.SelectedItems.Item(0).Index
        End If
        ListView7.Items.Clear()

        ' Tab 6 is marked filled before querying; the error handler clears the mark again.
        TabControl1.Tabs(6).Tag = "1"


        sqlstr = "SELECT * FROM WX_Seckill_Main Where TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        strQueryText = Trim(TextBox1.Text).Replace("'", "''")

        If strQueryText.Length > 0 Then
            sqlstr = sqlstr & " And (TitleText LIKE '%" & strQueryText & "%')"
        End If


        sqlstr = sqlstr & " Order By ListNo DESC"

        ' Each row shows the title, then TradeTime, StartTime and EndTime to the minute, then a
        ' state caption; null cells become a single space.
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then

            If mds.Tables.Count > 0 Then

                sumRow = mds.Tables(0).Rows.Count

                If sumRow > 0 Then
                    sumRow -= 1
                    For curRow = 0 To sumRow
                        objItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(curRow).Item("TitleText")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(curRow).Item("TitleText"))
                        Else
                            objItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(curRow).Item("TradeTime")) Then
                            datDateValue = mds.Tables(0).Rows(curRow).Item("TradeTime")
                            objItem.SubItems.Add(datDateValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(curRow).Item("StartTime")) Then
                            datDateValue = mds.Tables(0).Rows(curRow).Item("StartTime")
                            objItem.SubItems.Add(datDateValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(curRow).Item("EndTime")) Then
                            datDateValue = mds.Tables(0).Rows(curRow).Item("EndTime")
                            objItem.SubItems.Add(datDateValue.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If


                        ' strQueryText is reused as the state caption. StateID 0, 1 and 2 each get
                        ' a caption, and any other value or a null leaves a single space.
                        strQueryText = " "

                        If Not IsDBNull(mds.Tables(0).Rows(curRow).Item("StateID")) Then
                            Select Case CInt(mds.Tables(0).Rows(curRow).Item("StateID"))
                                Case 0
                                    strQueryText = "未开始"
                                Case 1
                                    strQueryText = "进行中"
                                Case 2
                                    strQueryText = "活动结束"
                                Case Else

                            End Select

                        End If
                        objItem.SubItems.Add(strQueryText)

                        ' ListNo is stored in the Tag as trimmed text; ButtonX2 and ButtonX3 read
                        ' it to pick the record to edit or delete.
                        objItem.Tag = Trim(mds.Tables(0).Rows(curRow).Item("ListNo").ToString)

                        ListView7.Items.Add(objItem)
                    Next


                End If
            End If

            mds.Clear()
        End If


        If ListView7.Items.Count > strSelBillNo Then
            ListView7.Items.Item(strSelBillNo).Selected = True
        End If

        objItem = Nothing
        Exit Sub

' As in RefreshReportF, an error leaves the rows added so far, shows the error text and clears the
' tab's mark.
RefreshReportGErr:
        objItem = Nothing
        TabControl1.Tabs(6).Tag = ""
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each list's column click passes the clicked column index to ListViewSetOrder; any error is
    ''' dropped, so the click then has no visible effect.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ListView1_ColumnClickErr

        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub

ListView1_ColumnClickErr:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo ListView2_ColumnClickErr

        Call ListViewSetOrder(ListView2, e.Column)
        Exit Sub

ListView2_ColumnClickErr:
        Err.Clear()
    End Sub

    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo ListView3_ColumnClickErr

        Call ListViewSetOrder(ListView3, e.Column)
        Exit Sub

ListView3_ColumnClickErr:
        Err.Clear()
    End Sub
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error GoTo ListView4_ColumnClickErr

        Call ListViewSetOrder(ListView4, e.Column)
        Exit Sub

ListView4_ColumnClickErr:
        Err.Clear()
    End Sub
    Private Sub ListView5_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView5.ColumnClick
        On Error GoTo ListView5_ColumnClickErr

        Call ListViewSetOrder(ListView5, e.Column)
        Exit Sub

ListView5_ColumnClickErr:
        Err.Clear()
    End Sub
    Private Sub ListView6_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView6.ColumnClick
        On Error GoTo ListView6_ColumnClickErr

        Call ListViewSetOrder(ListView6, e.Column)
        Exit Sub

ListView6_ColumnClickErr:
        Err.Clear()
    End Sub
    Private Sub ListView7_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView7.ColumnClick
        On Error GoTo ListView7_ColumnClickErr

        Call ListViewSetOrder(ListView7, e.Column)
        Exit Sub

ListView7_ColumnClickErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Prints the selected tab's list through frmListViewPrintSet. The title comes from the window
    ''' and tab captions; the subtitle holds the date range, search text, user name and the current
    ''' time.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        '打印
        On Error GoTo Button5_ClickErr


        Dim lstViewPrintBox As New frmListViewPrintSet


        With lstViewPrintBox
            .m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 查询内容:" & Trim(TextBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now()
        End With

        lstViewPrintBox.m_strReportTitle = Me.Text & "——" & TabControl1.SelectedTab.Text

        ' Tab 0 holds ListView5, tabs 1 to 4 hold ListView1 to ListView4, and tabs 5 and 6 hold
        ' ListView6 and ListView7; any other index prints nothing.
        Select Case TabControl1.SelectedTabIndex
            Case 1 '帐单账
                lstViewPrintBox.m_objListView = ListView1
            Case 2 '账单帐
                lstViewPrintBox.m_objListView = ListView2
            Case 3 '账单帐
                lstViewPrintBox.m_objListView = ListView3
            Case 4
                lstViewPrintBox.m_objListView = ListView4
            Case 0
                lstViewPrintBox.m_objListView = ListView5
            Case 5
                lstViewPrintBox.m_objListView = ListView6
            Case 6
                lstViewPrintBox.m_objListView = ListView7
            Case Else
                Exit Sub
        End Select

        lstViewPrintBox.ShowDialog()


        ' When the print dialog reports a saved layout, the list's settings are read back, and its
        ' header is clickable only if ReadReportConfigSub returns True.
        If lstViewPrintBox.m_blnSaveConfitFlag = True Then

            If ReadReportConfigSub(lstViewPrintBox.m_objListView) = True Then
                lstViewPrintBox.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                lstViewPrintBox.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        lstViewPrintBox.Dispose()
        lstViewPrintBox = Nothing

        Exit Sub

Button5_ClickErr:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' Clearing every tab's mark makes each tab count as stale. Only the selected tab is refreshed
    ''' here, so its Tag test always passes at this point.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '刷新 Refresh...
        On Error GoTo Button1_ClickErr

        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""
        TabControl1.Tabs(4).Tag = ""
        TabControl1.Tabs(5).Tag = ""
        TabControl1.Tabs(6).Tag = ""

        ' Tab 0 maps to RefreshReportE, tabs 1 to 4 to RefreshReportA to RefreshReportD, tab 5 to
        ' F and tab 6 to G.
        Select Case TabControl1.SelectedTabIndex
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshReportA()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshReportB()
                End If
            Case 3
                If TabControl1.Tabs(3).Tag = "" Then
                    Call RefreshReportC()
                End If
            Case 4
                If TabControl1.Tabs(4).Tag = "" Then
                    Call RefreshReportD()
                End If
            Case 5
                If TabControl1.Tabs(5).Tag = "" Then
                    Call RefreshReportF()
                End If
            Case 6
                If TabControl1.Tabs(6).Tag = "" Then
                    Call RefreshReportG()
                End If
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshReportE()
                End If
            Case Else

        End Select

        Exit Sub

Button1_ClickErr:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        ' Enter in the search box runs the same refresh as Button1, passing the key arguments on
        ' as plain EventArgs.
        If e.KeyCode = Keys.Enter Then
            '刷新 Refresh...
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' When long-range searches are off, a start earlier than m_datReportServerDay is moved onto
    ''' that day at the same time of day. A start two days earlier at 08:30:00 becomes that day at
    ''' 08:30:00. Assigning Value raises this event again, but the new value is no longer earlier,
    ''' so it stops there.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo DateTime1_ValueChangedErr

        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' The date and time are joined as text and converted back to a Date on assignment.
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If

        Exit Sub

DateTime1_ValueChangedErr:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Opens frmWXBillEdit for the selected bill on tab 0 or tab 3 and reloads that tab's report if
    ''' the dialog reports an update; on any other tab it does nothing.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '单据信息:报表C,E
        On Error GoTo Button2_ClickErr
        Dim blnBillUpdateFlag As Boolean
        Dim strBillNo As String = ""
        Dim objTjTable As frmWXBillEdit
        Dim intReportID As Integer = 0

        If TabControl1.SelectedTabIndex = 0 Then '单据录入
            If ListView5.Items.Count > 0 Then
                If ListView5.SelectedItems.Count > 0 Then
                    ' Tab 0 keeps the bill number in the row's first column; tab 3 keeps it in
                    ' sub-item 7.
                    strBillNo = Trim(ListView5.SelectedItems.Item(0).Text)
                End If
            End If
            intReportID = 0

        ElseIf TabControl1.SelectedTabIndex = 3 Then '完成单
            If ListView3.Items.Count > 0 Then
                If ListView3.SelectedItems.Count > 0 Then
                    strBillNo = Trim(ListView3.SelectedItems.Item(0).SubItems(7).Text)
                End If
            End If
            intReportID = 3
        Else
            Exit Sub
        End If

        ' Only a bill number longer than 10 characters opens the editor; an empty or shorter value
        ' does nothing.
        If strBillNo.Length > 10 Then
            blnBillUpdateFlag = False

            objTjTable = New frmWXBillEdit
            objTjTable.m_strBillNo = strBillNo

            objTjTable.ShowDialog()

            If objTjTable.m_blnUpdateFlag = True Then
                blnBillUpdateFlag = True
            End If

            objTjTable.Dispose()
            objTjTable = Nothing

            ' intReportID records which tab the bill came from, so only that report is reloaded.
            If blnBillUpdateFlag = True Then
                If intReportID = 3 Then
                    Call RefreshReportC()
                Else
                    Call RefreshReportE()
                End If
            End If
        End If

        Exit Sub

Button2_ClickErr:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Double-clicking a row in ListView3 opens the same editor; the tab test in Button2_Click
    ''' still applies.
    ''' </summary>
    Private Sub ListView3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.DoubleClick
        Call Button2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens frmWXSeckillEdit in new mode with list number "0", and reloads the flash-sale list if
    ''' the dialog reports a save.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        '新加秒杀活动
        On Error GoTo ButtonX1_ClickErr

        Dim objNewBillEdit As New frmWXSeckillEdit

        objNewBillEdit.m_blnIsNewFlag = True

        objNewBillEdit.m_strMListNo = "0"

        objNewBillEdit.ShowDialog()

        If objNewBillEdit.m_blnUpdateFlag = True Then

            Call RefreshReportG()

        End If

        objNewBillEdit.Dispose()
        objNewBillEdit = Nothing

        Exit Sub

ButtonX1_ClickErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the editor for the selected activity, passing the ListNo stored in its Tag, and
    ''' reloads the list after a save. Without a selection nothing happens.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        '修改秒杀活动
        On Error GoTo ButtonX2_ClickErr

        Dim objNewBillEdit As frmWXSeckillEdit
        Dim strListNo As String

        If ListView7.Items.Count > 0 Then
            If ListView7.SelectedItems.Count > 0 Then
                objNewBillEdit = New frmWXSeckillEdit

                objNewBillEdit.m_blnIsNewFlag = False

                strListNo = Trim(ListView7.SelectedItems.Item(0).Tag)

                objNewBillEdit.m_strMListNo = strListNo
                objNewBillEdit.ShowDialog()

                If objNewBillEdit.m_blnUpdateFlag = True Then
                    Call RefreshReportG()

                End If

                objNewBillEdit.Dispose()
                objNewBillEdit = Nothing

            End If
        End If

        Exit Sub

ButtonX2_ClickErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' After a Yes to the confirmation, deletes the activity by the ListNo in its Tag. Only when
    ''' RunCommSql reports success is the list reloaded and the deletion logged with the activity
    ''' title.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        '删除秒杀活动
        On Error GoTo ButtonX3_ClickErr

        Dim strListText As String
        Dim strListNo As String

        If ListView7.Items.Count > 0 Then
            If ListView7.SelectedItems.Count > 0 Then
                ' The title is read into a local before the reload clears the list, so the log
                ' text still has it afterwards.
                strListText = Trim(ListView7.SelectedItems.Item(0).Text)

                If MsgBox("确实要删除秒杀活动:" & strListText & " 吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    strListNo = Trim(ListView7.SelectedItems.Item(0).Tag)
                    sqlstr = "DELETE FROM WX_Seckill_Main Where ListNo=" & strListNo
                    If RunCommSql(sqlstr, True, False, False) Then
                        Call RefreshReportG()
                        Call WriteUsedInform("删除秒杀活动:" & strListText)
                    End If
                End If

            End If
        End If

        Exit Sub

ButtonX3_ClickErr:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-click edits only while ButtonX2 is enabled, so it follows the same availability as
    ''' the button.
    ''' </summary>
    Private Sub ListView7_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView7.DoubleClick
        If ButtonX2.Enabled = True Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The range opens on today, as the other report windows open. Tab switches stay quiet until
    ''' the form is up; TimerRF then fills the selected tab once.
    ''' </summary>
    Private Sub frmWXReportItemTJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_blnIsFristRefresh = True
        DateTime1.Value = Date.Today
        ' Adding 23.9999 hours (23 h 59 min 59.64 s) ends the range late on the same day; the
        ' queries write that end bound as 23:59:59.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        TimerRF.Enabled = True
    End Sub

    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        ' Disabling the timer first makes the tick run only once; the flag is cleared, then the
        ' refresh runs as if Button1 were clicked.
        TimerRF.Enabled = False
        m_blnIsFristRefresh = False
        Call Button1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Each report tab's group box and list follow the tab panel's size.
    ''' </summary>
    Private Sub TabControlPanel_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize, TabControlPanel2.Resize, TabControlPanel3.Resize, TabControlPanel4.Resize
        ' Each group box gets the panel's client width minus twice its left offset, giving equal
        ' side margins, and a 3-pixel gap at the bottom; each list inside gets 3-pixel gaps at its
        ' right and bottom. A panel 800 wide with a box at Left 6 gives a box 788 wide.
        On Error GoTo errProc
        Dim objPanel As Control = CType(sender, Control)
        For Each objGroup As Control In objPanel.Controls
            If TypeOf objGroup Is GroupBox Then
                objGroup.Width = objPanel.ClientSize.Width - objGroup.Left * 2
                objGroup.Height = objPanel.ClientSize.Height - objGroup.Top - 3
                For Each objList As Control In objGroup.Controls
                    If TypeOf objList Is ListView Then
                        objList.Width = objGroup.Width - objList.Left - 3
                        objList.Height = objGroup.Height - objList.Top - 3
                    End If
                Next
            End If
        Next
        Exit Sub
errProc:
        Err.Clear()
    End Sub

End Class
