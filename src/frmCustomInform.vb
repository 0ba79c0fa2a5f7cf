' Lists the current chain's agreement customers from TR_Custom_Inform in ListView1 and appends a
' totals row. The list is filtered by the state, charge-permission and agreement-type option
' panels, the saler combo box, a free-text search and a row limit. Load restores the row limit
' from main_ParamList, fills the saler and type filters through InitCustomType, then calls
' RefreshReport, which rebuilds the whole SQL statement from the current filter controls on every
' call. Filter changes, the refresh button and Enter in the search box all call RefreshReport
' again. The toolbar buttons open add, edit, delete, print and report dialogs that identify a
' customer by the ListNo stored in the selected row's Tag, and most handlers swallow errors in On
' Error blocks.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Public Class frmCustomInform
    ''' <summary>
    ''' Stays True until Load has finished its first RefreshReport. While it is True, the three
    ''' ItemPanel SelectedIndexChanged handlers skip refreshing, so selection events raised while
    ''' InitCustomType builds the panels do not query the database before the form is ready.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Writes the row limit back into the shared main_ParamList buffer, so the next time this form
    ''' loads, IntegerInput1 starts from the value the user last chose in this session.
    ''' </summary>
    Private Sub frmCustomInform_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler
        main_ParamList.m_lngCustomListBuffer = IntegerInput1.Value
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Escape closes the form through ButtonX3_Click, but only while that button is enabled.
    ''' Otherwise the key is ignored.
    ''' </summary>
    Private Sub frmCustomInform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrorHandler
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled Then
                Call ButtonX3_Click(sender, e)
                Exit Sub
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The order of steps matters. The row limit must be restored before RefreshReport reads
    ''' IntegerInput1, and InitCustomType must fill ComboBoxS1 and ItemPanel4 before RefreshReport
    ''' reads their selections. The first-refresh flag is cleared only at the end, so panel events
    ''' raised during these steps do not trigger extra refreshes.
    ''' </summary>
    Private Sub frmCustomInform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        Call SetFormIcon(Me)
        IntegerInput1.Value = main_ParamList.m_lngCustomListBuffer
        Call InitCustomType()
        Call RefreshReport()
        ' ReadReportConfigSub applies the saved column layout to ListView1. Its Boolean result
        ' decides whether the column headers are clickable, and clickable headers lead into
        ' ListViewSetOrder.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If
        m_blnIsFristRefresh = False
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Passes the clicked column's index to ListViewSetOrder, which receives ListView1 itself.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Stretches both group boxes to the right edge of the client area and GroupBox2 to the bottom
    ''' edge. ListView1 is then sized a few pixels smaller than GroupBox2 so it fits inside the
    ''' group box frame.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler
        Dim lngHeight As Integer
        '---------------------------------------------------------------------------------------------
        '以下是调整Form的大小
        GroupBox1.Width = ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = ClientSize.Width - GroupBox2.Left
        GroupBox2.Height = ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        '---------------------------------------------------------------------------------------------
        '以下是导航的高度适应
        ToolPanel1.Height = ClientSize.Height - ToolPanel1.Top
        ' ToolPanel4 fills the space below its own top inside ToolPanel1 but never gets shorter
        ' than 100. For example, with ToolPanel1 at 500 high and ToolPanel4 starting at 150, 500 >
        ' 250, so ToolPanel4 becomes 350. With ToolPanel1 at 200, the check fails and ToolPanel4
        ' stays at 100.
        lngHeight = ToolPanel4.Top
        If ToolPanel1.Height > (lngHeight + 100) Then
            ToolPanel4.Height = ToolPanel1.Height - lngHeight
        Else
            ToolPanel4.Height = 100
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub frmCustomInform_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    ''' <summary>
    ''' When the navigation panel expands or collapses, GroupBox2 is moved to 2 pixels right of
    ''' ToolPanel1 and re-stretched to the right edge, and the list follows the new width. Heights
    ''' are left as they are.
    ''' </summary>
    Private Sub ToolPanel1_ExpandedChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.ExpandedChangeEventArgs) Handles ToolPanel1.ExpandedChanged
        On Error GoTo ErrorHandler
        GroupBox2.Left = ToolPanel1.Left + ToolPanel1.Width + 2
        GroupBox2.Width = ClientSize.Width - GroupBox2.Left
        ListView1.Width = GroupBox2.Width - 4
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills both lookup filters from one TR_Basic_Item query. '营销员' rows become entries in the
    ''' ComboBoxS1 saler list, and every other row returned, which the WHERE clause limits to
    ''' '协议类型', becomes a button in ItemPanel4. Both lists start with the '&lt;所有&gt;' entry, which
    ''' RefreshReport treats as "no filter".
    ''' </summary>
    Private Sub InitCustomType()
        On Error GoTo ErrorHandler
        Dim strItemName As String
        Dim strItemType As String
        Dim intRow As Integer
        Dim intLoop As Integer
        Dim tmpButtonItem As DevComponents.DotNetBar.ButtonItem
        ComboBoxS1.Items.Clear()
        ComboBoxS1.Items.Add("<所有>")
        '---------------------------------------------------------------------------------------
        tmpButtonItem = New DevComponents.DotNetBar.ButtonItem
        tmpButtonItem.Text = "<所有>"
        tmpButtonItem.OptionGroup = "CustomType"
        tmpButtonItem.Checked = True
        ItemPanel4.Items.Add(tmpButtonItem)
        '---------------------------------------------------------------------------------------
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item " & _
                 "WHERE (Chain_No='" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')" & _
                 " AND (Item_Type='协议类型' OR Item_Type='营销员')"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        ' mds is a dataset shared with RefreshReport. It is cleared before being replaced and
        ' again after use, so no rows from this lookup remain for the next query.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intRow = mds.Tables(0).Rows.Count
                If intRow > 0 Then
                    For intLoop = 0 To intRow - 1
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("Item_Name")) Then
                            strItemName = Trim(mds.Tables(0).Rows(intLoop)("Item_Name"))
                        Else
                            strItemName = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("Item_Type")) Then
                            strItemType = Trim(mds.Tables(0).Rows(intLoop)("Item_Type"))
                        Else
                            strItemType = ""
                        End If
                        ' A NULL Item_Type reads as an empty string, so such a row falls into the
                        ' Else branch and is added as an ItemPanel4 button.
                        If strItemType = "营销员" Then
                            ComboBoxS1.Items.Add(strItemName)
                        Else
                            tmpButtonItem = New DevComponents.DotNetBar.ButtonItem
                            tmpButtonItem.Text = strItemName
                            tmpButtonItem.OptionGroup = "CustomType"
                            ItemPanel4.Items.Add(tmpButtonItem)
                        End If
                    Next intLoop
                End If
            End If
            mds.Clear()
        End If
        ' Sets the saler combo back to the no-filter value after the list is rebuilt.
        ComboBoxS1.Text = "<所有>"
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Applies the user's permissions to the add, delete and report buttons, using one
    ''' GetUserLimits code per button. A permitted button is made visible and enabled. A button
    ''' without permission is always disabled, and it is also hidden when
    ''' main_ParamList.m_blnReportCheckFlag(15) is True. ButtonA2, ButReport5 and ButReport6 are not
    ''' touched here.
    ''' </summary>
    Private Sub RefreshReportQuanXian()
        On Error GoTo ErrorHandler
        If GetUserLimits("men_bar424") = True Then
            ButtonA1.Enabled = True
        Else
            ButtonA1.Enabled = False
        End If
        If GetUserLimits("men_bar426") = True Then
            ButtonA3.Enabled = True
        Else
            ButtonA3.Enabled = False
        End If
        If GetUserLimits("men_bar427") = True Then
            ButtonX4.Visible = True
            ButtonX4.Enabled = True
        Else
            ' With flag 15 off, a button without permission stays visible but cannot be clicked.
            If main_ParamList.m_blnReportCheckFlag(15) = True Then
                ButtonX4.Visible = False
            End If
            ButtonX4.Enabled = False
        End If
        If GetUserLimits("men_bar428") = True Then
            ButReport1.Visible = True
            ButReport1.Enabled = True
        Else
            If main_ParamList.m_blnReportCheckFlag(15) = True Then
                ButReport1.Visible = False
            End If
            ButReport1.Enabled = False
        End If
        If GetUserLimits("men_bar433") = True Then
            ButReport2.Visible = True
            ButReport2.Enabled = True
        Else
            If main_ParamList.m_blnReportCheckFlag(15) = True Then
                ButReport2.Visible = False
            End If
            ButReport2.Enabled = False
        End If
        If GetUserLimits("men_bar434") = True Then
            ButReport3.Visible = True
            ButReport3.Enabled = True
        Else
            If main_ParamList.m_blnReportCheckFlag(15) = True Then
                ButReport3.Visible = False
            End If
            ButReport3.Enabled = False
        End If
        If GetUserLimits("men_bar435") = True Then
            ButReport4.Visible = True
            ButReport4.Enabled = True
        Else
            If main_ParamList.m_blnReportCheckFlag(15) = True Then
                ButReport4.Visible = False
            End If
            ButReport4.Enabled = False
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from scratch. It re-applies permissions, reads every filter control,
    ''' composes one SELECT against TR_Custom_Inform, fills one row per customer, and adds a totals
    ''' row. It then reselects the row at the index that was selected before. The wait indicator
    ''' opened at the start is closed on both the normal path and the error path.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo errHandle
        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        RefreshReportQuanXian()
        Dim intRow As Integer
        Dim intLoop As Integer
        Dim tmpCreditLimitSum As Double = 0
        Dim dblValue As Double
        Dim tmpHangSumAll As Double = 0
        Dim tmpScoreSumAll As Double = 0
        Dim dtmValue As Date
        Dim tmpListViewItem As ListViewItem
        Dim strCustomState As String
        Dim strFlag As String
        Dim strCustomFind As String
        Dim lngListIndex As Integer = 0
        Dim strCHSTATE As String
        Dim strCtype As String
        Dim strPayFor As String
        ' The index is captured before the list is cleared so the same position can be reselected
        ' afterwards. With nothing selected it stays 0, so the first row is selected after a
        ' refresh.
        If ListView1.SelectedItems.Count > 0 Then
            lngListIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Each option panel falls back to '<所有>' when nothing is selected, and that value adds no
        ' condition to the query.
        If ItemPanel2.SelectedItems.Count > 0 Then
            strCHSTATE = Trim(ItemPanel2.SelectedItems(0).Text)
        Else
            strCHSTATE = "<所有>"
        End If
        If ItemPanel3.SelectedItems.Count > 0 Then
            strPayFor = Trim(ItemPanel3.SelectedItems(0).Text)
        Else
            strPayFor = "<所有>"
        End If
        If ItemPanel4.SelectedItems.Count > 0 Then
            strCtype = Trim(ItemPanel4.SelectedItems(0).Text)
        Else
            strCtype = "<所有>"
        End If
        ' Values up to 3000 become a TOP clause. For example, 500 yields "SELECT TOP 500 ...". Any
        ' value above 3000 drops the limit and returns every matching row.
        If IntegerInput1.Value > 3000 Then
            sqlstr = "SELECT ListNo,CustomNo,CustomName,CustomType,CustomState,HangFlag,HangLimit,HangSumAll,ScoreSumAll,"
            sqlstr = sqlstr & "AgreeSaler,AgreeStart,AgreeEnd,LinkMan,LinkTelNo,LinkFax,Remarks,RateName "
            sqlstr = sqlstr & "FROM TR_Custom_Inform " & _
                              "WHERE Chain_No='" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        Else
            sqlstr = "SELECT TOP " & Trim$(IntegerInput1.Value.ToString) & " ListNo,CustomNo,CustomName,CustomType,CustomState,HangFlag,HangLimit,HangSumAll,ScoreSumAll,"
            sqlstr = sqlstr & "AgreeSaler,AgreeStart,AgreeEnd,LinkMan,LinkTelNo,LinkFax,Remarks,RateName "
            sqlstr = sqlstr & "FROM TR_Custom_Inform " & _
                              "WHERE Chain_No='" & Replace(Trim$(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        End If
        ' Each text filter is appended only when it is not '<所有>', and single quotes in the value
        ' are doubled before it is embedded in the SQL.
        If strCHSTATE <> "<所有>" Then
            sqlstr = sqlstr & " AND CustomState='" & Replace(strCHSTATE, "'", "''") & "'"
        End If
        If Trim(ComboBoxS1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And AgreeSaler='" & Replace(Trim(ComboBoxS1.Text), "'", "''") & "'"
        End If
        ' Only these two exact panel texts add a HangFlag condition. Any other selection,
        ' including '<所有>', leaves HangFlag unfiltered.
        Select Case strPayFor
            Case "允许挂账"
                sqlstr = sqlstr & " AND HangFlag=1"
            Case "不允许挂账"
                sqlstr = sqlstr & " AND HangFlag=0"
        End Select
        If strCtype <> "<所有>" Then
            sqlstr = sqlstr & " AND CustomType='" & Replace(strCtype, "'", "''") & "'"
        End If
        ' The search text is matched exactly against code-like columns (numbers, agreement type,
        ' saler, phone, fax, ID) and with a LIKE '%...%' substring match against name, spell,
        ' settlement type, address and note columns. All of these alternatives are grouped in
        ' parentheses so they AND with the earlier filters.
        If Trim(TextBoxX1.Text) <> "" Then
            strCustomFind = Replace(Trim(TextBoxX1.Text), "'", "''")
            sqlstr = sqlstr & " AND (CustomNo='" & strCustomFind & _
                "' OR CustomName LIKE '%" & strCustomFind & _
                "%' OR CustomSpell LIKE '%" & strCustomFind & _
                "%' OR AgreeNo='" & strCustomFind & _
                "' OR AgreeType='" & strCustomFind & _
                "' OR AgreeSaler='" & strCustomFind & _
                "' OR AgreeSettlementType LIKE '%" & strCustomFind & _
                "%' OR LinkMan LIKE '%" & strCustomFind & _
                "%' OR LinkTelNo='" & strCustomFind & _
                "' OR LinkFax='" & strCustomFind & _
                "' OR LinkManIDNo='" & strCustomFind & _
                "' OR LinkManAddress LIKE '%" & strCustomFind & _
                "%' OR LinkManLike LIKE '%" & strCustomFind & _
                "%' OR LinkManJH LIKE '%" & strCustomFind & _
                "%' OR Remarks LIKE '%" & strCustomFind & _
                "%')"
        End If
        sqlstr = sqlstr & " ORDER BY CustomNo ASC"
        ' mds is replaced by the result of GetDateSet. If GetDateSet returns Nothing or an empty
        ' table, the list stays empty and no totals row is added.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                intRow = mds.Tables(0).Rows.Count
                If intRow > 0 Then
                    intRow = intRow - 1
                    For intLoop = 0 To intRow
                        tmpListViewItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("CustomNo")) Then
                            tmpListViewItem.Text = Trim$(mds.Tables(0).Rows(intLoop)("CustomNo"))
                        Else
                            ' NULL columns are shown as a single space rather than an empty
                            ' string. The same pattern is used for every sub-item below.
                            tmpListViewItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("CustomName")) Then
                            tmpListViewItem.SubItems.Add(Trim$(mds.Tables(0).Rows(intLoop)("CustomName")))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("CustomType")) Then
                            tmpListViewItem.SubItems.Add(Trim$(mds.Tables(0).Rows(intLoop)("CustomType")))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("CustomState")) Then
                            strCustomState = Trim$(mds.Tables(0).Rows(intLoop)("CustomState"))
                            tmpListViewItem.SubItems.Add(strCustomState)
                        Else
                            strCustomState = ""
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        ' The charge-flag column shows "√" only when HangFlag is greater than 0.
                        ' Both 0 and NULL show "X".
                        strFlag = "X"
                        If IsDBNull(mds.Tables(0).Rows(intLoop)("HangFlag")) = False Then
                            If mds.Tables(0).Rows(intLoop)("HangFlag") > 0 Then
                                strFlag = "√"
                            End If
                        End If
                        tmpListViewItem.SubItems.Add(strFlag)
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("HangLimit")) Then
                            dblValue = mds.Tables(0).Rows(intLoop)("HangLimit")
                            tmpListViewItem.SubItems.Add(dblValue.ToString)
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        ' HangSumAll fills two adjacent columns: first as stored, then negated in
                        ' the next block. Each is accumulated into its own total. For example,
                        ' stored values 120 and -30 show 120/-120 and -30/30, and the totals row
                        ' shows 90 and -90.
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("HangSumAll")) Then
                            dblValue = mds.Tables(0).Rows(intLoop)("HangSumAll")
                            tmpCreditLimitSum = tmpCreditLimitSum + dblValue
                            tmpListViewItem.SubItems.Add(dblValue.ToString)
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("HangSumAll")) Then
                            dblValue = 0 - mds.Tables(0).Rows(intLoop)("HangSumAll")
                            tmpHangSumAll = tmpHangSumAll + dblValue
                            tmpListViewItem.SubItems.Add(dblValue.ToString)
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("ScoreSumAll")) Then
                            dblValue = mds.Tables(0).Rows(intLoop)("ScoreSumAll")
                            tmpScoreSumAll = tmpScoreSumAll + dblValue
                            tmpListViewItem.SubItems.Add(dblValue.ToString)
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("AgreeSaler")) Then
                            tmpListViewItem.SubItems.Add(Trim$(mds.Tables(0).Rows(intLoop)("AgreeSaler")))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("AgreeStart")) Then
                            dtmValue = CDate(mds.Tables(0).Rows(intLoop)("AgreeStart"))
                            tmpListViewItem.SubItems.Add(dtmValue.ToString("yyyy-MM-dd"))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("AgreeEnd")) Then
                            dtmValue = CDate(mds.Tables(0).Rows(intLoop)("AgreeEnd"))
                            tmpListViewItem.SubItems.Add(dtmValue.ToString("yyyy-MM-dd"))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("RateName")) Then
                            tmpListViewItem.SubItems.Add(Trim$(mds.Tables(0).Rows(intLoop)("RateName")))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("LinkMan")) Then
                            tmpListViewItem.SubItems.Add(Trim$(mds.Tables(0).Rows(intLoop)("LinkMan")))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("LinkTelNo")) Then
                            tmpListViewItem.SubItems.Add(Trim$(mds.Tables(0).Rows(intLoop)("LinkTelNo")))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("LinkFax")) Then
                            tmpListViewItem.SubItems.Add(Trim$(mds.Tables(0).Rows(intLoop)("LinkFax")))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("Remarks")) Then
                            tmpListViewItem.SubItems.Add(Trim$(mds.Tables(0).Rows(intLoop)("Remarks")))
                        Else
                            tmpListViewItem.SubItems.Add(" ")
                        End If
                        ' The Tag carries ListNo as text, and the edit, delete and report handlers
                        ' read it back as the record key. A NULL ListNo is stored as "0".
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop)("ListNo")) Then
                            tmpListViewItem.Tag = Trim$(mds.Tables(0).Rows(intLoop)("ListNo").ToString)
                        Else
                            tmpListViewItem.Tag = "0"
                        End If
                        ' Rows whose state is '注销' are shaded PeachPuff. UseItemStyleForSubItems
                        ' makes the colour apply across the whole row.
                        If strCustomState = "注销" Then
                            tmpListViewItem.BackColor = Color.PeachPuff
                            tmpListViewItem.UseItemStyleForSubItems = True
                        End If
                        ListView1.Items.Add(tmpListViewItem)
                    Next intLoop
                    '-----------------------------------------------------------------------------
                    tmpListViewItem = New ListViewItem
                    ' The totals row has the same 16 sub-items as the data rows. The three sums
                    ' land under the HangSumAll, negated HangSumAll and ScoreSumAll columns,
                    ' sub-items 6 to 8. Its text '合计:' is what the action handlers check to refuse
                    ' acting on it, and its Tag is empty.
                    tmpListViewItem.Text = "合计:"
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    ' tmpCreditLimitSum is the running sum of HangSumAll, not of HangLimit. It
                    ' therefore lines up under the HangSumAll column.
                    tmpListViewItem.SubItems.Add(tmpCreditLimitSum.ToString)
                    tmpListViewItem.SubItems.Add(tmpHangSumAll.ToString)
                    tmpListViewItem.SubItems.Add(tmpScoreSumAll.ToString)
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.SubItems.Add(" ")
                    tmpListViewItem.Tag = ""
                    tmpListViewItem.BackColor = Color.MistyRose
                    tmpListViewItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(tmpListViewItem)
                End If
            End If
            mds.Clear()
        End If
        ' Reselects the previous position only if the new list is long enough. When filters shrink
        ' the list below that index, nothing is selected.
        If ListView1.Items.Count > lngListIndex Then
            ListView1.Items(lngListIndex).Selected = True
        End If
        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any error while querying or filling leaves whatever rows were already added, closes the wait
' indicator and clears the error.
errHandle:
        Call UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Opens the print setup dialog for ListView1. The subtitle records the three panel filters,
    ''' the operator name and the print time. The saler and search filters are not included in the
    ''' subtitle.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim frmListViewPrintSet1 As frmListViewPrintSet
        Dim strCHSTATE As String
        Dim strCHTYPE As String
        Dim strCtype As String
        If ItemPanel2.SelectedItems.Count > 0 Then
            strCHSTATE = Trim(ItemPanel2.SelectedItems(0).Text)
        Else
            strCHSTATE = "<所有>"
        End If
        If ItemPanel3.SelectedItems.Count > 0 Then
            strCHTYPE = Trim(ItemPanel3.SelectedItems(0).Text)
        Else
            strCHTYPE = "<所有>"
        End If
        If ItemPanel4.SelectedItems.Count > 0 Then
            strCtype = Trim(ItemPanel4.SelectedItems(0).Text)
        Else
            strCtype = "<所有>"
        End If
        frmListViewPrintSet1 = New frmListViewPrintSet()
        frmListViewPrintSet1.m_objListView = ListView1
        frmListViewPrintSet1.m_strReportTitle = Me.Text
        frmListViewPrintSet1.m_strReportSubTitle = "协议状态:" & strCHSTATE & ", 账户类型:" & strCHTYPE & ", 协议类型:" & strCtype & ", 操作员:" & Trim$(main_ParamList.m_strUserName) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm:ss")
        frmListViewPrintSet1.ShowDialog()
        ' When the print dialog saved a column configuration, the layout is reloaded and header
        ' clickability is re-decided, the same way Load does it.
        If frmListViewPrintSet1.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmListViewPrintSet1.Dispose()
        frmListViewPrintSet1 = Nothing
    End Sub
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the query with the current text. Other keys do nothing.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub


    ''' <summary>
    ''' The three panel handlers all refresh on any selection change once Load has completed.
    ''' </summary>
    Private Sub ItemPanel2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemPanel2.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If m_blnIsFristRefresh = False Then
            RefreshReport()
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ItemPanel3_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemPanel3.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If m_blnIsFristRefresh = False Then
            RefreshReport()
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ItemPanel4_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ItemPanel4.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If m_blnIsFristRefresh = False Then
            RefreshReport()
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the editor in new-record mode with no ListNo, and requeries only when the editor
    ''' reports that it saved something.
    ''' </summary>
    Private Sub ButtonA1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA1.Click
        On Error GoTo ErrorHandler
        Dim frmCustomInformEdit1 As frmCustomInformEdit
        frmCustomInformEdit1 = New frmCustomInformEdit()
        frmCustomInformEdit1.m_blnIsNewFlag = True
        frmCustomInformEdit1.m_blnReadOnly = False
        frmCustomInformEdit1.m_strBListNo = ""
        frmCustomInformEdit1.ShowDialog()
        If frmCustomInformEdit1.m_blnUpdateFlag = True Then
            Call RefreshReport()
        End If
        frmCustomInformEdit1.Dispose()
        frmCustomInformEdit1 = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the editor on the selected customer, identified by its Tag ListNo, and requeries only
    ''' if the editor reports an update.
    ''' </summary>
    Private Sub ButtonA2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA2.Click
        On Error GoTo ErrorHandler
        Dim frmCustomInformEdit1 As frmCustomInformEdit
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        ' This guard and the two before it stop the editor from opening with no selection or on
        ' the totals row. The same three guards appear in every handler that acts on the selected
        ' row.
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        frmCustomInformEdit1 = New frmCustomInformEdit()
        frmCustomInformEdit1.m_blnIsNewFlag = False
        frmCustomInformEdit1.m_blnReadOnly = False
        frmCustomInformEdit1.m_strBListNo = Trim(ListView1.SelectedItems(0).Tag)
        frmCustomInformEdit1.ShowDialog()
        If frmCustomInformEdit1.m_blnUpdateFlag = True Then
            Call RefreshReport()
        End If
        frmCustomInformEdit1.Dispose()
        frmCustomInformEdit1 = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected customer after a Yes/No confirmation, identifying it by ListNo.
    ''' </summary>
    Private Sub ButtonA3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonA3.Click
        On Error GoTo ErrorHandler
        Dim tmpListSub As String
        Dim strItemType As String
        Dim strItemName As String
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        tmpListSub = Trim(ListView1.SelectedItems(0).Tag)
        strItemName = Trim(ListView1.SelectedItems(0).Text)
        ' Sub-item 1 is the customer name column. The audit text therefore carries the customer
        ' number, the name and the ListNo.
        strItemType = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        If MsgBox("确实要删除选择的协议信息吗？一旦删除该协议客户的所有往来账目将自动删除，请谨慎使用！", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' ListNo is embedded without quotes, so it is used as a numeric value. The list is
            ' refreshed only when RunCommSql reports success.
            sqlstr = "DELETE FROM TR_Custom_Inform WHERE ListNo=" & tmpListSub
            If RunCommSql(sqlstr, True, False, False) = True Then
                Call RefreshReport()
            End If
            ' The deletion is logged whenever the user confirmed, whether or not the DELETE
            ' succeeded.
            Call WriteUsedInform("删除协议客户信息:" & strItemName & "|" & strItemType & "," & tmpListSub)
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a row opens the editor through ButtonA2_Click, so the same selection and
    ''' totals-row guards apply.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call ButtonA2_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Opens the debt list for the selected customer, passing its ListNo, number and name from the
    ''' row.
    ''' </summary>
    Private Sub ButReport1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReport1.Click
        On Error GoTo ErrorHandler
        Dim frmCustomRepDubtList1 As frmCustomRepDubtList
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        frmCustomRepDubtList1 = New frmCustomRepDubtList()
        frmCustomRepDubtList1.m_strBListNo = Trim$(ListView1.SelectedItems(0).Tag)
        frmCustomRepDubtList1.m_strCustomNo = Trim$(ListView1.SelectedItems(0).Text)
        frmCustomRepDubtList1.m_strCustomName = Trim$(ListView1.SelectedItems(0).SubItems(1).Text)
        frmCustomRepDubtList1.ShowDialog()
        frmCustomRepDubtList1.Dispose()
        frmCustomRepDubtList1 = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' If frmMain already has an open child of this report type, that child is brought forward and
    ''' maximised instead of creating a second one. Otherwise a new instance is shown modally and
    ''' disposed when it closes. ButReport3, ButReport4 and ButReport6 follow the same pattern with
    ''' their own report types.
    ''' </summary>
    Private Sub ButReport2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReport2.Click
        On Error GoTo ErrorHandler
        Dim tmpForm As Form
        For Each tmpForm In frmMain.MdiChildren
            If TypeOf tmpForm Is frmCustomRepReceiveTJ Then
                tmpForm.Activate()
                tmpForm.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        tmpForm = New frmCustomRepReceiveTJ
        tmpForm.ShowDialog()
        tmpForm.WindowState = FormWindowState.Maximized
        tmpForm.Dispose()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButReport3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReport3.Click
        On Error GoTo ErrorHandler
        Dim tmpForm As Form
        For Each tmpForm In frmMain.MdiChildren
            If TypeOf tmpForm Is frmCustomRepPayForList Then
                tmpForm.Activate()
                tmpForm.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        tmpForm = New frmCustomRepPayForList
        tmpForm.ShowDialog()
        tmpForm.WindowState = FormWindowState.Maximized
        tmpForm.Dispose()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButReport4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReport4.Click
        On Error GoTo ErrorHandler
        Dim tmpForm As Form
        For Each tmpForm In frmMain.MdiChildren
            If TypeOf tmpForm Is frmCustomRepScoreTJ Then
                tmpForm.Activate()
                tmpForm.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        tmpForm = New frmCustomRepScoreTJ
        tmpForm.ShowDialog()
        tmpForm.WindowState = FormWindowState.Maximized
        tmpForm.Dispose()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the bill list for the selected customer, passing the row's ListNo as m_strCListNo
    ''' together with the customer number and name.
    ''' </summary>
    Private Sub ButReport5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReport5.Click
        On Error GoTo ErrorHandler
        Dim strCListNo As String
        Dim frmCustomRepDubtBillList1 As frmCustomRepDubtBillList
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        '------------------------------------------------------------------------------------------------------------
        strCListNo = Trim(ListView1.SelectedItems(0).Tag)
        frmCustomRepDubtBillList1 = New frmCustomRepDubtBillList()
        frmCustomRepDubtBillList1.m_strCListNo = strCListNo
        frmCustomRepDubtBillList1.m_strCustomNo = Trim$(ListView1.SelectedItems(0).Text)
        frmCustomRepDubtBillList1.m_strCustomName = Trim$(ListView1.SelectedItems(0).SubItems(1).Text)
        frmCustomRepDubtBillList1.ShowDialog()
        frmCustomRepDubtBillList1.Dispose()
        frmCustomRepDubtBillList1 = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Uses the same find-existing-MDI-child-or-show-modal pattern as ButReport2, here for
    ''' frmCustomRepReceiveYLB.
    ''' </summary>
    Private Sub ButReport6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButReport6.Click
        On Error GoTo ErrorHandler
        Dim tmpForm As Form
        For Each tmpForm In frmMain.MdiChildren
            If TypeOf tmpForm Is frmCustomRepReceiveYLB Then
                tmpForm.Activate()
                tmpForm.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next
        tmpForm = New frmCustomRepReceiveYLB
        tmpForm.ShowDialog()
        tmpForm.WindowState = FormWindowState.Maximized
        tmpForm.Dispose()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

End Class
