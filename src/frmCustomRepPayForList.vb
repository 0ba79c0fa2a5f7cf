''' <summary>
''' Shows a report of customer payments and gift (free) amounts for the current chain over a chosen
''' time range, optionally filtered by operator and a search text. Load reads the server time to set
''' the default range, fills the operator combo from user groups, applies the saved column layout,
''' then runs RefreshRoomChangeList once. RefreshRoomChangeList is the single place that queries and
''' rebuilds ListView1: first a detail section with a totals row, then a summary section per payment
''' type with a separate gift total. The refresh button, Enter in the search box and the initial
''' load all lead there, while the print button hands the same ListView1 to a print dialog. The
''' shared mds dataset and sqlstr string are reused by every query here, so each query clears mds
''' before reloading it.
''' </summary>
Public Class frmCustomRepPayForList
    ''' <summary>
    ''' Server time captured once at load; it seeds the default date range and is also the timestamp
    ''' printed in the report subtitle, so prints show load time rather than the moment of printing.
    ''' </summary>
    Private m_datServerTime As Date
    ''' <summary>
    ''' True only while Load is running, so combo changes caused by initialisation do not move
    ''' focus; Load sets it False after the first refresh.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    Private Sub frmCustomRepPayForList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form through the same handler as the close button.
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)
    End Sub

    Private Sub frmCustomRepPayForList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo PROC_ERR

        ' Uses the database server's clock rather than the local PC so the default range matches
        ' stored TradeTime values.
        m_datServerTime = GetServerDate()

        Me.DateTime1.Value = m_datServerTime.Date
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the end of the range is just before midnight of
        ' the same server day.
        Me.DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)

        Call Me.InitBasicItem()

        ' Column headers are clickable, and so usable for sorting, only when the saved report
        ' configuration was read successfully.
        If ReadReportConfigSub(ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' First refresh happens while the flag is still True; clearing it afterwards lets later
        ' combo changes act normally.
        Call RefreshRoomChangeList()

        m_blnIsFristRefresh = False

        Exit Sub
PROC_ERR:
        ' Any failure during load is silently discarded, leaving whatever state was reached.
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo PROC_ERR

        ' Sorting is delegated entirely to ListViewSetOrder using the clicked column index.
        Call ListViewSetOrder(ListView1, e.Column)

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo PROC_ERR

        ' GroupBox1 is stretched to the right edge; GroupBox2 takes the same width and fills down
        ' to the bottom, with the list inset 4 pixels wide and 10 tall inside it.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub frmCustomRepPayForList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        Dim intTemp As Integer
        Dim lngTemp As Integer
        Dim intRMID As Integer

        On Error GoTo PROC_ERR

        ' The "<所有>" entry is added first and means no operator filter in RefreshRoomChangeList.
        Me.ComboBox1.Items.Add("<所有>")
        '初始化具体的用户权限模块
        '-------------------------------------------------------------------------
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        ' Every row is given the constant RMID 1, and the user names come from groups that belong
        ' to the current chain or to the "<所有>" chain.
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        '---------------------------------------------------------------
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngTemp = mds.Tables(0).Rows.Count
                If lngTemp > 0 Then
                    For intTemp = 0 To lngTemp - 1
                        If Not IsDBNull(mds.Tables(0).Rows(intTemp).Item("RMID")) Then
                            intRMID = CInt(mds.Tables(0).Rows(intTemp).Item("RMID"))
                        Else
                            intRMID = 0
                        End If
                        ' Because the query always returns RMID 1, this check only skips rows
                        ' where RMID is null; names that are null are skipped too.
                        If (intRMID = 1) Then
                            If Not IsDBNull(mds.Tables(0).Rows(intTemp).Item("Item_Name")) Then
                                Me.ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(intTemp).Item("Item_Name"))))
                            End If
                        End If
                    Next
                End If
            End If
            Call mds.Clear()
        End If
        ' Starting on "<所有>" means the first refresh lists all operators.
        Me.ComboBox1.Text = "<所有>"

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub RefreshRoomChangeList()
        Dim intTemp As Integer
        Dim intTempIsFree As Integer
        Dim datTemp As Date
        Dim itmX As ListViewItem
        Dim sinTemp As Double
        Dim sinTotalPayValue, sinTotalSendValue As Double
        Dim strCustomListNo, strSearch, strTradeMan As String
        Dim lngTemp As Integer
        Dim intSelIndex As Integer


        On Error GoTo PROC_ERR

        sinTotalPayValue = 0.0#
        sinTotalSendValue = 0.0#

        intSelIndex = 0
        ' Remembers the selected row position, not the row itself; after the rebuild the item at
        ' the same index is reselected, defaulting to the first row.
        If Me.ListView1.SelectedItems.Count > 0 Then intSelIndex = Me.ListView1.SelectedItems(0).Index

        Me.ListView1.Items.Clear()

        ' The wait indicator is hidden again both at the normal end and in the error handler.
        Call UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        ' Single quotes are doubled so the text can be placed inside SQL string literals.
        strSearch = Trim(Me.TextBox1.Text).Replace("'", "''")
        strTradeMan = ""
        ' An empty combo text or "<所有>" leaves strTradeMan empty, so the same fragment can be
        ' appended to every query below.
        If Trim(Me.ComboBox1.Text).Length > 0 AndAlso Trim(Me.ComboBox1.Text) <> "<所有>" Then strTradeMan = " AND b.TradeMan='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"

        ' Outer query sums payments and gifts per time, operator, customer, remarks and payment
        ' type from a UNION ALL of two branches.
        sqlstr = "SELECT TradeTime,TradeMan,CustomNo,CustomName,Remarks,PayForType,SUM(PayValue)AS PayValue,SUM(SendValue)AS SendValue FROM("
        sqlstr = sqlstr & " SELECT b.TradeTime,b.TradeMan,a.CustomNo,a.CustomName,b.PayForValue AS PayValue,0 AS SendValue,b.PayForType,b.Remarks"
        ' First branch takes non-free rows (FreeFlag 0) as PayValue with a zero SendValue, limited
        ' to the current chain and nonzero amounts.
        sqlstr = sqlstr & " FROM TR_Custom_Inform a,TR_Custom_Dubt_List b WHERE b.CustomListNo=a.ListNo AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.PayForValue<>0 AND b.FreeFlag=0"
        sqlstr = sqlstr & " AND b.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & strTradeMan
        If strSearch.Length > 0 Then
            ' Search matches the customer number exactly, but name, spelling and remarks as
            ' substrings.
            sqlstr = sqlstr & " AND (a.CustomNo='" & strSearch & "' OR a.CustomName LIKE '%" & strSearch & "%' OR a.CustomSpell LIKE '%" & strSearch & "%' OR b.Remarks LIKE '%" & strSearch & "%')"
        End If
        ' Second branch takes free rows (FreeFlag 1) as SendValue with a zero PayValue; UNION ALL
        ' keeps identical rows from both branches.
        sqlstr = sqlstr & " UNION ALL SELECT b.TradeTime,b.TradeMan,a.CustomNo,a.CustomName,0 AS PayValue,b.PayForValue AS SendValue,b.PayForType,b.Remarks"
        sqlstr = sqlstr & " FROM TR_Custom_Inform a,TR_Custom_Dubt_List b WHERE b.CustomListNo=a.ListNo AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.PayForValue<>0 AND b.FreeFlag=1"
        sqlstr = sqlstr & " AND b.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & strTradeMan
        If strSearch.Length > 0 Then
            sqlstr = sqlstr & " AND (a.CustomNo='" & strSearch & "' OR a.CustomName LIKE '%" & strSearch & "%' OR a.CustomSpell LIKE '%" & strSearch & "%' OR b.Remarks LIKE '%" & strSearch & "%')"
        End If

        ' Example: a payment of 100 and a gift of 20 with the same time, operator, customer,
        ' remarks and type become one row with PayValue 100 and SendValue 20.
        sqlstr = sqlstr & ") t GROUP BY TradeTime,TradeMan,CustomNo,CustomName,Remarks,PayForType"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intTemp = mds.Tables(0).Rows.Count
                If intTemp > 0 Then
                    intTemp = intTemp - 1
                    For lngTemp = 0 To intTemp
                        itmX = New ListViewItem
                        '客户编号
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("CustomNo")) Then
                            itmX.Text = Trim(CStr(mds.Tables(0).Rows(lngTemp).Item("CustomNo")))
                        Else
                            ' A single space stands in for missing values so every row keeps eight
                            ' cells in column order.
                            itmX.Text = " "
                        End If

                        '客户名称
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("CustomName")) Then
                            itmX.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("CustomName"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '操作时间
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("TradeTime")) Then
                            datTemp = CDate(mds.Tables(0).Rows(lngTemp).Item("TradeTime"))
                            ' Minutes precision only; seconds in TradeTime are not shown.
                            itmX.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '操作员
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("TradeMan")) Then
                            itmX.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("TradeMan"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '回款金额
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("PayValue")) Then
                            sinTemp = CDbl(mds.Tables(0).Rows(lngTemp).Item("PayValue"))
                            itmX.SubItems.Add(Trim(sinTemp.ToString()))
                            ' Running totals only include non-null values, feeding the totals row
                            ' below.
                            sinTotalPayValue = sinTotalPayValue + sinTemp
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '赠送金额
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("SendValue")) Then
                            sinTemp = CDbl(mds.Tables(0).Rows(lngTemp).Item("SendValue"))
                            itmX.SubItems.Add(Trim(sinTemp.ToString()))
                            sinTotalSendValue = sinTotalSendValue + sinTemp
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '付款方式
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("PayForType")) Then
                            itmX.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("PayForType"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '备注说明
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("Remarks")) Then
                            itmX.SubItems.Add(mds.Tables(0).Rows(lngTemp).Item("Remarks"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        Call Me.ListView1.Items.Add(itmX)
                    Next
                    '显示合计
                    itmX = New ListViewItem
                    ' Totals row is added only when the detail query returned at least one row,
                    ' with pay and gift totals under their own columns.
                    itmX.Text = "合计:"
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(sinTotalPayValue.ToString()))
                    itmX.SubItems.Add(Trim(sinTotalSendValue.ToString()))
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.UseItemStyleForSubItems = True
                    itmX.BackColor = Color.MistyRose
                    Call Me.ListView1.Items.Add(itmX)
                End If
            End If
            Call mds.Clear()
        End If

        '开始统计各种付款方式
        sinTotalPayValue = 0.0#
        sinTotalSendValue = 0.0#
        '---------------------------------------------------------------------
        sqlstr = "SELECT 1 AS MRID,b.PayForType,SUM(b.PayForValue) AS PayValue FROM TR_Custom_Inform a,TR_Custom_Dubt_List b"
        sqlstr = sqlstr & " WHERE b.CustomListNo=a.ListNo AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.PayForValue<>0 AND b.FreeFlag=0"
        sqlstr = sqlstr & " AND b.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & strTradeMan
        If strSearch.Length > 0 Then
            sqlstr = sqlstr & " AND (a.CustomNo='" & strSearch & "' OR a.CustomName LIKE '%" & strSearch & "%' OR a.CustomSpell LIKE '%" & strSearch & "%' OR b.Remarks LIKE '%" & strSearch & "%')"
        End If
        sqlstr = sqlstr & " GROUP BY b.PayForType"
        ' The gift part has no GROUP BY, so standard SQL returns exactly one row tagged MRID 2
        ' even when nothing matches, with a null sum read as 0 below.
        sqlstr = sqlstr & " UNION SELECT 2 AS MRID,'赠送金额'AS PayForType,SUM(b.PayForValue) AS PayValue FROM TR_Custom_Inform a,TR_Custom_Dubt_List b"
        sqlstr = sqlstr & " WHERE b.CustomListNo=a.ListNo AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND b.PayForValue<>0 AND b.FreeFlag=1"
        sqlstr = sqlstr & " AND b.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & strTradeMan
        If strSearch.Length > 0 Then
            sqlstr = sqlstr & " AND (a.CustomNo='" & strSearch & "' OR a.CustomName LIKE '%" & strSearch & "%' OR a.CustomSpell LIKE '%" & strSearch & "%' OR b.Remarks LIKE '%" & strSearch & "%')"
        End If

        ' Ordering by MRID puts all payment-type rows before the gift row.
        sqlstr = sqlstr & " ORDER BY MRID ASC,PayForType ASC"
        '---------------------------------------------------------------------------
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intTemp = mds.Tables(0).Rows.Count
                If intTemp > 0 Then
                    ' Blank row separates the detail section from the summary section.
                    itmX = New ListViewItem
                    itmX.Text = " "
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    Call Me.ListView1.Items.Add(itmX)
                    '显示标题
                    itmX = New ListViewItem
                    ' Summary reuses the first two columns as payment type and amount; only those
                    ' two cells are coloured because item style is not applied to subitems.
                    itmX.Text = "回款方式"
                    itmX.SubItems.Add("回款金额")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.UseItemStyleForSubItems = False
                    itmX.BackColor = Color.Linen
                    itmX.SubItems(1).BackColor = Color.Linen
                    Call Me.ListView1.Items.Add(itmX)

                    intTemp = intTemp - 1
                    For lngTemp = 0 To intTemp
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("MRID")) Then
                            intTempIsFree = CInt(mds.Tables(0).Rows(lngTemp).Item("MRID"))
                        Else
                            intTempIsFree = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("PayForType")) Then
                            strCustomListNo = CStr(mds.Tables(0).Rows(lngTemp).Item("PayForType"))
                        Else
                            strCustomListNo = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngTemp).Item("PayValue")) Then
                            sinTemp = CDbl(mds.Tables(0).Rows(lngTemp).Item("PayValue"))
                        Else
                            sinTemp = 0.0#
                        End If
                        ' The MRID 2 row is never shown by itself; its amount only goes into the
                        ' gift total shown after the summary totals.
                        If intTempIsFree = 2 Then
                            '赠送
                            sinTotalSendValue = sinTotalSendValue + sinTemp
                        Else

                            itmX = New ListViewItem
                            itmX.Text = strCustomListNo
                            itmX.SubItems.Add(Trim(sinTemp.ToString()))
                            itmX.SubItems.Add(" ")
                            itmX.SubItems.Add(" ")
                            itmX.SubItems.Add(" ")
                            itmX.SubItems.Add(" ")
                            itmX.SubItems.Add(" ")
                            itmX.SubItems.Add(" ")
                            Call Me.ListView1.Items.Add(itmX)
                            sinTotalPayValue = sinTotalPayValue + sinTemp
                        End If
                    Next
                    '显示合计
                    itmX = New ListViewItem
                    itmX.Text = "合计:"
                    ' Summary total covers only MRID 1 rows, so gift amounts are excluded from it.
                    itmX.SubItems.Add(Trim(sinTotalPayValue.ToString()))
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.UseItemStyleForSubItems = False
                    itmX.BackColor = Color.Linen
                    itmX.SubItems(1).BackColor = Color.Linen
                    Call Me.ListView1.Items.Add(itmX)
                    '显示赠送金额
                    itmX = New ListViewItem
                    ' Gift total is shown on its own line beneath the payment total.
                    itmX.Text = "赠送金额:"
                    itmX.SubItems.Add(Trim(sinTotalSendValue.ToString()))
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.UseItemStyleForSubItems = False
                    itmX.BackColor = Color.Linen
                    itmX.SubItems(1).BackColor = Color.Linen
                    Call Me.ListView1.Items.Add(itmX)
                End If
            End If
            Call mds.Clear()
        End If

        ' Reselects the remembered index only if the rebuilt list is long enough, for example
        ' index 5 is skipped when only 3 rows exist.
        If Me.ListView1.Items.Count > intSelIndex Then Me.ListView1.Items(intSelIndex).Selected = True

        Me.UcWaiterFor1.Visible = False

        Exit Sub
PROC_ERR:
        ' On a failed query the list may be partly filled; the error text is shown to the user
        ' instead of being swallowed.
        Me.UcWaiterFor1.Visible = False
        MsgBox(Err.Description)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo PROC_ERR

        Dim objSelectPrint As New frmListViewPrintSet
        objSelectPrint.m_objListView = Me.ListView1
        objSelectPrint.m_strReportTitle = Me.Text
        ' Subtitle holds the selected range, the load-time server timestamp and the current user
        ' name.
        objSelectPrint.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        Call objSelectPrint.ShowDialog()

        ' When the print dialog saved a new column configuration, it is reread so the list and
        ' header clickability match it.
        If objSelectPrint.m_blnSaveConfitFlag Then

            If ReadReportConfigSub(ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If

        End If
        objSelectPrint.Dispose()
        objSelectPrint = Nothing

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then Call Button1_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo PROC_ERR

        ' Unless long-range searches are allowed, a start earlier than m_datReportServerDay is
        ' moved to that day while keeping the chosen time of day.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If (Me.DateTime1.Value < main_ParamList.m_datReportServerDay) Then
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter runs a refresh only while the refresh button is enabled.
            If Me.Button1.Enabled Then Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo PROC_ERR

        ' Ignores changes made during load; afterwards choosing an operator only moves focus to
        ' the search box and does not refresh by itself.
        If m_blnIsFristRefresh Then Exit Sub

        Me.TextBox1.Focus()

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub
End Class
