''' <summary>
''' Queries stock bills of trade type 0 (采购) or 2 (退货) that have CheckFlag above zero for the
''' current chain, inside a date window, and shows them on three tabs: one row per bill, one row per
''' bill item, and one row per item type with summed quantity and value. Each tab ends with a
''' highlighted 合计 row. Load fixes the default window, fills the warehouse and item-type combos,
''' loads only the first tab and marks it with Tag "1". Every other tab loads when it is selected
''' while its Tag is "", and the query button clears all three tags so that each tab is read again.
''' All three queries read the same filter controls: ComboBox1 (warehouse), ComboBox2 (item type),
''' TextBox1 (search text) and TextBox2.Tag (company number). They also share the form-wide sqlstr
''' and mds, so only one query's results are held at a time.
''' </summary>
Public Class frmStockCompanyDubt
    ''' <summary>
    ''' Stays True until Load has finished. The tab-change and combo handlers exit at once while it
    ''' is True, so changes that Load itself makes to the controls start no query and move no focus.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Server date read once in Load. Its date part is the day of the default query window.
    ''' </summary>
    Private m_datServerTime As Date
    ''' <summary>
    ''' Company number given to the constructor. Load copies it into TextBox2.Tag, which is the
    ''' value the queries filter on.
    ''' </summary>
    Private m_strDefCompanyNo As String
    Private m_strDefCompanyName As String
    ''' <summary>
    ''' Only stores the trimmed defaults here. Load writes them into TextBox2, where the
    ''' "number|name" text and the number-only Tag are set together.
    ''' </summary>
    Public Sub New(ByVal p_strCompNo As String, ByVal p_strCompName As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        m_strDefCompanyNo = Trim(p_strCompNo)
        m_strDefCompanyName = Trim(p_strCompName)
    End Sub
    ''' <summary>
    ''' Lets a caller change the company filter on a form that is already open, using the same
    ''' Text/Tag convention as Load. For ("A01", "Acme") it gives Text "A01|Acme" and Tag "A01"; a
    ''' blank number clears both. It does not run a query, so the lists show old data until the
    ''' query button is used.
    ''' </summary>
    Public Sub RefreshNewCompNo(ByVal p_strCompNo As String, ByVal p_strCompName As String)
        If Trim(p_strCompNo).Length > 0 Then
            TextBox2.Text = Trim(p_strCompNo) & "|" & Trim(p_strCompName)
            TextBox2.Tag = Trim(p_strCompNo)
        Else
            TextBox2.Text = ""
            TextBox2.Tag = ""
        End If
    End Sub
    ''' <summary>
    ''' Trims the value and doubles each single quote, so that it can be placed inside a quoted SQL
    ''' literal. For example O'Neil becomes O''Neil, which the database reads back as O'Neil.
    ''' </summary>
    Private Function SqlText(ByVal p_strValue As String) As String
        Return Trim(p_strValue).Replace("'", "''")
    End Function
    Private Sub frmStockCompanyDubt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error makes Load jump to L0, which only clears it. The rest of Load is then skipped,
        ' and m_blnIsFristRefresh stays True, so tab changes and combo changes keep being ignored.
        On Error GoTo L0
        m_datServerTime = GetServerDate()
        Dim l_datHead As Date

        ' Combines the server's calendar day with the time of day of the night-check setting. For
        ' a night-check time of 06:00:00, the window starts at 06:00:00 on the server's current
        ' day.
        l_datHead = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        DateTime1.Value = l_datHead
        ' 23.9999 hours is 23 h 59 min 59.64 s. A 06:00:00 start therefore ends at 05:59:59.64 the
        ' next day, covering one business day that runs from one night check to the next.
        DateTime2.Value = l_datHead.AddHours(23.9999)

        TextBox1.Text = ""
        ' Same Text/Tag rule as RefreshNewCompNo. It is applied from the constructor's stored
        ' defaults because the controls are ready by Load time.
        If Trim(m_strDefCompanyNo).Length > 0 Then
            TextBox2.Text = Trim(m_strDefCompanyNo) & "|" & Trim(m_strDefCompanyName)
            TextBox2.Tag = Trim(m_strDefCompanyNo)
        Else
            TextBox2.Text = ""
            TextBox2.Tag = ""
        End If

        ' Must run before the first refresh, because the refresh reads ComboBox1.Text, and
        ' InitBasicItem sets it to <所有>.
        Call InitBasicItem() '初始化目前


        ' Only the first tab is queried at start. Tag "1" on tab 0 marks it as current, and the
        ' empty tags on tabs 1 and 2 make them load on their first visit.
        Call RefreshStockBill1()
        TabControl1.Tabs(0).Tag = "1"
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""

        ' Runs after the first list is filled. It decides from the report configuration whether
        ' each list's column headers can be clicked to sort.
        Call ReSetListViewOrder()
        ' Cleared last, so events raised by the steps above are still ignored.
        m_blnIsFristRefresh = False
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The Boolean returned by ReadReportConfigSub for each list decides its header style.
    ''' Clickable headers raise ColumnClick, which the handlers below use to sort; Nonclickable
    ''' headers turn that sorting off.
    ''' </summary>
    Private Sub ReSetListViewOrder()

        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView2) = True Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(ListView3) = True Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    ''' <summary>
    ''' Sorts by the clicked column through ListViewSetOrder. Any error is cleared and the list is
    ''' left as it was.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        '点击列头排序
        On Error GoTo L0
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same column sorting for the item-detail list.
    ''' </summary>
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        '点击列头排序
        On Error GoTo L0
        ListViewSetOrder(ListView2, e.Column)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same column sorting for the item-type summary list.
    ''' </summary>
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        '点击列头排序
        On Error GoTo L0
        ListViewSetOrder(ListView3, e.Column)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Keeps the tab control's left and top position and stretches it to the form's right and
    ''' bottom edges. GroupBox1 is then matched to the new width.
    ''' </summary>
    Private Sub frmStockCompanyDubt_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        '改变窗体大小
        On Error GoTo L0
        ' A form narrower than TabControl1.Left would give a negative width. The handler turns any
        ' such error into a silent no-op.
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The group box fills the panel, minus a 2-pixel margin at the bottom. The list is kept 4
    ''' pixels narrower and 10 pixels shorter than the box so it stays inside the border. For a
    ''' panel client area of 800x600 with the box at (0,40), the box becomes 800x558 and the list
    ''' 796x548.
    ''' </summary>
    Private Sub TabControlPanel1_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo L0
        GroupBoxA1.Width = Me.TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = Me.TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same sizing rule for the item-detail tab's box and list.
    ''' </summary>
    Private Sub TabControlPanel2_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo L0
        GroupBoxB1.Width = Me.TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = Me.TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same sizing rule for the item-type summary tab's box and list.
    ''' </summary>
    Private Sub TabControlPanel3_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo L0
        GroupBoxC1.Width = Me.TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = Me.TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2
        ListView3.Width = GroupBoxC1.Width - 4
        ListView3.Height = GroupBoxC1.Height - 10
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Queries the newly selected tab only when its Tag is "". Nothing in this form sets a tag back
    ''' to "1" after Load. So tabs 1 and 2 are read again on every visit, and tab 0 is read again on
    ''' every visit once the query button has cleared its tag.
    ''' </summary>
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        '定位菜单
        On Error GoTo L0
        ' Load selects and fills tab 0 itself, so a tab change raised during Load must not start a
        ' second query.
        If m_blnIsFristRefresh = True Then Exit Sub
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshStockBill1()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshStockBill2()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshStockBill3()
                End If
        End Select
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the warehouse combo (ComboBox1) and the item-type combo (ComboBox2) from a single
    ''' query. &lt;所有&gt; is the first entry in each and means "no filter". If the query fails, the
    ''' combos keep only &lt;所有&gt;, and the error is cleared before the two Text assignments run.
    ''' </summary>
    Private Sub InitBasicItem()
        Dim l_intMRID As Integer
        Dim l_intLoop As Integer
        Dim l_intCount As Integer
        On Error GoTo L0
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ' Each SELECT tags its rows with a constant MRID: 1 for warehouse names from
        ' TR_Basic_Item, 2 for item types from TR_Item_Type with SysFlag 0. The loop uses that tag
        ' to send each name to the right combo.
        sqlstr = "SELECT 1 AS MRID,Item_Name FROM TR_Basic_Item"
        sqlstr = sqlstr & " WHERE Item_Type='仓库名称'"
        ' Rows with an empty Chain_No are included along with the current chain's rows, so entries
        ' shared by every chain are offered too.
        sqlstr = sqlstr & " AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " UNION SELECT 2 AS MRID,Item_Type AS Item_Name FROM TR_Item_Type"
        sqlstr = sqlstr & " WHERE SysFlag=0"
        sqlstr = sqlstr & " AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        ' Sorting by MRID and then by name keeps each combo's entries in alphabetical order. UNION
        ' also drops rows that repeat the same MRID and name.
        sqlstr = sqlstr & " ORDER BY MRID,Item_Name ASC"

        ' mds is shared by every query in this form, so its old contents are dropped before it is
        ' replaced.
        If Not mds Is Nothing Then
            mds.Clear()
        End If


        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_intCount = mds.Tables(0).Rows.Count
                If l_intCount > 0 Then
                    For l_intLoop = 0 To l_intCount - 1 Step 1
                        ' A null MRID becomes 0, which matches neither branch, so that row is
                        ' skipped.
                        If Not IsDBNull(mds.Tables(0).Rows(l_intLoop).Item("MRID")) Then
                            l_intMRID = CInt(mds.Tables(0).Rows(l_intLoop).Item("MRID"))
                        Else
                            l_intMRID = 0
                        End If
                        If l_intMRID = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(l_intLoop).Item("Item_Name")) Then
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(l_intLoop).Item("Item_Name")))
                            End If
                        ElseIf l_intMRID = 2 Then
                            If Not IsDBNull(mds.Tables(0).Rows(l_intLoop).Item("Item_Name")) Then
                                ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(l_intLoop).Item("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            ' The combos now hold their own copies of the names, so the shared dataset can be
            ' cleared.
            mds.Clear()
        End If

        ' Setting Text to <所有> selects the "all" entry. The refresh methods map it back to an
        ' empty filter.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds the bill-level list, one row per bill header. Filters: trade type 0, 2 or null;
    ''' CheckFlag above zero; current chain; TradeTime within both picker values, including their
    ''' times. Warehouse, company and search text are added only when they are set. Afterwards a 合计
    ''' row with the bill count and the column sums is appended, and the previously selected row
    ''' position is selected again.
    ''' </summary>
    Private Sub RefreshStockBill1()
        '刷新记录
        On Error GoTo L0

        Dim l_datTmp As DateTime
        Dim l_intSelIndex As Integer
        Dim l_dblINTotalCount As Double
        Dim l_dblINTotalValue As Double
        Dim l_dblOutCount As Double
        Dim l_curOutMoney As Double

        Dim l_listItem As ListViewItem
        Dim l_strBillState As String
        Dim l_strStockName As String
        Dim l_strCompNo As String
        Dim l_lngRowCount As Long
        Dim l_lngRowLop As Long

        ' The selection is remembered by position, not by bill number. After the data changes, the
        ' same index may point to a different bill; with no selection, the first row is chosen
        ' afterwards.
        l_intSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            l_intSelIndex = ListView1.SelectedItems(0).Index
        End If

        l_dblINTotalCount = 0
        l_dblINTotalValue = 0
        l_curOutMoney = 0
        l_dblOutCount = 0

        ListView1.Items.Clear()

        l_strStockName = Trim(ComboBox1.Text)
        l_strCompNo = Trim(TextBox2.Tag)
        ' <所有> means no warehouse filter, so it becomes "" and the condition below is left out of
        ' the query.
        If l_strStockName = "<所有>" Then l_strStockName = ""

        sqlstr = "Select a.* From TR_Stock_Bill a WHERE (a.TradeType=0 Or a.TradeType=2 Or a.TradeType Is Null) AND a.CheckFlag>0"
        ' Both bounds are inclusive and carry full seconds, so a bill dated exactly at the
        ' window's start or end is included.
        sqlstr = sqlstr & " And a.TradeTime>='" & Trim(DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        sqlstr = sqlstr & " And a.TradeTime<='" & Trim(DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        sqlstr = sqlstr & " And a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If l_strStockName <> "" And l_strStockName <> "<所有>" Then
            sqlstr = sqlstr & " And a.StockName='" & SqlText(l_strStockName) & "'"
        End If
        ' TextBox2.Tag holds the company number alone; the "number|name" text in TextBox2.Text is
        ' only for display.
        If l_strCompNo.Length > 0 Then
            sqlstr = sqlstr & " And a.InCompNo='" & SqlText(l_strCompNo) & "'"
        End If
        ' Bill_No and OrderNo are matched by suffix ('%' only before the text), while Remarks is
        ' matched anywhere. Searching "123" finds bill B0123 but not B1234; a remark containing
        ' "123" at any position matches.
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.Bill_No Like '%" & SqlText(TextBox1.Text) & "'"
            sqlstr = sqlstr & " Or a.OrderNo Like '%" & SqlText(TextBox1.Text) & "'"
            sqlstr = sqlstr & " Or a.Remarks Like '%" & SqlText(TextBox1.Text) & "%')"
        End If

        ' Sorting by bill number gives a stable order; clicking a header may re-sort it later.
        sqlstr = sqlstr & " Order By a.Bill_No ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngRowCount = mds.Tables(0).Rows.Count
                If l_lngRowCount > 0 Then
                    ' The count is reduced by one to serve as the inclusive upper bound of the
                    ' loop. The total row adds one back to show the real number of bills.
                    l_lngRowCount = l_lngRowCount - 1

                    For l_lngRowLop = 0 To l_lngRowCount Step 1
                        l_listItem = New ListViewItem
                        ' Null fields are shown as a single space, so that every row keeps the
                        ' same number of sub-items and each value stays under its own column
                        ' header.
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("Bill_No")) Then
                            l_listItem.Text = (mds.Tables(0).Rows(l_lngRowLop).Item("Bill_No").ToString)
                        Else
                            l_listItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("TradeMan")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("TradeMan").ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("TradeTime")) Then
                            l_datTmp = CDate(mds.Tables(0).Rows(l_lngRowLop).Item("TradeTime"))
                            l_listItem.SubItems.Add(Trim(l_datTmp.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        ' Codes are shown as labels: 0 采购, 1 出库, 2 退货, 3 退库, and anything else
                        ' blank. A null TradeType, which the query admits, also gives a blank
                        ' cell.
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("TradeType")) Then
                            If mds.Tables(0).Rows(l_lngRowLop).Item("TradeType") = 0 Then
                                l_listItem.SubItems.Add("采购")
                            ElseIf mds.Tables(0).Rows(l_lngRowLop).Item("TradeType") = 1 Then
                                l_listItem.SubItems.Add("出库")
                            ElseIf mds.Tables(0).Rows(l_lngRowLop).Item("TradeType") = 2 Then
                                l_listItem.SubItems.Add("退货")
                            ElseIf mds.Tables(0).Rows(l_lngRowLop).Item("TradeType") = 3 Then
                                l_listItem.SubItems.Add("退库")
                            Else
                                l_listItem.SubItems.Add(" ")
                            End If
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        ' Starts as 未审 and becomes 已审 when CheckFlag is above zero. With this
                        ' query's CheckFlag>0 condition, every row that is returned shows 已审.
                        l_strBillState = "未审"
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("CheckFlag")) Then
                            If mds.Tables(0).Rows(l_lngRowLop).Item("CheckFlag") > 0 Then
                                l_strBillState = "已审"
                            End If
                        End If
                        l_listItem.SubItems.Add(l_strBillState)
                        ' l_strBillState is reused to build the company cell as "number|name". A
                        ' null name leaves just the number; a null number with a name gives
                        ' "|name".
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("InCompNo")) Then
                            l_strBillState = Trim(mds.Tables(0).Rows(l_lngRowLop).Item("InCompNo"))
                        Else
                            l_strBillState = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("InCompName")) Then
                            l_strBillState = l_strBillState & "|" & Trim(mds.Tables(0).Rows(l_lngRowLop).Item("InCompName"))
                        End If
                        l_listItem.SubItems.Add(l_strBillState)
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("InBuyer")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("InBuyer").ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("StockName")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("StockName").ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        ' Only non-null quantities are added to the total. The Object value is
                        ' added to the Double through late binding, so a non-numeric value raises
                        ' an error that ends the refresh at L0.
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("ItemCount")) Then
                            l_dblINTotalCount = l_dblINTotalCount + mds.Tables(0).Rows(l_lngRowLop).Item("ItemCount")
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("ItemCount").ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        ' Value total is built the same way as the quantity total, from non-null
                        ' ItemValue only.
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("ItemValue")) Then
                            l_dblINTotalValue = l_dblINTotalValue + mds.Tables(0).Rows(l_lngRowLop).Item("ItemValue")
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("ItemValue").ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("Remarks")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("Remarks")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("OrderNo")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("OrderNo").ToString))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(l_listItem)
                    Next

                    ' The total row must line up with the twelve columns. The bill count goes
                    ' under TradeMan, quantity and value go under their own columns, and the rest
                    ' are blank. For two bills with quantities 3 and 4.5 and values 10 and 20.25,
                    ' it shows "2 条", "7.50" and "30.25".
                    l_listItem = New ListViewItem
                    l_listItem.Text = "合计:"
                    l_listItem.SubItems.Add(Trim((l_lngRowCount + 1).ToString) & " 条")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(l_dblINTotalCount.ToString("F2"))
                    l_listItem.SubItems.Add(l_dblINTotalValue.ToString("F2"))
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    ' Data rows in this list get no Tag, so the "0" tag sets the total row apart
                    ' from them.
                    l_listItem.Tag = "0"
                    l_listItem.BackColor = Color.NavajoWhite
                    ' With this set, the NavajoWhite background of the item colours the whole row,
                    ' sub-items included.
                    l_listItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(l_listItem)
                End If
            End If
            mds.Clear()
        End If

        ' The old index is selected again only if it still exists. An empty result selects
        ' nothing, and a shorter list leaves nothing selected.
        If ListView1.Items.Count > l_intSelIndex Then
            ListView1.Items(l_intSelIndex).Selected = True
        End If
        Exit Sub
' An error partway through leaves the list showing only the rows added so far, with no total row.
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds the item-detail list by joining bill items (a) to their audited bill headers (b), one
    ''' row per item line. On top of the bill tab's filters, it can filter by item type and searches
    ''' item fields instead of bill fields. Unlike the bill tab, it leaves out bills whose TradeType
    ''' is null.
    ''' </summary>
    Private Sub RefreshStockBill2()
        '刷新记录
        On Error GoTo L0


        Dim l_datTmp As DateTime
        Dim l_intSelIndex As Integer
        Dim l_dblINTotalCount As Double
        Dim l_dblINTotalValue As Double
        Dim l_curOutPrice As Double
        Dim l_dblOutCount As Double
        Dim l_curOutMoney As Double

        Dim l_listItem As ListViewItem
        Dim l_strStockName As String
        Dim l_strItemType As String
        Dim l_strCompNo As String
        Dim l_lngRowCount As Long
        Dim l_lngRowLop As Long

        l_intSelIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            l_intSelIndex = ListView2.SelectedItems(0).Index
        End If

        l_dblINTotalCount = 0
        l_dblINTotalValue = 0

        ListView2.Items.Clear()

        l_strStockName = Trim(ComboBox1.Text)
        l_strItemType = Trim(ComboBox2.Text)
        l_strCompNo = Trim(TextBox2.Tag)
        If l_strStockName = "<所有>" Then l_strStockName = ""
        If l_strItemType = "<所有>" Then l_strItemType = ""

        sqlstr = "Select a.Bill_No,b.TradeTime,a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Type,b.InBuyer,b.StockName,b.InCompNo,b.InCompName,Round(a.Item_Price,2)As Item_Price,"
        sqlstr = sqlstr & "a.Item_CountIn As SumCount,a.Item_ValueIn As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No And b.CheckFlag>0 And (b.TradeType=0 Or b.TradeType=2) AND b.CheckFlag>0 And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Only the dates of the pickers are used here, so the window runs from 00:00:00 on
        ' DateTime1's day to 23:59:59 on DateTime2's day. For a 06:00 to next-day 05:59 window,
        ' that gives the whole of both days, which is wider than the bill tab's window.
        sqlstr = sqlstr & " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If l_strStockName <> "" And l_strStockName <> "<所有>" Then
            sqlstr = sqlstr & " And b.StockName='" & SqlText(l_strStockName) & "'"
        End If
        ' An empty value, including <所有> mapped above, leaves the item-type condition out.
        If l_strItemType.Length > 0 Then
            sqlstr = sqlstr & " And a.Item_Type='" & SqlText(l_strItemType) & "'"
        End If
        If l_strCompNo.Length > 0 Then
            sqlstr = sqlstr & " And b.InCompNo='" & SqlText(l_strCompNo) & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            ' Item number and item type must equal the search text exactly, while the spelling
            ' code and the name only need to contain it.
            sqlstr = sqlstr & " And (a.Item_No='" & SqlText(TextBox1.Text) & "' Or a.Item_Type='" & SqlText(TextBox1.Text) & "'"
            sqlstr = sqlstr & " Or a.Item_Spell Like '%" & SqlText(TextBox1.Text) & "%' Or a.Item_Name Like '%" & SqlText(TextBox1.Text) & "%')"
        End If

        ' Lines of one bill stay together, grouped by type and then by item number within the
        ' bill.
        sqlstr = sqlstr & " Order By a.Bill_No,a.Item_Type,a.Item_No ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngRowCount = mds.Tables(0).Rows.Count
                If l_lngRowCount > 0 Then
                    l_lngRowCount = l_lngRowCount - 1

                    For l_lngRowLop = 0 To l_lngRowCount Step 1
                        l_listItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("Bill_No")) Then
                            l_listItem.Text = CStr(mds.Tables(0).Rows(l_lngRowLop).Item("Bill_No"))
                        Else
                            l_listItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("TradeTime")) Then
                            l_datTmp = CDate(mds.Tables(0).Rows(l_lngRowLop).Item("TradeTime"))
                            l_listItem.SubItems.Add(l_datTmp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("Item_No")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("Item_No")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Name")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Name")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Type")) Then
                            ' l_strItemType is reused for each row's type and later for its
                            ' company text. The filter value it held is no longer needed once the
                            ' query string is built.
                            l_strItemType = Trim(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Type"))
                        Else
                            l_strItemType = " "
                        End If
                        l_listItem.SubItems.Add(l_strItemType)
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Unite")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Unite")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("SumCount")) Then
                            l_dblOutCount = CDbl(mds.Tables(0).Rows(l_lngRowLop).Item("SumCount"))
                        Else
                            l_dblOutCount = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("SumValue")) Then
                            l_curOutMoney = CDbl(mds.Tables(0).Rows(l_lngRowLop).Item("SumValue"))
                        Else
                            l_curOutMoney = 0
                        End If
                        ' Price comes from the query already rounded to 2 decimals by Round.
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Price")) Then
                            l_curOutPrice = CDbl(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Price"))
                        Else
                            l_curOutPrice = 0
                        End If
                        ' A zero price, quantity or value is shown as a blank cell. Leaving zeros
                        ' out of the running totals does not change those totals.
                        If l_curOutPrice = 0 Then
                            l_listItem.SubItems.Add(" ")
                        Else
                            l_listItem.SubItems.Add(Trim(l_curOutPrice.ToString))
                        End If
                        If l_dblOutCount = 0 Then
                            l_listItem.SubItems.Add(" ")
                        Else
                            l_dblINTotalCount = l_dblINTotalCount + l_dblOutCount
                            l_listItem.SubItems.Add(Trim(l_dblOutCount.ToString))
                        End If
                        If l_curOutMoney = 0 Then
                            l_listItem.SubItems.Add(" ")
                        Else
                            l_dblINTotalValue = l_dblINTotalValue + l_curOutMoney
                            l_listItem.SubItems.Add(Trim(l_curOutMoney.ToString))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("InBuyer")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("InBuyer")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("StockName")) Then
                            l_listItem.SubItems.Add(Trim(mds.Tables(0).Rows(l_lngRowLop).Item("StockName")))
                        Else
                            l_listItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("InCompNo")) Then
                            l_strItemType = Trim(mds.Tables(0).Rows(l_lngRowLop).Item("InCompNo"))
                        Else
                            l_strItemType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("InCompName")) Then
                            l_strItemType = l_strItemType & "|" & Trim(mds.Tables(0).Rows(l_lngRowLop).Item("InCompName"))
                        End If
                        ' When both company fields are empty strings, the cell would read just
                        ' "|", so it is blanked instead.
                        If Trim(l_strItemType) = "|" Then l_strItemType = " "
                        l_listItem.SubItems.Add(l_strItemType)
                        ListView2.Items.Add(l_listItem)
                    Next

                    ' Eleven sub-items after the text give the twelve columns of this list. The
                    ' line count goes under TradeTime, and the sums go under the quantity and
                    ' value columns.
                    l_listItem = New ListViewItem
                    l_listItem.Text = "合计:"
                    l_listItem.SubItems.Add(Trim((l_lngRowCount + 1).ToString) & " 条")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(l_dblINTotalCount.ToString("F2"))
                    l_listItem.SubItems.Add(l_dblINTotalValue.ToString("F2"))
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")
                    l_listItem.SubItems.Add(" ")

                    l_listItem.BackColor = Color.NavajoWhite
                    l_listItem.UseItemStyleForSubItems = True
                    ListView2.Items.Add(l_listItem)
                End If
            End If
            mds.Clear()
        End If

        ' Restores the remembered row position, as in the bill list.
        If ListView2.Items.Count > l_intSelIndex Then
            ListView2.Items(l_intSelIndex).Selected = True
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the per-item-type summary, one row per Item_Type, with quantity and value summed over
    ''' the same join and filters as the item-detail tab. The rows are followed by a 合计 row with
    ''' grand totals.
    ''' </summary>
    Private Sub RefreshStockBill3()
        '刷新记录
        On Error GoTo L0


        Dim l_intSelIndex As Integer
        Dim l_dblINTotalCount As Double
        Dim l_dblINTotalValue As Double
        Dim l_curOutPrice As Double
        Dim l_dblOutCount As Double
        Dim l_curOutMoney As Double

        Dim l_listItem As ListViewItem
        Dim l_strStockName As String
        Dim l_strItemType As String
        Dim l_strCompNo As String
        Dim l_lngRowCount As Long
        Dim l_lngRowLop As Long

        l_intSelIndex = 0
        If ListView3.SelectedItems.Count > 0 Then
            l_intSelIndex = ListView3.SelectedItems(0).Index
        End If

        l_dblINTotalCount = 0
        l_dblINTotalValue = 0

        ListView3.Items.Clear()

        l_strStockName = Trim(ComboBox1.Text)
        l_strItemType = Trim(ComboBox2.Text)
        l_strCompNo = Trim(TextBox2.Tag)
        If l_strStockName = "<所有>" Then l_strStockName = ""
        If l_strItemType = "<所有>" Then l_strItemType = ""

        sqlstr = "Select a.Item_Type,"
        sqlstr = sqlstr & "Sum(a.Item_CountIn)As SumCount,Sum(a.Item_ValueIn)As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No And b.CheckFlag>0 And (b.TradeType=0 Or b.TradeType=2) AND b.CheckFlag>0 And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If l_strStockName <> "" And l_strStockName <> "<所有>" Then
            sqlstr = sqlstr & " And b.StockName='" & SqlText(l_strStockName) & "'"
        End If
        If l_strItemType.Length > 0 Then
            sqlstr = sqlstr & " And a.Item_Type='" & SqlText(l_strItemType) & "'"
        End If
        If l_strCompNo.Length > 0 Then
            sqlstr = sqlstr & " And b.InCompNo='" & SqlText(l_strCompNo) & "'"
        End If
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.Item_No='" & SqlText(TextBox1.Text) & "' Or a.Item_Type='" & SqlText(TextBox1.Text) & "'"
            sqlstr = sqlstr & " Or a.Item_Spell Like '%" & SqlText(TextBox1.Text) & "%' Or a.Item_Name Like '%" & SqlText(TextBox1.Text) & "%')"
        End If

        ' Grouping by Item_Type makes each type a single row. A type whose items all have null
        ' sums gets null SumCount and SumValue, which are shown as blanks.
        sqlstr = sqlstr & " Group By a.Item_Type Order By a.Item_Type ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l_lngRowCount = mds.Tables(0).Rows.Count
                If l_lngRowCount > 0 Then
                    l_lngRowCount = l_lngRowCount - 1

                    For l_lngRowLop = 0 To l_lngRowCount Step 1
                        l_listItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Type")) Then
                            ' A null Item_Type still forms its own group, and it is shown here as
                            ' a blank name.
                            l_listItem.Text = CStr(mds.Tables(0).Rows(l_lngRowLop).Item("Item_Type"))
                        Else
                            l_listItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("SumCount")) Then
                            l_dblOutCount = CDbl(mds.Tables(0).Rows(l_lngRowLop).Item("SumCount"))
                        Else
                            l_dblOutCount = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(l_lngRowLop).Item("SumValue")) Then
                            l_curOutMoney = CDbl(mds.Tables(0).Rows(l_lngRowLop).Item("SumValue"))
                        Else
                            l_curOutMoney = 0
                        End If
                        If l_dblOutCount = 0 Then
                            l_curOutPrice = 0
                        Else
                            l_curOutPrice = System.Math.Round(l_curOutMoney / l_dblOutCount, 2)
                        End If

                        If l_dblOutCount = 0 Then
                            l_listItem.SubItems.Add(" ")
                        Else
                            l_dblINTotalCount = l_dblINTotalCount + l_dblOutCount
                            l_listItem.SubItems.Add(Trim(l_dblOutCount.ToString))
                        End If
                        If l_curOutMoney = 0 Then
                            l_listItem.SubItems.Add(" ")
                        Else
                            l_dblINTotalValue = l_dblINTotalValue + l_curOutMoney
                            l_listItem.SubItems.Add(Trim(l_curOutMoney.ToString))
                        End If
                        ListView3.Items.Add(l_listItem)
                    Next

                    ' Three cells (label, quantity total, value total) match the three columns of
                    ' this list. For types with sums 5/12.5 and 3/7.5, it shows 8.00 and 20.00.
                    l_listItem = New ListViewItem
                    l_listItem.Text = "合计:"
                    l_listItem.SubItems.Add(l_dblINTotalCount.ToString("F2"))
                    l_listItem.SubItems.Add(l_dblINTotalValue.ToString("F2"))

                    l_listItem.BackColor = Color.NavajoWhite
                    l_listItem.UseItemStyleForSubItems = True
                    ListView3.Items.Add(l_listItem)
                End If
            End If
            mds.Clear()
        End If

        ' Restores the remembered row position, as in the other two lists.
        If ListView3.Items.Count > l_intSelIndex Then
            ListView3.Items(l_intSelIndex).Selected = True
        End If
        Exit Sub
L0:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Marks every tab as needing a new query, then queries only the visible one. The other tabs
    ''' are read when they are next selected, so all three always follow the current filter values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '查 询
        On Error GoTo L0
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        ' Each tag was just cleared, so the check inside each case is always true here.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    Call RefreshStockBill1()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    Call RefreshStockBill2()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    Call RefreshStockBill3()
                End If
        End Select
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '关 闭
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the print settings dialog for the visible tab's list. The tab caption is the report
    ''' title, and the subtitle records the date window, warehouse, type, search text, user and
    ''' print time.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '打 印
        On Error GoTo L0

        Dim frmPrintSet As New frmListViewPrintSet
        With frmPrintSet
            ' The subtitle shows the picker values with their times. The item tabs actually query
            ' whole days, so their printed window can differ from what those tabs queried.
            .m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 仓库:" & Trim(ComboBox1.Text) & ",类型:" & Trim(ComboBox2.Text) & ", 查找:" & Trim(TextBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & CStr(Now)
        End With
        Select Case TabControl1.SelectedTabIndex
            Case 0
                frmPrintSet.m_objListView = ListView1
                frmPrintSet.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 1
                frmPrintSet.m_objListView = ListView2
                frmPrintSet.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 2
                frmPrintSet.m_objListView = ListView3
                frmPrintSet.m_strReportTitle = TabControl1.SelectedTab.Text
            Case Else
                Exit Sub
        End Select

        frmPrintSet.ShowDialog()

        ' When the dialog reports that the configuration was saved, the configuration is read
        ' again, so the list's header clickability follows the new setting.
        If frmPrintSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(frmPrintSet.m_objListView) = True Then
                frmPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                frmPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        ' The dialog is disposed only here, on the normal path after it closes.
        frmPrintSet.Dispose()
        frmPrintSet = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' A new warehouse or item type does not start a query by itself. Focus moves to the search
    ''' box, where pressing Enter runs the query.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo L0
        If m_blnIsFristRefresh = True Then Exit Sub
        TextBox1.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same path as the query button, so all tabs are marked stale
    ''' and the visible one is read again.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        '调用查询
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' When the long-range setting is off, the start date cannot go earlier than
    ''' m_datReportServerDay. An earlier pick is moved to that day and keeps its time of day; for
    ''' example, picking three days before it at 06:00 becomes 06:00 on that day.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        '操作时间设置
        On Error GoTo L0
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the company picker with the current company number preselected. Clearing the selection
    ''' is allowed.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        '选择单位
        On Error GoTo L0

        Dim frmStockComp As New frmStockCompanySel
        frmStockComp.m_blnCanSelClear = True
        frmStockComp.m_strSelCompNo = Trim(CStr(TextBox2.Tag))
        frmStockComp.ShowDialog()
        ' Nothing changes unless the picker reports an update. An empty selection removes the
        ' company filter; any other selection sets the display text and the number-only Tag. No
        ' query runs until the query button is used.
        If frmStockComp.m_blnUpdateFlag = True Then
            If frmStockComp.m_strSelCompNo = "" Then
                TextBox2.Text = ""
                TextBox2.Tag = ""
            Else
                TextBox2.Text = frmStockComp.m_strSelCompNo & "|" & frmStockComp.m_strSelCompName
                TextBox2.Tag = Trim(frmStockComp.m_strSelCompNo)
            End If
        End If

        frmStockComp.Dispose()
        frmStockComp = Nothing
        TextBox1.Focus()
        Exit Sub
L0:
        ' The error path also disposes the picker, so it is released even if reading its fields
        ' fails.
        frmStockComp.Dispose()
        frmStockComp = Nothing
        Err.Clear()
    End Sub
End Class
