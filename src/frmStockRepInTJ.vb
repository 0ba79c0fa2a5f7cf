' Shows a five-tab report of stock bills with trade type 0 or 2, plus a null type on the first
' tab. One shared set of filter controls drives every tab: a start and end time, warehouse, item
' type, approval status, a supplier picked through a selection dialog, and a search box. Each tab
' has its own refresh method. It builds a SQL string from those controls, runs it through
' GetDateSet into the shared mds data set, and fills its ListView with one row per record plus a
' coloured totals row. Tab tags record which tabs already hold rows, and m_blnIsFristRefresh keeps
' the tab and combo box handlers quiet until Load finishes.
Imports DevComponents.DotNetBar

Public Class frmStockRepInTJ
    ''' <summary>
    ''' Stays True until Load reaches its very last step. While it is True, the tab-change and combo
    ''' box handlers return at once, so the values Load assigns to controls do not start any further
    ''' work.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True     '第一次加载，防止重复触发事件
    ''' <summary>
    ''' Server time read once in Load; only its date part is used, to build the default query range.
    ''' </summary>
    Dim m_datServerTime As Date

    '加载
    Private Sub frmStockRepInTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error jumps to errProc and is cleared without a message. The remaining steps
        ' are then skipped, including the step that clears m_blnIsFristRefresh.
        On Error GoTo errProc
        Dim datStartTime As Date

        m_datServerTime = GetServerDate()
        ' The start of the range is the server's current date combined with the configured
        ' night-check time of day. Example: a night-check time of 06:00:00 gives a start at
        ' 06:00:00 on the server date.
        datStartTime = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        ' Assigning the start picker raises DateTime1_ValueChanged, which may move the start
        ' forward to the report server day.
        DateTime1.Value = datStartTime
        ' AddHours(23.9999) adds 23 h 59 min 59.64 s. With a 06:00:00 start the range ends at
        ' 05:59:59 and a fraction on the next day. The query text formats only whole seconds, so
        ' it sends 05:59:59.
        DateTime2.Value = datStartTime.AddHours(23.9999)

        ' An empty search box means the first query adds no text condition.
        TextBox1.Text = ""

        ' Must run before the first refresh, because every refresh reads the combo box texts that
        ' InitBasicItem sets to the all placeholder.
        InitBasicItem()

        ' Only tab 0 is queried during load; it is then tagged "1" so that selecting it again does
        ' not rerun the query.
        RefreshStockBill1()
        TabControl1.Tabs(0).Tag = "1"
        ' The other tags stay empty, so each of those tabs runs its query the first time it is
        ' selected.
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""
        TabControl1.Tabs(4).Tag = ""

        ReSetListViewOrder() '重新设置排列顺序

        ' Cleared last, only after every earlier step succeeded; from here on, tab changes and
        ' combo box changes are handled.
        m_blnIsFristRefresh = False

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '根据报表配置设置列表头是否可点击
    Private Sub ReSetListViewOrder()
        ' For each of the five lists, the header is made clickable only when ReadReportConfigSub
        ' returns True for that list. WinForms raises no ColumnClick for Nonclickable headers, so
        ' ListViewSetOrder below only runs for lists whose configuration allows it.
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
        If ReadReportConfigSub(ListView4) = True Then
            ListView4.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView4.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If


        If ReadReportConfigSub(ListView5) = True Then
            ListView5.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView5.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

    End Sub

    '转义SQL字符串中的单引号
    Private Function SqlText(ByVal strValue As String) As String
        ' Doubles every single quote so a value can sit inside a quoted SQL literal; for example
        ' a'b becomes a''b. The chain number, warehouse, item type, supplier code and search text
        ' are all passed through here, while the formatted picker dates are concatenated directly.
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Each ColumnClick handler passes the clicked column index to ListViewSetOrder for its own
    ''' list and discards any error. This one serves the bill list on tab 0.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errProc

        ListViewSetOrder(ListView1, e.Column)

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same as ListView1_ColumnClick, for the bill-line list on tab 1.
    ''' </summary>
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo errProc

        ListViewSetOrder(ListView2, e.Column)

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same as ListView1_ColumnClick, for the per-item totals list on tab 2.
    ''' </summary>
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo errProc

        ListViewSetOrder(ListView3, e.Column)

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same as ListView1_ColumnClick, for the per-supplier totals list on tab 3.
    ''' </summary>
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error GoTo errProc

        ListViewSetOrder(ListView4, e.Column)

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same as ListView1_ColumnClick, for the per-type totals list on tab 4.
    ''' </summary>
    Private Sub ListView5_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView5.ColumnClick
        On Error GoTo errProc

        ListViewSetOrder(ListView5, e.Column)

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '调整界面
    Private Sub frmStockRepInTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo errProc

        ' TabControl1 keeps its top-left position and stretches to the form's right and bottom
        ' edges; GroupBox1 is given the same width.
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '第一页TabControlPanel1
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo errProc

        ' The group box fills the panel from its own left and top offsets and leaves 2 px at the
        ' bottom. The list is then 4 px narrower and 10 px shorter than the box. Example: an 800
        ' px panel with the box at Left 5 gives a 795 px box and a 791 px list.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        Me.ListView1.Width = GroupBoxA1.Width - 4
        Me.ListView1.Height = GroupBoxA1.Height - 10

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '第二页TabControlPanel2
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo errProc

        ' Same sizing rule as TabControlPanel1_Resize, applied to tab 1's group box and list.
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        Me.ListView2.Width = GroupBoxB1.Width - 4
        Me.ListView2.Height = GroupBoxB1.Height - 10

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '第三页TabControlPanel3
    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo errProc

        ' Same sizing rule as TabControlPanel1_Resize, applied to tab 2's group box and list.
        GroupBoxC1.Width = TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2
        Me.ListView3.Width = GroupBoxC1.Width - 4
        Me.ListView3.Height = GroupBoxC1.Height - 10

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '第四页TabControlPanel4
    Private Sub TabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize
        On Error GoTo errProc

        ' Same sizing rule as TabControlPanel1_Resize, applied to tab 3's group box and list.
        GroupBoxD1.Width = TabControlPanel4.ClientSize.Width - GroupBoxD1.Left
        GroupBoxD1.Height = TabControlPanel4.ClientSize.Height - GroupBoxD1.Top - 2
        Me.ListView4.Width = GroupBoxD1.Width - 4
        Me.ListView4.Height = GroupBoxD1.Height - 10

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '第五页TabControlPanel5
    Private Sub TabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel5.Resize
        On Error GoTo errProc

        ' Same sizing rule as TabControlPanel1_Resize, applied to tab 4's group box and list.
        GroupBoxE1.Width = TabControlPanel5.ClientSize.Width - GroupBoxE1.Left
        GroupBoxE1.Height = TabControlPanel5.ClientSize.Height - GroupBoxE1.Top - 2
        Me.ListView5.Width = GroupBoxE1.Width - 4
        Me.ListView5.Height = GroupBoxE1.Height - 10

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '切换标签
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo errProc

        ' Ignored during Load, which fills tab 0 itself and whose control setup may raise this
        ' event.
        If m_blnIsFristRefresh = True Then Exit Sub

        ' Only the newly selected tab is queried, and only when its tag is empty. A tab tagged "1"
        ' keeps the rows it already shows, even if the filters have changed since.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshStockBill1()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshStockBill2()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    RefreshStockBill3()
                End If
            Case 3
                If TabControl1.Tabs(3).Tag = "" Then
                    RefreshStockBill4()
                End If
            Case 4
                If TabControl1.Tabs(4).Tag = "" Then
                    RefreshStockBill5()
                End If
        End Select

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo errProc
        Dim intMRID As Integer
        Dim lngCount As Integer
        Dim i As Integer

        '仓库，类型
        ComboBox1.Items.Add("<所有>")
        ' The all placeholder goes first in each list, and the refresh methods turn it back into
        ' an empty, no-filter value. ComboBox4 gets three fixed entries that drive the approval
        ' condition in every query.
        ComboBox2.Items.Add("<所有>")
        ComboBox4.Items.Add("<所有>")
        ComboBox4.Items.Add("已审核")
        ComboBox4.Items.Add("未审核")

        ' One UNION query fetches both lists: warehouse names tagged MRID 1, and item types with
        ' SysFlag 0 tagged MRID 2, both limited by the current chain number. UNION drops repeated
        ' rows. Ordering by MRID and then name lets the loop below append each list in name order.
        sqlstr = "SELECT 1 AS MRID,Item_Name FROM TR_Basic_Item WHERE Item_Type='仓库名称' AND (Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' OR Chain_No='')"
        sqlstr = sqlstr & " UNION SELECT 2 AS MRID,Item_Type AS Item_Name FROM TR_Item_Type WHERE SysFlag=0 AND (Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY MRID,Item_Name ASC"
        ' mds is shared with the refresh methods; it is cleared before being replaced here and
        ' cleared again after it has been read.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    For i = 0 To lngCount - 1
                        ' A null MRID becomes 0 and matches neither list, so that row is skipped;
                        ' rows with a null name are skipped as well.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("MRID")) = False Then
                            intMRID = CInt(mds.Tables(0).Rows(i).Item("MRID"))
                        Else
                            intMRID = 0
                        End If
                        If intMRID = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        ElseIf intMRID = 2 Then
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                                ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Each box starts on the placeholder. Any SelectedIndexChanged this raises returns early,
        ' because m_blnIsFristRefresh is still True.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        ComboBox4.Text = "<所有>"
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    
    '刷新：单据信息
    Private Sub RefreshStockBill1()
        On Error GoTo errProc

        Dim intIndex As Integer
        Dim lngCount As Long
        Dim i As Long
        Dim objListViewItem As ListViewItem
        Dim strCheckState As String
        Dim strSelStockName As String, strTemp As String
        Dim strSelInCompNo As String     '供货单位
        Dim datTime As Date
        Dim dblItemCount As Double
        Dim dblItemValue As Double
        Dim dblSumCount As Double, dblSumValue As Double   '实时统计的数量与金额

        ' The selection is remembered by position, not by bill number, because the list is
        ' rebuilt. After the reload the same index is reselected if it still exists, which may
        ' then be a different bill or the totals row.
        intIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intIndex = ListView1.SelectedItems.Item(0).Index
        End If

        dblSumCount = 0
        dblSumValue = 0
        dblItemCount = 0
        dblItemValue = 0

        ListView1.Items.Clear()

        strSelStockName = Trim(ComboBox1.Text)
        ' TextBox2.Tag holds the supplier code chosen in ButtonX1_Click; an empty tag adds no
        ' supplier condition.
        strSelInCompNo = Trim(TextBox2.Tag)

        ' The placeholder becomes an empty string so the warehouse condition below is skipped.
        If strSelStockName = "<所有>" Then
            strSelStockName = ""
        End If


        ' This tab takes TradeType 0, 2 or null, and does not require CheckFlag>0 unless the
        ' status filter asks for it. The other four tabs require CheckFlag>0 unless the status
        ' filter asks for unapproved bills, and exclude a null TradeType.
        sqlstr = "Select a.* From TR_Stock_Bill a WHERE (a.TradeType=0 Or a.TradeType=2 Or a.TradeType Is Null) And a.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        ' All five tabs compare against the full date and time of both pickers.
        sqlstr = sqlstr & " And a.TradeTime>='" & Trim(DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        ' Both bounds are inclusive, so a bill timed exactly at either picker value is included.
        sqlstr = sqlstr & " And a.TradeTime<='" & Trim(DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        ' Only a named warehouse adds a condition; an empty selection keeps every warehouse.
        If (strSelStockName <> "") And (strSelStockName <> "<所有>") Then
            sqlstr = sqlstr & " And a.StockName='" & SqlText(Trim(strSelStockName)) & "'"
        End If
        If strSelInCompNo.Length > 0 Then
            sqlstr = sqlstr & " And a.InCompNo='" & SqlText(Trim(strSelInCompNo)) & "'"
        End If
        ' A bill with a null CheckFlag fails both the >0 and the =0 tests in SQL, so it appears
        ' only while the status box is left at the placeholder.
        If Trim(ComboBox4.Text) = "已审核" Then
            sqlstr = sqlstr & " AND a.CheckFlag>0"
        ElseIf Trim(ComboBox4.Text) = "未审核" Then
            sqlstr = sqlstr & " AND a.CheckFlag=0"
        End If
        If Trim(TextBox1.Text) <> "" Then
            ' Bill_No and OrderNo get only a leading wildcard, so they match values that end with
            ' the search text, while Remarks matches the text anywhere. Example: 0012 matches bill
            ' AB0012 but not AB00123.
            sqlstr = sqlstr & " And (a.Bill_No Like '%" & SqlText(Trim(TextBox1.Text)) & "' Or a.OrderNo Like '%" & SqlText(Trim(TextBox1.Text))

            sqlstr = sqlstr & "' Or a.Remarks Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If
        ' Rows are ordered by bill number, so the position kept in intIndex refers to this order.
        sqlstr = sqlstr & " Order By a.Bill_No ASC"


        ' GetDateSet's result replaces mds. A Nothing result or an empty table leaves the list
        ' empty, with no totals row.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' lngCount becomes the last row index for the loop, and the totals row adds 1
                    ' back. Example: 3 rows loop over 0 to 2 and the totals row reads "3 条".
                    lngCount = lngCount - 1

                    For i = 0 To lngCount
                        objListViewItem = New ListViewItem

                        ' A null cell is shown as a single space, so every row keeps the same
                        ' number of subitems and later columns stay aligned.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) = False Then
                            objListViewItem.Text = mds.Tables(0).Rows(i).Item("Bill_No").ToString
                        Else
                            objListViewItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeMan").ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            datTime = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            objListViewItem.SubItems.Add(Trim(datTime.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        ' Values 0 to 3 map to four labels and anything else to a blank. This
                        ' query returns only 0, 2 or null, so only "采购", "退货" or a blank can
                        ' appear here.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeType")) = False Then
                            If mds.Tables(0).Rows(i).Item("TradeType") = 0 Then
                                objListViewItem.SubItems.Add("采购")
                            ElseIf mds.Tables(0).Rows(i).Item("TradeType") = 1 Then
                                objListViewItem.SubItems.Add("出库")
                            ElseIf mds.Tables(0).Rows(i).Item("TradeType") = 2 Then
                                objListViewItem.SubItems.Add("退货")
                            ElseIf mds.Tables(0).Rows(i).Item("TradeType") = 3 Then
                                objListViewItem.SubItems.Add("退库")
                            Else
                                objListViewItem.SubItems.Add(" ")
                            End If
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        ' A bill shows "已审" only when CheckFlag is non-null and above zero; null,
                        ' zero and negative values all show "未审".
                        strCheckState = "未审"
                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckFlag")) = False Then
                            If mds.Tables(0).Rows(i).Item("CheckFlag") > 0 Then
                                strCheckState = "已审"
                            End If
                        End If
                        objListViewItem.SubItems.Add(strCheckState)

                        ' The supplier cell joins code and name as "code|name". Example: code S01
                        ' and name North give "S01|North". A null name gives just "S01", and a
                        ' null code with a name gives "|North".
                        If IsDBNull(mds.Tables(0).Rows(i).Item("InCompNo")) = False Then
                            strTemp = Trim(mds.Tables(0).Rows(i).Item("InCompNo"))
                        Else
                            strTemp = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("InCompName")) = False Then
                            strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(i).Item("InCompName"))
                        End If
                        objListViewItem.SubItems.Add(strTemp)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("InBuyer")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("InBuyer").ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("StockName")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("StockName").ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If


                        ' Only non-null counts and amounts enter the running totals. Each row
                        ' shows the raw value text, while the totals row formats the sums with two
                        ' decimals.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) = False Then
                            dblSumCount = dblSumCount + mds.Tables(0).Rows(i).Item("ItemCount")
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemCount").ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemValue")) = False Then
                            dblSumValue = dblSumValue + mds.Tables(0).Rows(i).Item("ItemValue")
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemValue").ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("OrderNo")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("OrderNo").ToString))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(objListViewItem)
                    Next

                    ' The totals row has twelve cells to match the twelve bill columns. The record
                    ' count sits under the second column, and the two sums sit under the count and
                    ' amount columns.
                    objListViewItem = New ListViewItem
                    objListViewItem.Text = "合计:"
                    objListViewItem.SubItems.Add(Trim((lngCount + 1).ToString) & " 条")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(dblSumCount.ToString("F2"))
                    objListViewItem.SubItems.Add(dblSumValue.ToString("F2"))
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.Tag = "0"
                    objListViewItem.BackColor = Color.NavajoWhite
                    ' With UseItemStyleForSubItems set, the NavajoWhite background covers the
                    ' whole row and not just the first cell.
                    objListViewItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(objListViewItem)
                End If
            End If
            ' The shared data set is emptied once its rows have been copied into the list.
            mds.Clear()
        End If
        If ListView1.Items.Count > intIndex Then ListView1.Items(intIndex).Selected = True
        Exit Sub
errProc:
        ' Unlike the event handlers, the refresh methods show the error in a message box. Rows
        ' added before the error stay in the list, without a totals row.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub
    
    '刷新：单据处理项目
    Private Sub RefreshStockBill2()
        On Error GoTo errProc

        Dim intIndex As Integer
        Dim lngCount As Long
        Dim i As Long
        Dim objListViewItem As ListViewItem
        Dim strSelStockName As String, strTemp As String
        Dim strSelItemType As String     '类型
        Dim strSelInCompNo As String     '供货单位
        Dim datTime As Date
        Dim dblItemCount As Double   '数量
        Dim dblItemPrice As Double   '单价
        Dim dblItemValue As Double   '金额
        Dim dblSumCount As Double, dblSumValue As Double   '实时统计的数量与金额

        intIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            intIndex = ListView2.SelectedItems.Item(0).Index
        End If

        dblSumCount = 0
        dblSumValue = 0

        ListView2.Items.Clear()

        strSelStockName = Trim(ComboBox1.Text)
        strSelItemType = Trim(ComboBox2.Text)
        strSelInCompNo = Trim(TextBox2.Tag)

        If strSelStockName = "<所有>" Then
            strSelStockName = ""
        End If
        If strSelItemType = "<所有>" Then
            strSelItemType = ""
        End If

        ' Produces one row per bill line, joined to its bill header so the time, type, chain,
        ' warehouse, supplier and approval conditions apply. The price is rounded to two decimals
        ' in SQL, while count and amount come straight from Item_CountIn and Item_ValueIn.
        sqlstr = "Select a.Bill_No,b.TradeTime,a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Type,Round(a.Item_Price,2)As Item_Price,"
        sqlstr = sqlstr & "a.Item_CountIn As SumCount,a.Item_ValueIn As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No And (b.TradeType=0 Or b.TradeType=2) And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        sqlstr = sqlstr & " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If (strSelStockName <> "") And (strSelStockName <> "<所有>") Then
            sqlstr = sqlstr & " And b.StockName='" & SqlText(Trim(strSelStockName)) & "'"
        End If
        If strSelItemType.Length > 0 Then
            sqlstr = sqlstr & " And a.Item_Type='" & SqlText(Trim(strSelItemType)) & "'"
        End If
        If strSelInCompNo.Length > 0 Then
            sqlstr = sqlstr & " And b.InCompNo='" & SqlText(Trim(strSelInCompNo)) & "'"
        End If
        ' When the ElseIf is reached its test always holds, so this is a two-way choice; the
        ' placeholder and "已审核" lead to the same condition.
        If Trim(ComboBox4.Text) <> "未审核" Then
            sqlstr = sqlstr & " AND b.CheckFlag>0"
        ElseIf Trim(ComboBox4.Text) = "未审核" Then
            sqlstr = sqlstr & " AND b.CheckFlag=0"
        End If
        If Trim(TextBox1.Text) <> "" Then
            ' The search text must equal Item_No or Item_Type exactly, or occur anywhere in
            ' Item_Spell or Item_Name. Example: tea matches an item named Green tea, but matches
            ' Item_No only if the number is exactly tea.
            sqlstr = sqlstr & " And (a.Item_No='" & SqlText(Trim(TextBox1.Text)) & "' Or a.Item_Type='" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr = sqlstr & " Or a.Item_Spell Like '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.Item_Name Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If
        ' Lines are grouped visually by bill, then by item type and item number within each bill.
        sqlstr = sqlstr & " Order By a.Bill_No,a.Item_Type,a.Item_No ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For i = 0 To lngCount
                        objListViewItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) = False Then
                            objListViewItem.Text = mds.Tables(0).Rows(i).Item("Bill_No")
                        Else
                            objListViewItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            datTime = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            objListViewItem.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_No")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_No")))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) = False Then
                            strTemp = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            strTemp = " "
                        End If
                        objListViewItem.SubItems.Add(strTemp)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Unite")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Unite")))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        ' A null count, amount or price is read as 0, and a zero is then shown as
                        ' a blank cell.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) = False Then
                            dblItemCount = mds.Tables(0).Rows(i).Item("SumCount")
                        Else
                            dblItemCount = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumValue")) = False Then
                            dblItemValue = mds.Tables(0).Rows(i).Item("SumValue")
                        Else
                            dblItemValue = 0
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Price")) = False Then
                            dblItemPrice = mds.Tables(0).Rows(i).Item("Item_Price")
                        Else
                            dblItemPrice = 0
                        End If

                        ' A zero price, count or amount shows as a blank cell and skips the
                        ' running total; skipping a zero leaves the sums unchanged.
                        If dblItemPrice = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            objListViewItem.SubItems.Add(Trim(dblItemPrice.ToString))
                        End If

                        If dblItemCount = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            dblSumCount = dblSumCount + dblItemCount
                            objListViewItem.SubItems.Add(Trim(dblItemCount.ToString))
                        End If
                        If dblItemValue = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            dblSumValue = dblSumValue + dblItemValue
                            objListViewItem.SubItems.Add(Trim(dblItemValue.ToString))
                        End If

                        ListView2.Items.Add(objListViewItem)
                    Next

                    ' Nine cells line up with the nine line columns, which places the sums under
                    ' the count and amount columns.
                    objListViewItem = New ListViewItem
                    objListViewItem.Text = "合计:"
                    objListViewItem.SubItems.Add(Trim((lngCount + 1).ToString) & " 条")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(dblSumCount.ToString("F2"))
                    objListViewItem.SubItems.Add(dblSumValue.ToString("F2"))
                    objListViewItem.BackColor = Color.NavajoWhite
                    objListViewItem.UseItemStyleForSubItems = True
                    ListView2.Items.Add(objListViewItem)
                End If
            End If
            mds.Clear()
        End If
        If ListView2.Items.Count > intIndex Then ListView2.Items(intIndex).Selected = True
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub
    
    '刷新：汇总统计信息表
    Private Sub RefreshStockBill3()
        On Error GoTo errProc

        Dim intIndex As Integer
        Dim lngCount As Long
        Dim i As Long
        Dim objListViewItem As ListViewItem
        Dim strSelStockName As String, strTemp As String
        Dim strSelItemType As String  '类型
        Dim strSelInCompNo As String     '供货单位
        Dim dblSumCount As Double, dblSumValue As Double   '实时统计的数量与金额
        Dim dblItemNum As Double, dblItemValue As Double
        Dim dblItemPrice As Double

        intIndex = 0
        If ListView3.SelectedItems.Count > 0 Then
            intIndex = ListView3.SelectedItems.Item(0).Index
        End If

        dblSumCount = 0
        dblSumValue = 0
        ListView3.Items.Clear()

        strSelStockName = Trim(ComboBox1.Text)
        strSelItemType = Trim(ComboBox2.Text)
        strSelInCompNo = Trim(TextBox2.Tag)

        If strSelStockName = "<所有>" Then strSelStockName = ""
        If strSelItemType = "<所有>" Then strSelItemType = ""

        ' Totals each item across all matching bill lines. The grouping also includes name, type
        ' and unit, so one Item_No stored with two different names or units yields two rows.
        sqlstr = "Select a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Type,"
        sqlstr = sqlstr & "Sum(a.Item_CountIn)As SumCount,Sum(a.Item_ValueIn)As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No And (b.TradeType=0 Or b.TradeType=2) And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        sqlstr = sqlstr & " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If (strSelStockName <> "") And (strSelStockName <> "<所有>") Then
            sqlstr = sqlstr & " And b.StockName='" & SqlText(Trim(strSelStockName)) & "'"
        End If
        If strSelItemType.Length > 0 Then
            sqlstr = sqlstr & " And a.Item_Type='" & SqlText(Trim(strSelItemType)) & "'"
        End If
        If strSelInCompNo.Length > 0 Then
            sqlstr = sqlstr & " And b.InCompNo='" & SqlText(Trim(strSelInCompNo)) & "'"
        End If
        If Trim(ComboBox4.Text) <> "未审核" Then
            sqlstr = sqlstr & " AND b.CheckFlag>0"
        ElseIf Trim(ComboBox4.Text) = "未审核" Then
            sqlstr = sqlstr & " AND b.CheckFlag=0"
        End If
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.Item_No='" & SqlText(Trim(TextBox1.Text)) & "' Or a.Item_Type='" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr = sqlstr & " Or a.Item_Spell Like '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.Item_Name Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If
        ' Ordering by type first keeps the items of one type together in the list.
        sqlstr = sqlstr & " Group By a.Item_No,a.Item_Name,a.Item_Type,a.Item_Unite Order By a.Item_Type,a.Item_No ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For i = 0 To lngCount
                        objListViewItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_No")) = False Then
                            objListViewItem.Text = mds.Tables(0).Rows(i).Item("Item_No")
                        Else
                            objListViewItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) = False Then
                            strTemp = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            strTemp = " "
                        End If
                        objListViewItem.SubItems.Add(strTemp)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Unite")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Unite")))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) = False Then
                            dblItemNum = mds.Tables(0).Rows(i).Item("SumCount")
                        Else
                            dblItemNum = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumValue")) = False Then
                            dblItemValue = mds.Tables(0).Rows(i).Item("SumValue")
                        Else
                            dblItemValue = 0
                        End If

                        ' The average price is amount divided by count, rounded to two decimals. A
                        ' zero count gives price 0, shown blank, which also avoids dividing by
                        ' zero. Example: amount 25 over count 4 gives 6.25.
                        If dblItemNum = 0 Then
                            dblItemPrice = 0
                        Else
                            dblItemPrice = Math.Round(dblItemValue / dblItemNum, 2)
                        End If

                        If dblItemPrice = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            objListViewItem.SubItems.Add(Trim(dblItemPrice.ToString))
                        End If

                        If dblItemNum = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            dblSumCount = dblSumCount + dblItemNum
                            objListViewItem.SubItems.Add(Trim(dblItemNum.ToString))
                        End If
                        If dblItemValue = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            dblSumValue = dblSumValue + dblItemValue
                            objListViewItem.SubItems.Add(Trim(dblItemValue.ToString))
                        End If
                        ListView3.Items.Add(objListViewItem)
                    Next

                    ' Seven cells: the row count sits under the item name, and the sums sit under
                    ' the count and amount columns.
                    objListViewItem = New ListViewItem
                    objListViewItem.Text = "合计:"
                    objListViewItem.SubItems.Add(Trim((lngCount + 1).ToString) & " 条")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(dblSumCount.ToString("F2"))
                    objListViewItem.SubItems.Add(dblSumValue.ToString("F2"))
                    objListViewItem.BackColor = Color.NavajoWhite
                    objListViewItem.UseItemStyleForSubItems = True
                    ListView3.Items.Add(objListViewItem)
                End If
            End If
            mds.Clear()
        End If
        If ListView3.Items.Count > intIndex Then ListView3.Items(intIndex).Selected = True
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    '刷新：供应单位汇总表
    Private Sub RefreshStockBill4()
        On Error GoTo errProc

        Dim intIndex As Integer
        Dim lngCount As Long
        Dim i As Long
        Dim objListViewItem As ListViewItem
        Dim strSelStockName As String
        Dim strSelItemType As String  '类型
        Dim strSelInCompNo As String     '供货单位
        Dim dblSumCount As Double, dblSumValue As Double   '实时统计的数量与金额
        Dim dblItemNum As Double, dblItemValue As Double
        Dim dblItemPrice As Double

        intIndex = 0
        If ListView4.SelectedItems.Count > 0 Then
            intIndex = ListView4.SelectedItems.Item(0).Index
        End If

        dblSumCount = 0
        dblSumValue = 0
        ListView4.Items.Clear()

        strSelStockName = Trim(ComboBox1.Text)
        strSelItemType = Trim(ComboBox2.Text)
        strSelInCompNo = Trim(TextBox2.Tag)

        If strSelStockName = "<所有>" Then strSelStockName = ""
        If strSelItemType = "<所有>" Then strSelItemType = ""

        ' Totals per pair of supplier code and name, so one code stored with two different names
        ' produces two rows. The item type and search conditions still apply to individual lines,
        ' so each supplier's sums cover only its matching lines.
        sqlstr = "Select b.InCompNo,b.InCompName,Sum(a.Item_CountIn)As SumCount,Sum(a.Item_ValueIn)As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No And (b.TradeType=0 Or b.TradeType=2) And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        sqlstr = sqlstr & " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If (strSelStockName <> "") And (strSelStockName <> "<所有>") Then
            sqlstr = sqlstr & " And b.StockName='" & SqlText(Trim(strSelStockName)) & "'"
        End If
        If strSelItemType.Length > 0 Then
            sqlstr = sqlstr & " And a.Item_Type='" & SqlText(Trim(strSelItemType)) & "'"
        End If
        If strSelInCompNo.Length > 0 Then
            sqlstr = sqlstr & " And b.InCompNo='" & SqlText(Trim(strSelInCompNo)) & "'"
        End If
        If Trim(ComboBox4.Text) <> "未审核" Then
            sqlstr = sqlstr & " AND b.CheckFlag>0"
        ElseIf Trim(ComboBox4.Text) = "未审核" Then
            sqlstr = sqlstr & " AND b.CheckFlag=0"
        End If
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.Item_No='" & SqlText(Trim(TextBox1.Text)) & "' Or a.Item_Type='" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr = sqlstr & " Or a.Item_Spell Like '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.Item_Name Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If
        sqlstr = sqlstr & " Group By b.InCompNo,b.InCompName Order By b.InCompNo ASC"


        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For i = 0 To lngCount
                        objListViewItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(i).Item("InCompNo")) = False Then
                            objListViewItem.Text = mds.Tables(0).Rows(i).Item("InCompNo")
                        Else
                            objListViewItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("InCompName")) = False Then
                            objListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("InCompName")))
                        Else
                            objListViewItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) = False Then
                            dblItemNum = mds.Tables(0).Rows(i).Item("SumCount")
                        Else
                            dblItemNum = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumValue")) = False Then
                            dblItemValue = mds.Tables(0).Rows(i).Item("SumValue")
                        Else
                            dblItemValue = 0
                        End If

                        ' Same average-price rule as RefreshStockBill3: amount over count, rounded
                        ' to two decimals, blank for a zero count.
                        If dblItemNum = 0 Then
                            dblItemPrice = 0
                        Else
                            dblItemPrice = Math.Round(dblItemValue / dblItemNum, 2)
                        End If

                        If dblItemPrice = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            objListViewItem.SubItems.Add(Trim(dblItemPrice.ToString))
                        End If

                        If dblItemNum = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            dblSumCount = dblSumCount + dblItemNum
                            objListViewItem.SubItems.Add(Trim(dblItemNum.ToString))
                        End If
                        If dblItemValue = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            dblSumValue = dblSumValue + dblItemValue
                            objListViewItem.SubItems.Add(Trim(dblItemValue.ToString))
                        End If
                        ListView4.Items.Add(objListViewItem)
                    Next

                    ' Five cells line up with supplier code, name, price, count and amount.
                    objListViewItem = New ListViewItem
                    objListViewItem.Text = "合计:"
                    objListViewItem.SubItems.Add(Trim((lngCount + 1).ToString) & " 条")
                    objListViewItem.SubItems.Add(" ")
                    objListViewItem.SubItems.Add(dblSumCount.ToString("F2"))
                    objListViewItem.SubItems.Add(dblSumValue.ToString("F2"))
                    objListViewItem.BackColor = Color.NavajoWhite
                    objListViewItem.UseItemStyleForSubItems = True
                    ListView4.Items.Add(objListViewItem)
                End If
            End If
            mds.Clear()
        End If
        If ListView4.Items.Count > intIndex Then ListView4.Items(intIndex).Selected = True
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    '刷新：项目类型统计表
    Private Sub RefreshStockBill5()
        On Error GoTo errProc

        Dim intIndex As Integer
        Dim lngCount As Long
        Dim i As Long
        Dim objListViewItem As ListViewItem
        Dim strSelStockName As String
        Dim strSelItemType As String  '类型
        Dim strSelInCompNo As String     '供货单位
        Dim dblSumCount As Double, dblSumValue As Double   '实时统计的数量与金额
        Dim dblItemNum As Double, dblItemValue As Double
        Dim dblItemPrice As Double

        intIndex = 0
        If ListView5.SelectedItems.Count > 0 Then
            intIndex = ListView5.SelectedItems.Item(0).Index
        End If

        dblSumCount = 0
        dblSumValue = 0
        ListView5.Items.Clear()

        strSelStockName = Trim(ComboBox1.Text)
        strSelItemType = Trim(ComboBox2.Text)
        strSelInCompNo = Trim(TextBox2.Tag)

        If strSelStockName = "<所有>" Then strSelStockName = ""
        If strSelItemType = "<所有>" Then strSelItemType = ""

        ' Totals per item type. With a type chosen in ComboBox2 the result has at most one row.
        sqlstr = "Select a.Item_Type,"
        sqlstr = sqlstr & "Sum(a.Item_CountIn)As SumCount,Sum(a.Item_ValueIn)As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr = sqlstr & " WHERE a.Bill_No=b.Bill_No And (b.TradeType=0 Or b.TradeType=2) And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        sqlstr = sqlstr & " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If (strSelStockName <> "") And (strSelStockName <> "<所有>") Then
            sqlstr = sqlstr & " And b.StockName='" & SqlText(Trim(strSelStockName)) & "'"
        End If
        If strSelItemType.Length > 0 Then
            sqlstr = sqlstr & " And a.Item_Type='" & SqlText(Trim(strSelItemType)) & "'"
        End If
        If strSelInCompNo.Length > 0 Then
            sqlstr = sqlstr & " And b.InCompNo='" & SqlText(Trim(strSelInCompNo)) & "'"
        End If
        If Trim(ComboBox4.Text) <> "未审核" Then
            sqlstr = sqlstr & " AND b.CheckFlag>0"
        ElseIf Trim(ComboBox4.Text) = "未审核" Then
            sqlstr = sqlstr & " AND b.CheckFlag=0"
        End If
        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (a.Item_No='" & SqlText(Trim(TextBox1.Text)) & "' Or a.Item_Type='" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr = sqlstr & " Or a.Item_Spell Like '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.Item_Name Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If
        sqlstr = sqlstr & " Group By a.Item_Type Order By a.Item_Type ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For i = 0 To lngCount
                        objListViewItem = New ListViewItem

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) = False Then
                            objListViewItem.Text = mds.Tables(0).Rows(i).Item("Item_Type")
                        Else
                            objListViewItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) = False Then
                            dblItemNum = mds.Tables(0).Rows(i).Item("SumCount")
                        Else
                            dblItemNum = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumValue")) = False Then
                            dblItemValue = mds.Tables(0).Rows(i).Item("SumValue")
                        Else
                            dblItemValue = 0
                        End If

                        If dblItemNum = 0 Then
                            dblItemPrice = 0
                        Else
                            dblItemPrice = Math.Round(dblItemValue / dblItemNum, 2)
                        End If

                        ' Only the count and amount are shown for each type, so each row has three
                        ' cells.
                        If dblItemNum = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            dblSumCount = dblSumCount + dblItemNum
                            objListViewItem.SubItems.Add(Trim(dblItemNum.ToString))
                        End If
                        If dblItemValue = 0 Then
                            objListViewItem.SubItems.Add(" ")
                        Else
                            dblSumValue = dblSumValue + dblItemValue
                            objListViewItem.SubItems.Add(Trim(dblItemValue.ToString))
                        End If
                        ListView5.Items.Add(objListViewItem)
                    Next

                    ' This totals row carries no record count, only the two sums, which sit under
                    ' the count and amount columns.
                    objListViewItem = New ListViewItem
                    objListViewItem.Text = "合计:"
                    objListViewItem.SubItems.Add(dblSumCount.ToString("F2"))
                    objListViewItem.SubItems.Add(dblSumValue.ToString("F2"))
                    objListViewItem.BackColor = Color.NavajoWhite
                    objListViewItem.UseItemStyleForSubItems = True
                    ListView5.Items.Add(objListViewItem)
                End If
            End If
            mds.Clear()
        End If
        If ListView5.Items.Count > intIndex Then ListView5.Items(intIndex).Selected = True
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    '查询
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc

        ' Clearing every tag marks all five tabs as out of date, so each one reloads with the
        ' current filters the next time it is selected. The If tests below then always pass for
        ' the current tab.
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""
        TabControl1.Tabs(4).Tag = ""

        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshStockBill1()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshStockBill2()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    RefreshStockBill3()
                End If
            Case 3
                If TabControl1.Tabs(3).Tag = "" Then
                    RefreshStockBill4()
                End If
            Case 4
                If TabControl1.Tabs(4).Tag = "" Then
                    RefreshStockBill5()
                End If
        End Select

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '打印设置
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errProc

        Dim objPrintDialog As New frmListViewPrintSet

        ' The subtitle records the time range, the warehouse and item type texts, the search text,
        ' the user name and the moment of printing.
        objPrintDialog.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
            ", 仓库:" & Trim(ComboBox1.Text) & ",类型:" & Trim(ComboBox2.Text) & _
            ", 查找:" & Trim(TextBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now

        ' The dialog receives the selected tab's list and uses the tab caption as the report
        ' title.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                objPrintDialog.m_objListView = ListView1
                objPrintDialog.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 1
                objPrintDialog.m_objListView = ListView2
                objPrintDialog.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 2
                objPrintDialog.m_objListView = ListView3
                objPrintDialog.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 3
                objPrintDialog.m_objListView = ListView4
                objPrintDialog.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 4
                objPrintDialog.m_objListView = ListView5
                objPrintDialog.m_strReportTitle = TabControl1.SelectedTab.Text
            Case Else
                Exit Sub
        End Select
        
        ' Modal; the flags read below are only looked at after the dialog closes.
        objPrintDialog.ShowDialog()
        ' When the dialog saved its configuration, the header clickability of that list is re-read
        ' the same way as in ReSetListViewOrder.
        If objPrintDialog.m_blnSaveConfitFlag = True Then   '重新设置列表头的隶属性
            If ReadReportConfigSub(objPrintDialog.m_objListView) = True Then
                objPrintDialog.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objPrintDialog.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        objPrintDialog.Dispose()
        objPrintDialog = Nothing


        Exit Sub
errProc:
        Err.Clear()
    End Sub
    
    '退出
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    
    '状态或类型发生变化
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged, ComboBox4.SelectedIndexChanged
        On Error GoTo errProc

        ' Changing warehouse, item type or approval status does not run a query. It only moves
        ' focus to the search box, so the new filter takes effect on Enter or the query button.
        If m_blnIsFristRefresh = True Then Exit Sub

        TextBox1.Focus()

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '查找
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box follows the same path as the query button, passing the key
        ' arguments in place of the click arguments.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    '起始日期
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errProc

        ' When long ranges are not allowed, a start earlier than the report server day is moved to
        ' that day, keeping the chosen time of day. Example: 08:30 on an earlier day becomes 08:30
        ' on the report server day. Assigning Value raises this handler again with the moved
        ' value.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '选择供应商事件
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo errProc

        Dim objCompanySelect As New frmStockCompanySel

        ' The selection dialog allows clearing and starts from the supplier code currently in use.
        objCompanySelect.m_blnCanSelClear = True
        objCompanySelect.m_strSelCompNo = Trim(TextBox2.Tag)
        objCompanySelect.ShowDialog()
        ' Nothing changes unless the dialog reports an update. An empty returned code clears the
        ' filter. Otherwise the box shows "code|name" and the Tag keeps only the code, which every
        ' refresh uses as its supplier condition.
        If objCompanySelect.m_blnUpdateFlag = True Then
            If objCompanySelect.m_strSelCompNo = "" Then  '清除
                TextBox2.Text = ""
                TextBox2.Tag = ""
            Else
                TextBox2.Text = objCompanySelect.m_strSelCompNo & "|" & objCompanySelect.m_strSelCompName
                TextBox2.Tag = Trim(objCompanySelect.m_strSelCompNo)
            End If
        End If

        objCompanySelect.Dispose()
        objCompanySelect = Nothing

        ' Focus returns to the search box so Enter runs the query with the new supplier; choosing
        ' a supplier does not requery by itself.
        TextBox1.Focus()

        Exit Sub
errProc:
        ' The error path also disposes of the dialog before clearing the error.
        objCompanySelect.Dispose()
        objCompanySelect = Nothing
        Err.Clear()
    End Sub

End Class
