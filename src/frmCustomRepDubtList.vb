Imports DevComponents.DotNetBar

Public Class frmCustomRepDubtList
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Customer list key spliced unquoted into every WHERE clause and handed to the edit and
    ''' transfer dialogs; a blank value becomes "0" on load.
    ''' </summary>
    Public m_strBListNo As String
    Public m_strCustomNo As String
    Public m_strCustomName As String
    ''' <summary>
    ''' Server time read once on load; it seeds the date range and is printed as the print time in
    ''' the report subtitle.
    ''' </summary>
    Private m_datServerTime As Date

    ''' <summary>
    ''' Escape closes the form by routing through the close button's handler.
    ''' </summary>
    Private Sub frmCustomRepDubtList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmCustomRepDubtList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any error while loading is cleared and the rest of Load is skipped, so a failure before
        ' RefreshRoomChangeList leaves the list empty.
        On Error GoTo L0

        If Trim(m_strBListNo) = "" Then m_strBListNo = "0"
        Me.Text = "协议客户往来对账单" & " —— " & m_strCustomNo & "|" & m_strCustomName
        m_datServerTime = GetServerDate()
        ' Default range is the whole server day: start at midnight, end 23.9999 hours later, which
        ' is 86399.64 seconds, so 23:59:59 once formatted to seconds for the query.
        DateTime1.Value = m_datServerTime.Date
        DateTime2.Value = (m_datServerTime.Date).AddHours(23.9999)


        ' The result of ReadReportConfigSub decides whether headers can be clicked; a click sorts
        ' through ListViewSetOrder in ListView1_ColumnClick.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Each permission key gates one action button: men_bar429 ButtonX3 (edit mode 0),
        ' men_bar430 Button4 (mode 1), men_bar431 ButtonX4 (mode 2) and men_bar432 ButtonX8
        ' (transfer).
        If GetUserLimits("men_bar429") Then
            ButtonX3.Enabled = True
        Else
            ButtonX3.Enabled = False
        End If
        If GetUserLimits("men_bar430") Then
            Button4.Enabled = True
        Else
            Button4.Enabled = False
        End If

        If GetUserLimits("men_bar431") Then
            ButtonX4.Enabled = True
        Else
            ButtonX4.Enabled = False
        End If

        If GetUserLimits("men_bar432") Then
            ButtonX8.Enabled = True
        Else
            ButtonX8.Enabled = False
        End If
        ' InitBasicItem must run before the refresh because the queries read the filter texts it
        ' sets; with empty combo texts no state or invoice condition would be added.
        Call InitBasicItem()
        Call RefreshRoomChangeList()

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo L0

        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the client area and keeps the list a few pixels inside
    ''' GroupBox2; errors from resize events during construction are cleared.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo L0
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub frmCustomRepDubtList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub
    Private Sub InitBasicItem()
        On Error GoTo L0
        ' The first entry of each list means no filter: only the exact texts 未清/已清 and 未开/已开 add a
        ' HangState or InvoiceFlag condition in the queries.
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("未清")
        ComboBox1.Items.Add("已清")
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("未开")
        ComboBox2.Items.Add("已开")

        ' Default view is uncleared entries of any invoice state.
        ComboBox1.Text = "未清"
        ComboBox2.Text = "<所有>"
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list as an opening-balance row, one row per entry in the range and a totals
    ''' row. Each row's balance is PayForValue minus ScoreValue, added to the previous balance and
    ''' rounded to two places. The bulk actions rely on the opening row being first and the totals
    ''' row being last.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo L0
        Dim intCount As Integer
        Dim intLoop As Integer
        Dim m_itmX As ListViewItem
        Dim blnFlag As Boolean
        Dim datTime As Date
        Dim strInvoiceText As String
        Dim strFind As String
        Dim dblOldSumValue As Double
        Dim dblSumScore As Double
        Dim dblSumPayFor As Double
        Dim dblRowSumValue As Double
        Dim dblSumScoreItem As Double
        Dim dblSumPayForItem As Double
        Dim intSelIndex As Integer
        dblSumScore = 0
        dblSumPayFor = 0
        dblOldSumValue = 0

        ' Remembers the selected index so the same position is reselected after rebuilding; 0 is
        ' used when nothing is selected.
        intSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()
        ' The waiter stays up during both queries; it is hidden at the end and also in the error
        ' handler.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        ' Opening-balance query: sums of all matching entries traded up to the range start, using
        ' the same state, invoice and search filters as the detail query.
        sqlstr = "SELECT SUM(ScoreValue)AS ScoreValue,SUM(PayForValue)AS PayForValue FROM TR_Custom_Dubt_List " & _
                 "WHERE CustomListNo=" & Me.m_strBListNo & " AND TradeTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox1.Text) = "未清" Then
            sqlstr = sqlstr & " AND HangState=0"
        ElseIf Trim(ComboBox1.Text) = "已清" Then
            sqlstr = sqlstr & " AND HangState=1"
        End If
        If Trim(ComboBox2.Text) = "未开" Then
            sqlstr = sqlstr & " AND InvoiceFlag=0"
        ElseIf Trim(ComboBox2.Text) = "已开" Then
            sqlstr = sqlstr & " AND InvoiceFlag=1"
        End If
        ' Single quotes are doubled so the search text can sit inside SQL string literals.
        strFind = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(strFind) > 0 Then
            ' Search text matches payment type, order number, department or OTA order number
            ' exactly, or any part of the remarks.
            sqlstr = sqlstr & " AND (PayForType='" & strFind & "' OR OrderNo='" & strFind & "' OR Remarks LIKE '%" & strFind & "%' Or DepartName='" & strFind & "' OR OTAOrderNo ='" & strFind & "')"
        End If

        ' mds is cleared before reuse; each query replaces it with a new result from GetDateSet.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                ' An aggregate without GROUP BY returns one row even when nothing matches; NULL
                ' sums then show as blanks and count as 0.
                If intCount > 0 Then
                    m_itmX = New ListViewItem
                    m_itmX.Text = " "
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add("期初")
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ScoreValue")) Then
                        dblSumScoreItem = CDbl(mds.Tables(0).Rows(0).Item("ScoreValue"))
                        m_itmX.SubItems.Add(Trim(dblSumScoreItem.ToString))
                        dblSumScore = dblSumScore + dblSumScoreItem
                    Else
                        dblSumScoreItem = 0
                        m_itmX.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayForValue")) Then
                        dblSumPayForItem = CDbl(mds.Tables(0).Rows(0).Item("PayForValue"))
                        m_itmX.SubItems.Add(Trim(dblSumPayForItem.ToString))
                        dblSumPayFor = dblSumPayFor + dblSumPayForItem
                    Else
                        dblSumPayForItem = 0
                        m_itmX.SubItems.Add(" ")
                    End If
                    ' Opening balance is payments minus charges; for example, ScoreValue 500 and
                    ' PayForValue 200 give -300, which seeds dblOldSumValue for the running
                    ' column.
                    dblRowSumValue = Math.Round(dblSumPayForItem - dblSumScoreItem, 2)
                    dblOldSumValue = dblRowSumValue
                    m_itmX.SubItems.Add(Trim(dblRowSumValue.ToString))
                    ' Ten blank sub-items pad the row to the same 16 columns the detail rows fill,
                    ' so column indexes used by the handlers stay valid.
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    ' Sub-item 1 tag "1" locks the row against checking through
                    ' ListView1_ItemChecked; AppTypeID tag is 0.
                    m_itmX.SubItems(1).Tag = "1"
                    m_itmX.SubItems(5).Tag = "0"
                    m_itmX.UseItemStyleForSubItems = True
                    m_itmX.BackColor = Color.MistyRose
                    ListView1.Items.Add(m_itmX)

                End If
            End If
            mds.Clear()
        End If
        ' Detail query: entries whose TradeTime lies in the chosen range, oldest first, so the
        ' running balance accumulates in time order.
        sqlstr = "SELECT * FROM TR_Custom_Dubt_List WHERE CustomListNo=" & Me.m_strBListNo & _
                " AND TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox1.Text) = "未清" Then
            sqlstr = sqlstr & " AND HangState=0"
        ElseIf Trim(ComboBox1.Text) = "已清" Then
            sqlstr = sqlstr & " AND HangState=1"
        End If
        If Trim(ComboBox2.Text) = "未开" Then
            sqlstr = sqlstr & " AND InvoiceFlag=0"
        ElseIf Trim(ComboBox2.Text) = "已开" Then
            sqlstr = sqlstr & " AND InvoiceFlag=1"
        End If
        strFind = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(strFind) > 0 Then
            ' Here OrderNo matches when it ends with the search text, whereas the opening query
            ' compares it exactly.
            sqlstr = sqlstr & " AND (PayForType='" & strFind & "' OR OrderNo LIKE '%" & strFind & "' OR Remarks LIKE '%" & strFind & "%' Or DepartName='" & strFind & "' OR OTAOrderNo ='" & strFind & "')"
        End If

        sqlstr = sqlstr & " ORDER BY TradeTime ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intLoop = 0 To intCount
                        m_itmX = New ListViewItem
                        ' Column 0 is the trade time to the minute; blanks fill NULL fields so
                        ' every row keeps its sub-item count.
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("TradeTime")) Then
                            datTime = CDate(mds.Tables(0).Rows(intLoop).Item("TradeTime"))
                            m_itmX.Text = datTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            m_itmX.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("TradeMan")) Then
                            m_itmX.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("TradeMan"))
                        Else
                            m_itmX.SubItems.Add(" ")
                        End If

                        ' DoType 1 and 2 have their own labels; any other value or NULL keeps the
                        ' default label.
                        strFind = "挂账"
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("DoType")) Then
                            If mds.Tables(0).Rows(intLoop).Item("DoType") = 1 Then
                                strFind = "回款"
                            ElseIf mds.Tables(0).Rows(intLoop).Item("DoType") = 2 Then
                                strFind = "补账"
                            End If
                        End If
                        m_itmX.SubItems.Add(strFind)
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("ScoreValue")) Then
                            dblSumScoreItem = CDbl(mds.Tables(0).Rows(intLoop).Item("ScoreValue"))
                            m_itmX.SubItems.Add(Trim(dblSumScoreItem.ToString))
                            dblSumScore = dblSumScore + dblSumScoreItem
                        Else
                            dblSumScoreItem = 0
                            m_itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("PayForValue")) Then
                            dblSumPayForItem = CDbl(mds.Tables(0).Rows(intLoop).Item("PayForValue"))
                            m_itmX.SubItems.Add(Trim(dblSumPayForItem.ToString))
                            dblSumPayFor = dblSumPayFor + dblSumPayForItem
                        Else
                            dblSumPayForItem = 0
                            m_itmX.SubItems.Add(" ")
                        End If
                        ' Running balance continues from the previous row; with an opening of
                        ' -300, a charge of 100 gives -400 and then a payment of 150 gives -250.
                        dblRowSumValue = Math.Round(dblOldSumValue + dblSumPayForItem - dblSumScoreItem, 2)
                        dblOldSumValue = dblRowSumValue
                        m_itmX.SubItems.Add(Trim(dblRowSumValue.ToString))
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("PayForType")) Then
                            m_itmX.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("PayForType"))
                        Else
                            m_itmX.SubItems.Add(" ")
                        End If
                        strInvoiceText = " "
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("InvoiceFlag")) Then
                            ' Invoice column holds a tick for InvoiceFlag > 0 and a blank
                            ' otherwise; ButtonX5_Click reads this column (sub-item 7) to skip
                            ' rows already invoiced.
                            If mds.Tables(0).Rows(intLoop).Item("InvoiceFlag") > 0 Then strInvoiceText = "√"
                        End If
                        m_itmX.SubItems.Add(strInvoiceText)
                        blnFlag = False
                        ' strInvoiceText is reused for the cleared state, and blnFlag records it
                        ' for the checkbox lock set below.
                        strInvoiceText = "未清"
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("HangState")) Then
                            If mds.Tables(0).Rows(intLoop).Item("HangState") > 0 Then
                                strInvoiceText = "已清"
                                blnFlag = True
                            End If
                        End If
                        m_itmX.SubItems.Add(strInvoiceText)
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("OrderNo")) Then
                            m_itmX.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("OrderNo"))
                        Else
                            m_itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Remarks")) Then
                            m_itmX.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("Remarks"))
                        Else
                            m_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("ManName")) Then
                            m_itmX.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("ManName"))
                        Else
                            m_itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("OTAOrderNo")) Then
                            m_itmX.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("OTAOrderNo"))
                        Else
                            m_itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("DepartName")) Then
                            m_itmX.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("DepartName"))
                        Else
                            m_itmX.SubItems.Add(" ")
                        End If


                        ' A year of 1900 is treated as no time set and shown blank; ClearTime
                        ' follows the same rule.
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("InvoiceTime")) Then
                            datTime = CDate(mds.Tables(0).Rows(intLoop).Item("InvoiceTime"))
                            If datTime.Year = 1900 Then
                                m_itmX.SubItems.Add(" ")
                            Else
                                m_itmX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                            End If

                        Else
                            m_itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("ClearTime")) Then
                            datTime = CDate(mds.Tables(0).Rows(intLoop).Item("ClearTime"))
                            If datTime.Year = 1900 Then
                                m_itmX.SubItems.Add(" ")
                            Else
                                m_itmX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            m_itmX.SubItems.Add(" ")
                        End If
                        ' Item Tag holds the record key ListNo that the bulk actions and the
                        ' receipt button read.
                        m_itmX.Tag = Trim(mds.Tables(0).Rows(intLoop).Item("ListNo").ToString)
                        ' Cleared entries get sub-item 1 tag "1", so they cannot stay checked for
                        ' invoicing, clearing or transfer.
                        If blnFlag Then
                            m_itmX.SubItems(1).Tag = "1"
                        Else
                            m_itmX.SubItems(1).Tag = "0"
                        End If
                        ' Sub-item 2 tag marks FreeFlag; ListView1_ItemSelectionChanged and
                        ' ButtonX7_Click refuse rows with it set.
                        m_itmX.SubItems(2).Tag = "0"
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("FreeFlag")) Then
                            If mds.Tables(0).Rows(intLoop).Item("FreeFlag") > 0 Then
                                m_itmX.SubItems(2).Tag = "1"
                            End If
                        End If
                        ' Sub-item 5 tag keeps AppTypeID for the detail dialog opened by
                        ' ButtonX6_Click.
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("AppTypeID")) Then
                            m_itmX.SubItems(5).Tag = Trim(mds.Tables(0).Rows(intLoop).Item("AppTypeID").ToString)
                        Else
                            m_itmX.SubItems(5).Tag = "0"
                        End If

                        ListView1.Items.Add(m_itmX)
                    Next

                    ' Totals row only when the range has entries. Its sums include the opening
                    ' row, so its balance equals the last running balance: with the numbers above,
                    ' charges 600 and payments 350 give -250.
                    m_itmX = New ListViewItem
                    m_itmX.Text = "合计:"
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(Trim(dblSumScore.ToString))
                    m_itmX.SubItems.Add(Trim(dblSumPayFor.ToString))
                    dblRowSumValue = Math.Round(dblSumPayFor - dblSumScore, 2)
                    m_itmX.SubItems.Add(Trim(dblRowSumValue.ToString))
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")
                    m_itmX.SubItems.Add(" ")

                    m_itmX.SubItems(1).Tag = "1"
                    m_itmX.SubItems(5).Tag = "0"
                    m_itmX.UseItemStyleForSubItems = True
                    m_itmX.BackColor = Color.MistyRose
                    ListView1.Items.Add(m_itmX)
                End If
            End If
            mds.Clear()
        End If
        ' Reselects the old position only if it still exists after a refresh that returned fewer
        ' rows.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items(intSelIndex).Selected = True
        End If
        UcWaiterFor1.Visible = False
        Exit Sub
L0:
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    ''' <summary>
    ''' Passes the list, title and a filter summary to the print setup; if that form saved a column
    ''' configuration, header sorting is re-read as in Load.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo L0

        Dim wfrmPrint As frmListViewPrintSet

        wfrmPrint = New frmListViewPrintSet
        wfrmPrint.m_objListView = ListView1
        wfrmPrint.m_strReportTitle = Me.Text
        wfrmPrint.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                                        ", 状态:" & Trim(ComboBox1.Text) & ", 开票:" & Trim(ComboBox2.Text) & _
                                        ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & _
                                        ", 打印人:" & Trim(main_ParamList.m_strUserName)
        wfrmPrint.ShowDialog()
        If wfrmPrint.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If

        End If
        wfrmPrint.Dispose()
        wfrmPrint = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Choosing a filter only moves focus to the list; the query runs when Button1 is clicked
        ' or Enter is pressed in the search box.
        On Error GoTo L0
        ListView1.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo L0
        ListView1.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Unless long-range search is allowed, a start date before m_datReportServerDay is moved to
    ''' that day, keeping the chosen time of day; the reassignment raises this event again, and the
    ''' new value then passes the check.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo L0
        If Not main_ParamList.m_blnReportFindLongDay Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-click acts as the detail button, only while that button is enabled.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo L0
        If ButtonX6.Enabled = True Then
            Call ButtonX6_Click(sender, e)
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Unchecks at once any row whose sub-item 1 tag is "1", which covers cleared entries and the
    ''' opening and totals rows.
    ''' </summary>
    Private Sub ListView1_ItemChecked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        On Error GoTo L0

        If Trim(e.Item.SubItems(1).Tag) = "1" Then
            e.Item.Checked = False
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Checks every row; locked rows are unchecked again by ListView1_ItemChecked, so only open
    ''' entries stay checked.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        Dim intCount As Integer
        Dim intLoop As Integer
        intCount = Me.ListView1.Items.Count
        If intCount > 0 Then
            For intLoop = 0 To intCount - 1
                If Not Me.ListView1.Items.Item(intLoop).Checked Then Me.ListView1.Items.Item(intLoop).Checked = True
            Next
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Inverts each row's check; locked rows stay unchecked for the same reason.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        Dim intCount As Integer
        Dim intLoop As Integer
        intCount = Me.ListView1.Items.Count
        If intCount > 0 Then
            For intLoop = 0 To intCount - 1
                If Not Me.ListView1.Items.Item(intLoop).Checked Then
                    Me.ListView1.Items.Item(intLoop).Checked = True
                Else
                    Me.ListView1.Items.Item(intLoop).Checked = False
                End If
            Next
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Width 1200 on working areas wider than 1200 pixels, else 1024; errors after
    ''' InitializeComponent are cleared.
    ''' </summary>
    Public Sub New()

        On Error GoTo L0
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Dim rect As Rectangle = Screen.PrimaryScreen.WorkingArea
        If rect.Width > 1200 Then
            Me.Width = 1200
        Else
            Me.Width = 1024
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens details for the selected row's order number (sub-item 9), only when it is longer than
    ''' 10 characters, so summary rows and short numbers are ignored. Department "客房" (sub-item 13)
    ''' opens the order consumption view; any other department opens frmConsumeBillItemList with the
    ''' AppTypeID from sub-item 5's tag.
    ''' </summary>
    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo L1
        If Me.ListView1.Items.Count > 0 AndAlso Me.ListView1.SelectedItems.Count > 0 Then
            Dim strOrderNo As String = Trim(Me.ListView1.SelectedItems.Item(0).SubItems(9).Text)
            If strOrderNo.Length > 10 Then
                Dim flagIsRoom As Boolean = False
                If Trim(Me.ListView1.SelectedItems.Item(0).SubItems(13).Text) = "客房" Then flagIsRoom = True
                If flagIsRoom Then
                    If ShowOrderConsume(strOrderNo, "0", False, False, Nothing, False) Then
                    End If
                Else
                    Dim wfrmShowItem As frmConsumeBillItemList
                    wfrmShowItem = New frmConsumeBillItemList
                    wfrmShowItem.m_intBillType = 0
                    wfrmShowItem.m_strOrderNo = strOrderNo
                    wfrmShowItem.m_strRemarks = "协议客户账目明细"
                    wfrmShowItem.m_intAppTypeID = main_ParamList.StringToLong(Me.ListView1.SelectedItems.Item(0).SubItems(5).Tag)
                    wfrmShowItem.ShowDialog()

                    wfrmShowItem.Dispose()
                    wfrmShowItem = Nothing
                End If

            End If
        End If
        Exit Sub
L1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Marks checked, not-yet-invoiced entries as invoiced and stamps them with the database server
    ''' time. Index 0 and the last row are skipped as the opening and totals rows, so fewer than
    ''' three rows means there is nothing to mark.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo L0
        Dim blnRun As Boolean
        Dim intCount As Integer
        Dim intLoop As Integer
        Dim strList As String
        Dim strInfo As String
        If ListView1.Items.Count > 2 Then
            strList = ""
            intCount = ListView1.Items.Count
            For intLoop = 1 To intCount - 2
                blnRun = ListView1.Items(intLoop).Checked
                If blnRun Then
                    If Trim(ListView1.Items(intLoop).SubItems(7).Text) = "" Then
                        strList = strList & "," & Trim(ListView1.Items(intLoop).Tag)
                    End If
                End If
            Next
            If strList.Length > 0 Then
                strInfo = "确实要设置选择的账目为已开票吗？"
                If MsgBox(strInfo, vbYesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    ' The leading comma is dropped and each remaining comma becomes an OR: keys
                    ' 11,12,15 give WHERE ListNo=11 OR ListNo=12 OR ListNo=15.
                    strList = Mid(strList, 2)
                    strList = Replace(strList, ",", " OR ListNo=")
                    sqlstr = "UPDATE TR_Custom_Dubt_List SET InvoiceFlag=1,InvoiceTime=GETDATE() WHERE ListNo=" & strList
                    If RunCommSql(sqlstr, True, False, False) Then
                        ' The log entry and refresh happen only after the update succeeds.
                        WriteUsedInform("设置账目已开票,协议客户:" & Trim(m_strCustomNo) & "|" & Trim(m_strCustomName))
                        Call RefreshRoomChangeList()
                    End If

                End If
            End If
        End If


        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter in the search box refreshes, only while the search button is enabled.
    ''' </summary>
    Private Sub TextBox1_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter AndAlso Button1.Enabled = True Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit dialog in mode 0 for this customer with no entries preselected; the list is
    ''' reloaded only if the dialog reports a change.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo L0
        Dim wfrmMod As New frmCustomDubtEdit
        wfrmMod.m_intDoTypeID = 0
        wfrmMod.m_strCListNo = Me.m_strBListNo
        wfrmMod.m_strCustomNo = Me.m_strCustomNo
        wfrmMod.m_strCustomName = Me.m_strCustomName
        wfrmMod.m_strBListNos = ""
        wfrmMod.ShowDialog()
        If wfrmMod.m_blnUpdateFlag Then
            RefreshRoomChangeList()
        End If
        wfrmMod.Dispose()
        wfrmMod = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same flow as ButtonX3_Click, with the dialog in mode 1.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        Dim wfrmMod As New frmCustomDubtEdit
        wfrmMod.m_intDoTypeID = 1
        wfrmMod.m_strCListNo = Me.m_strBListNo
        wfrmMod.m_strCustomNo = Me.m_strCustomNo
        wfrmMod.m_strCustomName = Me.m_strCustomName
        wfrmMod.m_strBListNos = ""
        wfrmMod.ShowDialog()
        If wfrmMod.m_blnUpdateFlag Then
            RefreshRoomChangeList()
        End If
        wfrmMod.Dispose()
        wfrmMod = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Collects the keys of checked data rows and opens the edit dialog in mode 2 with them. The
    ''' leading comma is kept in m_strBListNos, for example ",11,12". A toast asks for a selection
    ''' when no row is checked.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo L0
        Dim blnRun As Boolean
        Dim intCount As Integer
        Dim intLoop As Integer
        Dim strList As String
        Dim strInfo As String
        If ListView1.Items.Count > 2 Then
            strList = ""
            intCount = ListView1.Items.Count
            For intLoop = 1 To intCount - 2
                blnRun = ListView1.Items(intLoop).Checked
                If blnRun Then
                    strList = strList & "," & Trim(ListView1.Items(intLoop).Tag)
                End If
            Next
            If strList.Length > 0 Then
                Dim wfrmMod As New frmCustomDubtEdit
                wfrmMod.m_intDoTypeID = 2
                wfrmMod.m_strCListNo = Me.m_strBListNo
                wfrmMod.m_strCustomNo = Me.m_strCustomNo
                wfrmMod.m_strCustomName = Me.m_strCustomName
                wfrmMod.m_strBListNos = strList
                wfrmMod.ShowDialog()
                If wfrmMod.m_blnUpdateFlag Then
                    RefreshRoomChangeList()
                End If
                wfrmMod.Dispose()
                wfrmMod = Nothing
            Else
                ShowTostMessage(Me, "请选择要清帐的项目(勾选)！", 2000, True)
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows frmRPTCustomPay for the selected entry. It requires a non-zero key, no FreeFlag and a
    ''' non-blank payment amount, largely the conditions ListView1_ItemSelectionChanged uses to
    ''' enable this button.
    ''' </summary>
    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        On Error GoTo L0
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            Dim blnMain As Boolean = False
            Dim strListNo As String
            Dim wfrmShow As frmRPTCustomPay
            strListNo = Trim(Me.ListView1.SelectedItems.Item(0).Tag)
            If Trim(strListNo) = "" Then strListNo = "0"
            If Trim(strListNo) = "0" Then Exit Sub
            If Trim(Me.ListView1.SelectedItems.Item(0).SubItems(2).Tag) = "1" Then blnMain = True
            If blnMain Then Exit Sub
            If Trim(Me.ListView1.SelectedItems.Item(0).SubItems(4).Text) = "" Then Exit Sub
            wfrmShow = New frmRPTCustomPay
            wfrmShow.m_strListNo = Trim(strListNo)
            wfrmShow.ShowDialog()
            wfrmShow.Dispose()
            wfrmShow = Nothing
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enables ButtonX7 only for an entry with a key, no FreeFlag and a payment amount that is
    ''' neither blank nor "0"; summary rows carry no item Tag and fail the first test.
    ''' </summary>
    Private Sub ListView1_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView1.ItemSelectionChanged
        On Error GoTo L0
        If Trim(e.Item.Tag) = "" Or Trim(e.Item.Tag) = "0" Then
            ButtonX7.Enabled = False
            Exit Sub
        End If
        If Trim(e.Item.SubItems(2).Tag) = "1" Then
            ButtonX7.Enabled = False
            Exit Sub
        End If
        If Trim(e.Item.SubItems(4).Text) = "" Or Trim(e.Item.SubItems(4).Text) = "0" Then
            ButtonX7.Enabled = False
            Exit Sub
        End If
        ButtonX7.Enabled = True
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Transfers the checked data rows to another customer picked in frmCustomSelList, through the
    ''' stored procedure TR_CustomDubtSendOther. The procedure receives the source key, the target
    ''' key and the entry keys as one quoted comma list. At most 50 entries are allowed per call;
    ''' more shows a message and stops before the picker opens.
    ''' </summary>
    Private Sub ButtonX8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX8.Click
        On Error GoTo L0
        Dim blnRun As Boolean
        Dim intCount As Integer
        Dim intLoop As Integer
        Dim intSel As Integer
        Dim strList As String
        Dim strInfo As String
        Dim dblScoreValue, dblScoreValueItem, dblPayForValue, dblPayForValueItem As Double
        If ListView1.Items.Count > 2 Then
            strList = ""
            dblScoreValue = 0
            dblPayForValue = 0
            intSel = 0
            intCount = ListView1.Items.Count
            For intLoop = 1 To intCount - 2
                blnRun = ListView1.Items(intLoop).Checked
                If blnRun Then
                    strList = strList & "," & Trim(ListView1.Items(intLoop).Tag)
                    ' Charge and payment sums of the checked rows are used only in the log text
                    ' written after a successful transfer.
                    dblScoreValueItem = main_ParamList.StringToDouble(ListView1.Items(intLoop).SubItems(3).Text)
                    dblScoreValue = dblScoreValue + dblScoreValueItem
                    dblPayForValueItem = main_ParamList.StringToDouble(ListView1.Items(intLoop).SubItems(4).Text)
                    dblPayForValue = dblPayForValue + dblPayForValueItem
                    intSel = intSel + 1
                End If
            Next
            If strList.Length > 0 Then
                strList = Mid(strList, 2)
            End If
            If intSel > 50 Then
                MsgBox("每次只能转账50条项目！您选择转账项目" & Trim(intSel.ToString) & "条", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            If strList.Length > 0 Then
                Dim strTargetListNo, strTargetCustomNo, strTargetCustomName As String
                Dim strFromListNo, strFromCustomNo, strFromCustomName As String
                Dim blnSelOK As Boolean
                strTargetListNo = ""
                strTargetCustomNo = ""
                strTargetCustomName = ""
                blnSelOK = True
                strFromListNo = Trim(m_strBListNo)
                strFromCustomNo = Trim(m_strCustomNo)
                strFromCustomName = Trim(m_strCustomName)
                Dim wfrmSelCustom As New frmCustomSelList
                wfrmSelCustom.ShowDialog()
                If wfrmSelCustom.m_blnUpdateFlag Then
                    strTargetCustomNo = Trim(wfrmSelCustom.m_strSelCustomNo)
                    strTargetCustomName = Trim(wfrmSelCustom.m_strSelCustomName)
                    strTargetListNo = Trim(wfrmSelCustom.m_strSelListNo)
                    blnSelOK = True
                Else
                    blnSelOK = False
                End If
                wfrmSelCustom.Dispose()
                wfrmSelCustom = Nothing
                ' Cancelling the picker, or a picked customer without a key (blank becomes "0"),
                ' ends without any change.
                If Not blnSelOK Then Exit Sub
                If Trim(strTargetListNo) = "" Then strTargetListNo = "0"
                If strTargetListNo = "0" Then
                    MsgBox("请选择要转入的客户信息！", MsgBoxStyle.Exclamation, "提示")
                    Exit Sub
                End If
                strInfo = "确实要将选择的账目 由" & strFromCustomNo & "|" & strFromCustomName & " 转入账号:" & strTargetCustomNo & "|" & strTargetCustomName & " 中吗？"
                If MsgBox(strInfo, vbYesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    ' For example, source 5, target 9 and entries 11 and 12 give EXECUTE
                    ' TR_CustomDubtSendOther 5,9,'11,12'.
                    sqlstr = "EXECUTE TR_CustomDubtSendOther " & strFromListNo & "," & strTargetListNo & ",'" & strList & "'"
                    If RunCommSql(sqlstr, True, False, False) Then
                        strInfo = "协议客户转账:" & strFromCustomNo & "|" & strFromCustomName & "=>" & strTargetCustomNo & "|" & strTargetCustomName & "," & _
                                  "转账条数:" & Trim(intSel.ToString) & "," & _
                                  "转账金额:" & Trim(dblScoreValue.ToString) & "," & _
                                  "转账回款:" & Trim(dblPayForValue.ToString)
                        WriteUsedInform(strInfo)
                        Call RefreshRoomChangeList()
                    End If
                End If

            Else
                ShowTostMessage(Me, "请选择要转账的项目(勾选)！", 2000, True)
            End If
        End If


        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
