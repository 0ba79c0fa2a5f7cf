''' <summary>
''' Reports outgoing stock bills for the current chain within a date-time range, in five tabbed list
''' views: bill headers, bill lines, totals per item, totals per OutDepartName and totals per item
''' type. Load fills the filter boxes from one lookup query, sets the default range and fills tab 0.
''' Each refresh method then reads the same filter controls, builds SQL text into sqlstr, loads it
''' into the shared mds data set and rebuilds its own list, ending with a highlighted total row. Tab
''' Tags mark loaded tabs: selecting a tab re-queries only when its Tag is empty, and Button1
''' empties them all first.
''' </summary>
Public Class frmStockRepOutTJ
    ''' <summary>
    ''' True only while Load runs. The tab-change and combo-box handlers exit early while it is set,
    ''' so filling the combo boxes and creating tabs during setup triggers no extra queries or focus
    ''' moves.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Server date read once at load; only its date part is used, as the day that anchors the
    ''' default range.
    ''' </summary>
    Dim m_datServerTime As Date
    ''' <summary>
    ''' Text of the most recent error caught by any handler here. It is overwritten each time, and
    ''' only the refresh methods show it to the user.
    ''' </summary>
    Dim ErrInfo As String

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal, e.g. a'b becomes
    ''' a''b. The combo-box, search-box and chain values in every query pass through it; the
    ''' formatted picker dates do not.
    ''' </summary>
    Private Function SqlText(ByVal strText As String) As String
        Return Replace(strText, "'", "''")
    End Function

    Private Sub frmStockRepOutTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to EntryErr, which only records the message. Unlike the refresh methods,
        ' nothing is shown, and the remaining setup steps are skipped.
        On Error GoTo EntryErr
        m_datServerTime = GetServerDate()

        ' The default start is today's server date combined with the time of day of the
        ' night-check time. Assigning DateTime1 can also run DateTime1_ValueChanged, so the
        ' earliest-day clamp applies to this default as well.
        DateTime1.Value = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        ' The end is 23.9999 hours later, which is 86399.64 seconds. With a 06:00:00 night check,
        ' the range runs from 06:00:00 today to 05:59:59.64 tomorrow. The queries'
        ' second-precision format sends that end as 05:59:59, so the next day's 06:00:00 falls
        ' outside.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        '默认显示当天记录

        TextBox1.Text = ""
        ' InitBasicItem must run before the first refresh, because the refresh reads the boxes'
        ' "<所有>" text to decide which filters to skip. An empty ComboBox5, for example, would add
        ' an OutReciveMan='' condition.
        InitBasicItem()
        RefreshStockBill1()


        ' Marks tab 0 as already loaded, so reselecting it does not re-query; the other Tags stay
        ' empty, so each of those tabs queries when selected. No refresh method sets a Tag, so
        ' tabs 1 to 4 re-query on every selection.
        TabControl1.Tabs(0).Tag = "1"
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""
        TabControl1.Tabs(4).Tag = ""

        '**************************
        Call ReSetListViewOrder()
        '**************************

        m_blnIsFristRefresh = False

        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Makes each list view's headers clickable only when ReadReportConfigSub returns True for that
    ''' list, and non-clickable otherwise. WinForms raises no ColumnClick for non-clickable headers,
    ''' so the ColumnClick sorting handlers below only take effect on lists for which it returned
    ''' True.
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

    ''' <summary>
    ''' Passes the clicked column index to ListViewSetOrder. An error is recorded in ErrInfo and
    ''' otherwise ignored. The four handlers that follow do the same for ListView2 to ListView5.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrHandle

        Call ListViewSetOrder(ListView1, e.Column)

        Exit Sub
ErrHandle:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo ErrHandle

        Call ListViewSetOrder(ListView2, e.Column)

        Exit Sub
ErrHandle:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo ErrHandle

        Call ListViewSetOrder(ListView3, e.Column)

        Exit Sub
ErrHandle:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error GoTo ErrHandle

        Call ListViewSetOrder(ListView4, e.Column)

        Exit Sub
ErrHandle:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub
    Private Sub ListView5_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView5.ColumnClick
        On Error GoTo ErrHandle

        Call ListViewSetOrder(ListView5, e.Column)

        Exit Sub
ErrHandle:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches the tab control to the form's right and bottom edges from its current Left and
    ''' Top. For example, a 1000x700 client area with the tab control at (0,60) gives a 1000x640 tab
    ''' control. GroupBox1 takes the same width.
    ''' </summary>
    Private Sub frmStockRepOutTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo EntryErr

        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the tab page with its group box, leaving a 2-pixel bottom margin, then sizes the list
    ''' 4 pixels narrower and 10 pixels shorter than the box. A 600x400 page with the box at (0,0)
    ''' gives a 600x398 box and a 596x388 list. The four panel handlers that follow apply the same
    ''' margins to their own box and list.
    ''' </summary>
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo EntryErr
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2

        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo EntryErr
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2

        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub
    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo EntryErr
        GroupBoxC1.Width = TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2

        ListView3.Width = GroupBoxC1.Width - 4
        ListView3.Height = GroupBoxC1.Height - 10


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub
    Private Sub TabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize
        On Error GoTo EntryErr
        GroupBoxD1.Width = TabControlPanel4.ClientSize.Width - GroupBoxD1.Left
        GroupBoxD1.Height = TabControlPanel4.ClientSize.Height - GroupBoxD1.Top - 2

        ListView4.Width = GroupBoxD1.Width - 4
        ListView4.Height = GroupBoxD1.Height - 10


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub
    Private Sub TabControlPanel5_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel5.Resize
        On Error GoTo EntryErr
        GroupBoxE1.Width = TabControlPanel5.ClientSize.Width - GroupBoxE1.Left
        GroupBoxE1.Height = TabControlPanel5.ClientSize.Height - GroupBoxE1.Top - 2

        ListView5.Width = GroupBoxE1.Width - 4
        ListView5.Height = GroupBoxE1.Height - 10


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Queries the newly selected tab only if its Tag is empty, so a tab whose Tag is set keeps its
    ''' current rows. During Load the handler exits at once, so setting up the tabs never triggers a
    ''' second query.
    ''' </summary>
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo EntryErr

        If m_blnIsFristRefresh = True Then Exit Sub

        ' Each tab index maps to its own refresh method; an index outside 0 to 4 does nothing.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then Call RefreshStockBill1()
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then Call RefreshStockBill2()
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then Call RefreshStockBill3()
            Case 3
                If TabControl1.Tabs(3).Tag = "" Then Call RefreshStockBill4()
            Case 4
                If TabControl1.Tabs(4).Tag = "" Then Call RefreshStockBill5()
        End Select

        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the five filter boxes. Each box first gets "&lt;所有&gt;", the entry every refresh
    ''' method treats as no filter. ComboBox4 also gets the two audit states, which every query maps
    ''' to CheckFlag&gt;0 and CheckFlag=0.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo EntryErr

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        ComboBox4.Items.Add("<所有>") '显示所有
        ComboBox4.Items.Add("已审核")
        ComboBox4.Items.Add("未审核")
        ComboBox5.Items.Add("<所有>")

        ' One UNION query returns all lookup lists at once, tagging each row with MRID: 1 for
        ' stock names, 2 for item types from TR_Item_Type rows with SysFlag=0, and 3 for receiver
        ' and department entries, whose Item_Type tells them apart. Rows for the current chain and
        ' rows with an empty Chain_No are both included. UNION drops duplicate rows, so a name
        ' stored under both appears once.
        sqlstr = "SELECT 1 AS MRID,Item_Name,'' AS Item_Type FROM TR_Basic_Item WHERE Item_Type='仓库名称'" & _
                      " AND (Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' OR Chain_No='')"
        sqlstr += " UNION SELECT 3 AS MRID,Item_Name,Item_Type FROM TR_Basic_Item WHERE (Item_Type='仓库领用人' OR Item_Type='仓库领用部门')" & _
                      " AND (Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' OR Chain_No='')"
        sqlstr += " UNION SELECT 2 AS MRID,Item_Type AS Item_Name,'' AS Item_Type FROM TR_Item_Type WHERE SysFlag=0" & _
                      " AND (Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "' OR Chain_No='')"
        ' Sorting by MRID and then by name keeps each box's entries in name order after its "<所有>"
        ' entry.
        sqlstr += " ORDER BY MRID,Item_Name ASC"
        ' mds is shared by every query here, so its previous rows are cleared before it is
        ' replaced.
        If (mds Is Nothing) = False Then mds.Clear()
        mds = mdlDataBase.GetDateSet(sqlstr, True, False)

        If (mds Is Nothing) = False Then
            If mds.Tables.Count > 0 Then
                Dim IntMRID As Integer
                Dim ItemCount As Integer
                Dim StrItemType As String

                ' With no rows, the boxes keep only their "<所有>" entry.
                ItemCount = mds.Tables(0).Rows.Count
                If ItemCount > 0 Then

                    For ii = 0 To ItemCount - 1
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("MRID")) = False Then
                            ' A null MRID becomes 0, matches no branch below, and so skips the
                            ' row.
                            IntMRID = CType(mds.Tables(0).Rows(ii).Item("MRID"), Integer)
                        Else
                            IntMRID = 0
                        End If

                        ' Item_Type is blank for MRID 1 and 2 rows, so it only matters for MRID 3.
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Type")) = False Then
                            StrItemType = mds.Tables(0).Rows(ii).Item("Item_Type")
                        Else
                            StrItemType = ""
                        End If

                        ' Routes each row by MRID: 1 goes to ComboBox1 and 2 goes to ComboBox2.
                        ' For MRID 3, rows whose Item_Type is "仓库领用人" go to ComboBox5 and every
                        ' other MRID-3 row goes to ComboBox3. Null names are skipped and the rest
                        ' are trimmed.
                        If IntMRID = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Name")) = False Then ComboBox1.Items.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Name"), String)))

                        ElseIf IntMRID = 2 Then

                            If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Name")) = False Then ComboBox2.Items.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Name"), String)))
                        ElseIf IntMRID = 3 Then
                            If StrItemType = "仓库领用人" Then
                                If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Name")) = False Then ComboBox5.Items.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Name"), String)))
                            Else
                                If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Name")) = False Then ComboBox3.Items.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Name"), String)))
                            End If

                        End If
                    Next
                End If
            End If

            ' The rows are no longer needed once their names are in the boxes.
            mds.Clear()
        End If

        '显示所有
        ComboBox1.Text = "<所有>"
        ' Together with ComboBox1 above, every box shows "<所有>", so the first query filters only
        ' on chain and date. These Text changes can raise SelectedIndexChanged, which the
        ' first-refresh flag suppresses.
        ComboBox2.Text = "<所有>"
        ComboBox3.Text = "<所有>"
        ComboBox4.Text = "<所有>"
        ComboBox5.Text = "<所有>"

        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView1 with one row per bill header whose TradeType is 1, 3 or null, then a total
    ''' row. ComboBox1 filters StockName, ComboBox3 OutDepartName, ComboBox4 CheckFlag and ComboBox5
    ''' OutReciveMan. TextBox1 filters bill number, order number and remarks. ComboBox2 takes no
    ''' part in this query.
    ''' </summary>
    Private Sub RefreshStockBill1()
        ' Any runtime error jumps to EntryErr, which keeps the message in ErrInfo, empties the
        ' list and shows the message to the user.
        On Error GoTo EntryErr

        Dim datTime1 As Date
        Dim StrStatus As String
        Dim IntLastSelectItemIndex As Integer
        IntLastSelectItemIndex = 0
        ' Remembers the selected row's position, not its bill, so after the re-query the row now
        ' at that position is selected. With no selection, the first row is chosen.
        If ListView1.SelectedItems.Count > 0 Then IntLastSelectItemIndex = ListView1.SelectedItems(0).Index

        Dim ItemSum1 As Double
        Dim ItemSum2 As Double
        ' Long because it is reused: once the row count is read, it holds the last row index.
        Dim ItemCount As Long

        ItemSum1 = 0
        ItemSum2 = 0

        Dim LvnX As ListViewItem
        ListView1.Items.Clear()

        Dim StrStockName As String
        Dim StrDepartName As String
        StrStockName = Trim(ComboBox1.Text)
        StrDepartName = Trim(ComboBox3.Text)

        ' The "<所有>" entry becomes an empty string, which the conditions below read as no filter.
        If StrStockName = "<所有>" Then StrStockName = ""
        If StrDepartName = "<所有>" Then StrDepartName = ""

        ' Only this tab keeps bills with a null TradeType. The line, item, department and type
        ' tabs require TradeType 1 or 3 on the header.
        sqlstr = "Select a.* From TR_Stock_Bill a " & _
                 "WHERE (a.TradeType=1 Or a.TradeType=3 Or a.TradeType Is Null) And a.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        ' All five tabs use the full date and time of both pickers, to the second.
        sqlstr += " And a.TradeTime>='" & Trim(DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        ' Both bounds are inclusive, so a bill stamped exactly at either picker's time, to the
        ' second, is included.
        sqlstr += " And a.TradeTime<='" & Trim(DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")) & "'"
        If StrStockName <> "" And StrStockName <> "<所有>" Then sqlstr += " And a.StockName='" & SqlText(Trim(StrStockName)) & "'"
        ' In this tab ComboBox3 filters the header's OutDepartName; an emptied value adds nothing.
        If StrDepartName.Length > 0 Then sqlstr += " And a.OutDepartName='" & SqlText(Trim(StrDepartName)) & "'"
        ' "已审核" keeps bills whose CheckFlag is above 0, and "未审核" keeps those whose CheckFlag is
        ' 0. Any other text, including "<所有>", adds nothing. A null CheckFlag matches neither
        ' condition, so such bills drop out once an audit state is chosen.
        If (Trim(ComboBox4.Text) = "已审核") Then
            sqlstr += " AND a.CheckFlag>0"
        ElseIf (Trim(ComboBox4.Text) = "未审核") Then
            sqlstr += " AND a.CheckFlag=0"
        End If
        ' ComboBox5 is compared with "<所有>" directly, so any other text, even an empty one,
        ' becomes an exact OutReciveMan condition.
        If Trim(ComboBox5.Text) <> "<所有>" Then sqlstr += " And a.OutReciveMan='" & SqlText(Trim(ComboBox5.Text)) & "'"
        ' Bill_No and OrderNo match on a suffix, while Remarks can match anywhere. A search for
        ' 0012 finds bill AB0012 but not AB00123, and it also finds any bill whose remarks contain
        ' 0012.
        If Trim(TextBox1.Text) <> "" Then
            sqlstr += " And (a.Bill_No Like '%" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr += " Or a.OrderNo Like '%" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr += " Or a.Remarks Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If
        sqlstr += " Order By a.Bill_No ASC"
        ' Clears the rows left in mds by the previous query before the new result replaces it.
        If (mds Is Nothing) = False Then mds.Clear()
        mds = mdlDataBase.GetDateSet(sqlstr, True, False)
        If (mds Is Nothing) = False Then

            If mds.Tables.Count > 0 Then
                ItemCount = mds.Tables(0).Rows.Count
                If ItemCount > 0 Then
                    ' ItemCount now holds the last row index: 3 rows loop over 0 to 2, and the
                    ' total row reports ItemCount + 1 = 3.
                    ItemCount = ItemCount - 1

                    For ii = 0 To ItemCount
                        LvnX = New ListViewItem()
                        ' A null column is shown as a single space. Every branch adds exactly one
                        ' subitem, so the cells stay aligned with the column headers.
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Bill_No")) = False Then
                            LvnX.Text = CType(mds.Tables(0).Rows(ii).Item("Bill_No"), String)
                        Else
                            LvnX.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("TradeMan")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("TradeMan"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("TradeTime")) = False Then
                            datTime1 = CType(mds.Tables(0).Rows(ii).Item("TradeTime"), Date)
                            ' The time is shown to the minute, although the filter compares to the
                            ' second.
                            LvnX.SubItems.Add(Trim(datTime1.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        ' An unmatched or null TradeType shows a blank. The comparisons are
                        ' late-bound on the raw column value.
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("TradeType")) = False Then
                            If (mds.Tables(0).Rows(ii).Item("TradeType") = 0) Then ' 0=采购入库;1=出库;2=采购退货;3=仓库退料;
                                LvnX.SubItems.Add("采购")
                            ElseIf (mds.Tables(0).Rows(ii).Item("TradeType") = 1) Then
                                LvnX.SubItems.Add("出库")
                            ElseIf (mds.Tables(0).Rows(ii).Item("TradeType") = 2) Then
                                LvnX.SubItems.Add("退货")
                            ElseIf (mds.Tables(0).Rows(ii).Item("TradeType") = 3) Then
                                LvnX.SubItems.Add("退库")
                            Else
                                LvnX.SubItems.Add(" ")
                            End If
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        ' Any CheckFlag above 0 shows as audited; 0, a negative value or null
                        ' shows as not audited. StrStatus is then reused to hold the department
                        ' text.
                        StrStatus = "未审"
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("CheckFlag")) = False Then
                            If (mds.Tables(0).Rows(ii).Item("CheckFlag") > 0) Then StrStatus = "已审"
                        End If

                        LvnX.SubItems.Add(StrStatus)
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("OutDepartName")) = False Then
                            StrStatus = Trim(CType(mds.Tables(0).Rows(ii).Item("OutDepartName"), String))
                        Else
                            StrStatus = " "
                        End If

                        LvnX.SubItems.Add(StrStatus)
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("OutReciveMan")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("OutReciveMan"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If


                        If IsDBNull(mds.Tables(0).Rows(ii).Item("StockName")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("StockName"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        ' Only non-null counts and values feed the totals. The cell shows the
                        ' database value's own ToString, not a two-decimal format.
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("ItemCount")) = False Then
                            ItemSum1 += CType(mds.Tables(0).Rows(ii).Item("ItemCount"), Double)
                            LvnX.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("ItemCount").ToString))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("ItemValue")) = False Then
                            ItemSum2 += CType(mds.Tables(0).Rows(ii).Item("ItemValue"), Double)
                            LvnX.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("ItemValue").ToString))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Remarks")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Remarks"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("OrderNo")) = False Then
                            LvnX.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("OrderNo").ToString))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        ListView1.Items.Add(LvnX)
                    Next
                    ' In the total row, "n 条" sits under the second column and the two sums sit
                    ' under the count and value columns (subitems 8 and 9). Blanks keep every
                    ' other column aligned. Sums print with two decimals, so 12.5 + 3 shows as
                    ' 15.50. Only this row gets the Tag "0".
                    LvnX = New ListViewItem()
                    LvnX.Text = "合计:"
                    LvnX.SubItems.Add(Trim((ItemCount + 1).ToString) & " 条")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(ItemSum1.ToString("F2"))
                    LvnX.SubItems.Add(ItemSum2.ToString("F2"))
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.Tag = "0"
                    LvnX.BackColor = Color.NavajoWhite
                    ' With UseItemStyleForSubItems set, the NavajoWhite back colour covers the
                    ' whole row, not just the first cell.
                    LvnX.UseItemStyleForSubItems = True
                    ListView1.Items.Add(LvnX)
                End If
            End If
            mds.Clear()
        End If

        ' Selects only when the remembered index still exists. The total row counts as an item, so
        ' the index can land on it.
        If ListView1.Items.Count > IntLastSelectItemIndex Then ListView1.Items(IntLastSelectItemIndex).Selected = True


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
        ListView1.Items.Clear()
        MsgBox("查询失败: " & ErrInfo)
    End Sub

    ''' <summary>
    ''' Fills ListView2 with one row per bill line, taken from TR_Stock_Bill_Item joined to its
    ''' TR_Stock_Bill header by Bill_No and ordered by bill, item type and item number. A total row
    ''' follows. Unlike tab 0, the header's TradeType must be 1 or 3. Here ComboBox2 filters the
    ''' line's Item_Type and ComboBox3 filters the header's OutDepartName.
    ''' </summary>
    Private Sub RefreshStockBill2()
        On Error GoTo EntryErr

        Dim datTime1 As Date
        Dim ItemOutValue As Double
        Dim ItemPrice As Double
        Dim IntLastSelectItemIndex As Integer
        IntLastSelectItemIndex = 0
        If ListView2.SelectedItems.Count > 0 Then IntLastSelectItemIndex = ListView2.SelectedItems(0).Index

        Dim ItemSum1 As Double
        Dim ItemSum2 As Double


        ItemSum1 = 0
        ItemSum2 = 0

        Dim LvnX As ListViewItem
        Dim ItemCount As Long

        Dim RowNo As Double

        ListView2.Items.Clear()

        Dim StrStockName As String
        Dim StrDepartName As String
        Dim StrItemType As String

        StrStockName = Trim(ComboBox1.Text)
        ' In this method and the three that follow, StrDepartName carries the item-type filter
        ' from ComboBox2 and StrItemType carries the OutDepartName filter from ComboBox3.
        StrDepartName = Trim(ComboBox2.Text) 'Item_Type
        StrItemType = Trim(ComboBox3.Text)

        If StrStockName = "<所有>" Then StrStockName = ""
        If StrDepartName = "<所有>" Then StrDepartName = ""
        If StrItemType = "<所有>" Then StrItemType = ""

        ' The price is rounded to two decimals in SQL. Count and value are the line's own
        ' Item_CountOut and Item_ValueOut, aliased SumCount and SumValue as in the grouped tabs.
        sqlstr = "Select a.Bill_No,b.TradeTime,b.StockName,b.OutDepartName,b.OutReciveMan,a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Type,Round(a.Item_Price,2)As Item_Price,"
        sqlstr += "a.Item_CountOut As SumCount,a.Item_ValueOut As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr += " WHERE a.Bill_No=b.Bill_No And (b.TradeType=1 Or b.TradeType=3) And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"

        sqlstr += " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr += " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If StrStockName <> "" And StrStockName <> "<所有>" Then sqlstr += " And b.StockName='" & SqlText(Trim(StrStockName)) & "'"
        If StrDepartName.Length > 0 Then sqlstr += " And a.Item_Type='" & SqlText(Trim(StrDepartName)) & "'"
        If StrItemType.Length > 0 Then sqlstr += " And b.OutDepartName='" & SqlText(Trim(StrItemType)) & "'"
        If (Trim(ComboBox4.Text) = "已审核") Then
            sqlstr += " AND b.CheckFlag>0"
        ElseIf (Trim(ComboBox4.Text) = "未审核") Then
            sqlstr += " AND b.CheckFlag=0"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then sqlstr += " And b.OutReciveMan='" & SqlText(Trim(ComboBox5.Text)) & "'"
        ' The search text must equal Item_No or Item_Type, or appear anywhere in Item_Spell or
        ' Item_Name. Bill and order numbers are not searched in this tab.
        If Trim(TextBox1.Text) <> "" Then
            sqlstr += " And (a.Item_No='" & SqlText(Trim(TextBox1.Text)) & "' Or a.Item_Type='" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr += " Or a.Item_Spell Like '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.Item_Name Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If

        sqlstr += " Order By a.Bill_No,a.Item_Type,a.Item_No ASC"
        If (mds Is Nothing) = False Then mds.Clear()
        mds = mdlDataBase.GetDateSet(sqlstr, True, False)
        If (mds Is Nothing) = False Then

            If mds.Tables.Count > 0 Then
                ItemCount = mds.Tables(0).Rows.Count
                If ItemCount > 0 Then
                    ItemCount = ItemCount - 1

                    For ii = 0 To ItemCount
                        LvnX = New ListViewItem()

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Bill_No")) = False Then
                            LvnX.Text = CType(mds.Tables(0).Rows(ii).Item("Bill_No"), String)
                        Else
                            LvnX.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("TradeTime")) = False Then
                            datTime1 = CType(mds.Tables(0).Rows(ii).Item("TradeTime"), Date)
                            LvnX.SubItems.Add(datTime1.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_No")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Item_No"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Name")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Name"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Type")) = False Then
                            ' StrItemType is overwritten for each row. Its filter value was
                            ' already copied into sqlstr, so the query is unaffected.
                            StrItemType = Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Type"), String))
                        Else
                            StrItemType = " "
                        End If
                        LvnX.SubItems.Add(StrItemType)

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Unite")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Unite"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        ' A null count or value is treated as 0 from here on.
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("SumCount")) = False Then
                            RowNo = CType(mds.Tables(0).Rows(ii).Item("SumCount"), Double)

                        Else
                            RowNo = 0
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("SumValue")) = False Then
                            ItemOutValue = CType(mds.Tables(0).Rows(ii).Item("SumValue"), Double)
                        Else
                            ItemOutValue = 0
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Price")) = False Then
                            ItemPrice = CType(mds.Tables(0).Rows(ii).Item("Item_Price"), Double)
                        Else
                            ItemPrice = 0
                        End If

                        ' A zero price, count or value is shown as a blank cell. Zero amounts are
                        ' also left out of the totals, which they would not change anyway.
                        If ItemPrice = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            LvnX.SubItems.Add(Trim(ItemPrice.ToString))
                        End If

                        If RowNo = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            ItemSum1 += RowNo
                            LvnX.SubItems.Add(Trim(RowNo.ToString))
                        End If

                        If ItemOutValue = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            ItemSum2 += ItemOutValue
                            LvnX.SubItems.Add(Trim(ItemOutValue.ToString))
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("StockName")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("StockName"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("OutDepartName")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("OutDepartName"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If


                        If IsDBNull(mds.Tables(0).Rows(ii).Item("OutReciveMan")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("OutReciveMan"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If


                        ListView2.Items.Add(LvnX)
                    Next
                    ' In the total row, "n 条" sits under the time column and the sums sit under
                    ' the count and value columns (subitems 7 and 8). Blanks fill the rest.
                    LvnX = New ListViewItem()
                    LvnX.Text = "合计:"
                    LvnX.SubItems.Add(Trim((ItemCount + 1).ToString) & " 条")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(ItemSum1.ToString("F2"))
                    LvnX.SubItems.Add(ItemSum2.ToString("F2"))
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.BackColor = Color.NavajoWhite
                    LvnX.UseItemStyleForSubItems = True
                    ListView2.Items.Add(LvnX)
                End If
            End If
            mds.Clear()
        End If

        If ListView2.Items.Count > IntLastSelectItemIndex Then ListView2.Items(IntLastSelectItemIndex).Selected = True


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
        ListView2.Items.Clear()
        MsgBox("查询失败: " & ErrInfo)
    End Sub

    ''' <summary>
    ''' Fills ListView3 with one row per item, summing line counts and values over the filtered
    ''' bills. Items are grouped by number, name, type and unit, so one Item_No with two names or
    ''' two units yields two rows.
    ''' </summary>
    Private Sub RefreshStockBill3()
        On Error GoTo EntryErr

        Dim PP As Double

        Dim RowNo1 As Double
        Dim RowNo2 As Double

        Dim IntLastSelectItemIndex As Integer
        IntLastSelectItemIndex = 0
        If ListView3.SelectedItems.Count > 0 Then IntLastSelectItemIndex = ListView3.SelectedItems(0).Index

        Dim ItemSum1 As Double
        Dim ItemSum2 As Double
        ItemSum1 = 0
        ItemSum2 = 0

        Dim LvnX As ListViewItem
        Dim ItemCount As Long

        ListView3.Items.Clear()

        Dim StrItemType As String
        Dim StrStockName As String
        Dim StrDepartName As String

        StrStockName = Trim(ComboBox1.Text)
        StrDepartName = Trim(ComboBox2.Text) 'Item_Type
        StrItemType = Trim(ComboBox3.Text)

        If StrStockName = "<所有>" Then StrStockName = ""
        If StrDepartName = "<所有>" Then StrDepartName = ""
        If StrItemType = "<所有>" Then StrItemType = ""

        sqlstr = "Select a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Type,"
        sqlstr += "Sum(a.Item_CountOut)As SumCount,Sum(a.Item_ValueOut)As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr += " WHERE a.Bill_No=b.Bill_No And (b.TradeType=1 Or b.TradeType=3) And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"

        sqlstr += " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr += " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If StrStockName <> "" And StrStockName <> "<所有>" Then sqlstr += " And b.StockName='" & SqlText(Trim(StrStockName)) & "'"
        If StrDepartName.Length > 0 Then sqlstr += " And a.Item_Type='" & SqlText(Trim(StrDepartName)) & "'"
        If StrItemType.Length > 0 Then sqlstr += " And b.OutDepartName='" & SqlText(Trim(StrItemType)) & "'"
        If (Trim(ComboBox4.Text) = "已审核") Then
            sqlstr += " AND b.CheckFlag>0"
        ElseIf (Trim(ComboBox4.Text) = "未审核") Then
            sqlstr += " AND b.CheckFlag=0"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then sqlstr += " And b.OutReciveMan='" & SqlText(Trim(ComboBox5.Text)) & "'"
        If Trim(TextBox1.Text) <> "" Then
            sqlstr += " And (a.Item_No='" & SqlText(Trim(TextBox1.Text)) & "' Or a.Item_Type='" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr += " Or a.Item_Spell Like '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.Item_Name Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If

        ' Grouping runs after every filter, so each total covers only the lines that passed the
        ' search and the combo-box conditions.
        sqlstr += " Group By a.Item_No,a.Item_Name,a.Item_Type,a.Item_Unite Order By a.Item_Type,a.Item_No ASC"

        If (mds Is Nothing) = False Then mds.Clear()
        mds = mdlDataBase.GetDateSet(sqlstr, True, False)
        If (mds Is Nothing) = False Then

            If mds.Tables.Count > 0 Then
                ItemCount = mds.Tables(0).Rows.Count
                If ItemCount > 0 Then
                    ItemCount = ItemCount - 1

                    For ii = 0 To ItemCount
                        LvnX = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_No")) = False Then
                            LvnX.Text = CType(mds.Tables(0).Rows(ii).Item("Item_No"), String)
                        Else
                            LvnX.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Name")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Name"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Type")) = False Then
                            StrItemType = Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Type"), String))
                        Else
                            StrItemType = " "
                        End If
                        LvnX.SubItems.Add(StrItemType)

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Unite")) = False Then
                            LvnX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(ii).Item("Item_Unite"), String)))
                        Else
                            LvnX.SubItems.Add(" ")
                        End If

                        ' A null sum, such as from an all-null column, counts as 0.
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("SumCount")) = False Then
                            RowNo1 = CType(mds.Tables(0).Rows(ii).Item("SumCount"), Double)
                        Else
                            RowNo1 = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("SumValue")) = False Then
                            RowNo2 = CType(mds.Tables(0).Rows(ii).Item("SumValue"), Double)
                        Else
                            RowNo2 = 0
                        End If

                        If RowNo1 = 0 Then
                            PP = 0
                        Else
                            ' The average unit price is total value over total count, rounded to
                            ' two decimals with .NET's default round-half-to-even. A value of 25
                            ' over a count of 3 gives 8.33, and 0.125 rounds to 0.12. A zero count
                            ' yields 0 instead of dividing, and a zero price shows blank.
                            PP = Math.Round(RowNo2 / RowNo1, 2)
                        End If


                        If PP = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            LvnX.SubItems.Add(Trim(PP.ToString))
                        End If

                        ' A zero total is shown blank and left out of the column sums.
                        If RowNo1 = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            ItemSum1 += RowNo1
                            LvnX.SubItems.Add(Trim(RowNo1.ToString))
                        End If

                        If RowNo2 = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            ItemSum2 += RowNo2
                            LvnX.SubItems.Add(Trim(RowNo2.ToString))
                        End If

                        ListView3.Items.Add(LvnX)
                    Next
                    ' In the total row, "n 条" sits under the name column, blanks cover the type,
                    ' unit and price columns, and the sums sit under count and value. No price
                    ' total is shown.
                    LvnX = New ListViewItem()
                    LvnX.Text = "合计:"
                    LvnX.SubItems.Add(Trim((ItemCount + 1).ToString) & " 条")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(" ")
                    LvnX.SubItems.Add(ItemSum1.ToString("F2"))
                    LvnX.SubItems.Add(ItemSum2.ToString("F2"))
                    LvnX.BackColor = Color.NavajoWhite
                    LvnX.UseItemStyleForSubItems = True
                    ListView3.Items.Add(LvnX)
                End If
            End If
            mds.Clear()
        End If

        If ListView3.Items.Count > IntLastSelectItemIndex Then ListView3.Items(IntLastSelectItemIndex).Selected = True


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
        ListView3.Items.Clear()
        MsgBox("查询失败: " & ErrInfo)
    End Sub

    ''' <summary>
    ''' Fills ListView4 with one row per OutDepartName, giving the summed count and value and their
    ''' average price. All bills with a null OutDepartName form one group, shown blank. The filters
    ''' are the same as in the line and item tabs.
    ''' </summary>
    Private Sub RefreshStockBill4()
        On Error GoTo EntryErr

        Dim PP As Double

        Dim RowNo1 As Double
        Dim RowNo2 As Double

        Dim IntLastSelectItemIndex As Integer
        IntLastSelectItemIndex = 0
        If ListView4.SelectedItems.Count > 0 Then IntLastSelectItemIndex = ListView4.SelectedItems(0).Index

        Dim ItemSum1 As Double
        Dim ItemSum2 As Double
        ItemSum1 = 0
        ItemSum2 = 0

        Dim LvnX As ListViewItem
        Dim ItemCount As Long

        ListView4.Items.Clear()

        Dim StrItemType As String
        Dim StrStockName As String
        Dim StrDepartName As String

        StrStockName = Trim(ComboBox1.Text)
        StrDepartName = Trim(ComboBox2.Text) 'Item_Type
        StrItemType = Trim(ComboBox3.Text)

        If StrStockName = "<所有>" Then StrStockName = ""
        If StrDepartName = "<所有>" Then StrDepartName = ""
        If StrItemType = "<所有>" Then StrItemType = ""

        sqlstr = "Select b.OutDepartName,Sum(a.Item_CountOut)As SumCount,Sum(a.Item_ValueOut)As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr += " WHERE a.Bill_No=b.Bill_No And (b.TradeType=1 Or b.TradeType=3) And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"

        sqlstr += " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr += " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If StrStockName <> "" And StrStockName <> "<所有>" Then sqlstr += " And b.StockName='" & SqlText(Trim(StrStockName)) & "'"
        If StrDepartName.Length > 0 Then sqlstr += " And a.Item_Type='" & SqlText(Trim(StrDepartName)) & "'"
        If StrItemType.Length > 0 Then sqlstr += " And b.OutDepartName='" & SqlText(Trim(StrItemType)) & "'"
        If (Trim(ComboBox4.Text) = "已审核") Then
            sqlstr += " AND b.CheckFlag>0"
        ElseIf (Trim(ComboBox4.Text) = "未审核") Then
            sqlstr += " AND b.CheckFlag=0"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then sqlstr += " And b.OutReciveMan='" & SqlText(Trim(ComboBox5.Text)) & "'"
        If Trim(TextBox1.Text) <> "" Then
            sqlstr += " And (a.Item_No='" & SqlText(Trim(TextBox1.Text)) & "' Or a.Item_Type='" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr += " Or a.Item_Spell Like '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.Item_Name Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If

        ' Rows are ordered by department name, and the item filters still apply line by line
        ' before summing.
        sqlstr += " Group By b.OutDepartName Order By b.OutDepartName ASC"
        If (mds Is Nothing) = False Then mds.Clear()
        mds = mdlDataBase.GetDateSet(sqlstr, True, False)
        If (mds Is Nothing) = False Then

            If mds.Tables.Count > 0 Then
                ItemCount = mds.Tables(0).Rows.Count
                If ItemCount > 0 Then
                    ItemCount = ItemCount - 1

                    For ii = 0 To ItemCount
                        LvnX = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("OutDepartName")) = False Then
                            LvnX.Text = CType(mds.Tables(0).Rows(ii).Item("OutDepartName"), String)
                        Else
                            LvnX.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("SumCount")) = False Then
                            RowNo1 = CType(mds.Tables(0).Rows(ii).Item("SumCount"), Double)
                        Else
                            RowNo1 = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("SumValue")) = False Then
                            RowNo2 = CType(mds.Tables(0).Rows(ii).Item("SumValue"), Double)
                        Else
                            RowNo2 = 0
                        End If
                        If RowNo1 = 0 Then
                            PP = 0
                        Else
                            ' Uses the same average-price rule as the item tab: a total value of
                            ' 100 over a count of 8 gives 12.5.
                            PP = Math.Round(RowNo2 / RowNo1, 2)
                        End If

                        If PP = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            LvnX.SubItems.Add(Trim(PP.ToString))
                        End If

                        If RowNo1 = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            ItemSum1 += RowNo1
                            LvnX.SubItems.Add(Trim(RowNo1.ToString))
                        End If

                        If RowNo2 = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            ItemSum2 += RowNo2
                            LvnX.SubItems.Add(Trim(RowNo2.ToString))
                        End If

                        ListView4.Items.Add(LvnX)
                    Next
                    ' In the total row, "n 条" sits under the price column and the sums sit under
                    ' count and value.
                    LvnX = New ListViewItem()
                    LvnX.Text = "合计:"
                    LvnX.SubItems.Add(Trim((ItemCount + 1).ToString) & " 条")
                    LvnX.SubItems.Add(ItemSum1.ToString("F2"))
                    LvnX.SubItems.Add(ItemSum2.ToString("F2"))
                    LvnX.BackColor = Color.NavajoWhite
                    LvnX.UseItemStyleForSubItems = True
                    ListView4.Items.Add(LvnX)
                End If
            End If
            mds.Clear()
        End If

        If ListView4.Items.Count > IntLastSelectItemIndex Then ListView4.Items(IntLastSelectItemIndex).Selected = True


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
        ListView4.Items.Clear()
        MsgBox("查询失败: " & ErrInfo)
    End Sub

    ''' <summary>
    ''' Fills ListView5 with one row per item type, giving the summed count and value. Rows with a
    ''' null Item_Type form one group, shown blank. The filters are the same as in the other
    ''' line-based tabs.
    ''' </summary>
    Private Sub RefreshStockBill5()
        On Error GoTo EntryErr

        Dim PP As Double

        Dim RowNo1 As Double
        Dim RowNo2 As Double

        Dim IntLastSelectItemIndex As Integer
        IntLastSelectItemIndex = 0
        If ListView5.SelectedItems.Count > 0 Then IntLastSelectItemIndex = ListView5.SelectedItems(0).Index

        Dim ItemSum1 As Double
        Dim ItemSum2 As Double
        ItemSum1 = 0
        ItemSum2 = 0


        Dim LvnX As ListViewItem
        Dim ItemCount As Long

        ListView5.Items.Clear()

        Dim StrItemType As String
        Dim StrStockName As String
        Dim StrDepartName As String

        StrStockName = Trim(ComboBox1.Text)
        StrDepartName = Trim(ComboBox2.Text) 'Item_Type
        StrItemType = Trim(ComboBox3.Text)

        If StrStockName = "<所有>" Then StrStockName = ""
        If StrDepartName = "<所有>" Then StrDepartName = ""
        If StrItemType = "<所有>" Then StrItemType = ""

        sqlstr = "Select a.Item_Type,"
        sqlstr += "Sum(a.Item_CountOut)As SumCount,Sum(a.Item_ValueOut)As SumValue From TR_Stock_Bill_Item a,TR_Stock_Bill b"
        sqlstr += " WHERE a.Bill_No=b.Bill_No And (b.TradeType=1 Or b.TradeType=3) And b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"

        sqlstr += " And b.TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr += " And b.TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        If StrStockName <> "" And StrStockName <> "<所有>" Then sqlstr += " And b.StockName='" & SqlText(Trim(StrStockName)) & "'"
        If StrDepartName.Length > 0 Then sqlstr += " And a.Item_Type='" & SqlText(Trim(StrDepartName)) & "'"
        If StrItemType.Length > 0 Then sqlstr += " And b.OutDepartName='" & SqlText(Trim(StrItemType)) & "'"
        If (Trim(ComboBox4.Text) = "已审核") Then
            sqlstr += " AND b.CheckFlag>0"
        ElseIf (Trim(ComboBox4.Text) = "未审核") Then
            sqlstr += " AND b.CheckFlag=0"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then sqlstr += " And b.OutReciveMan='" & SqlText(Trim(ComboBox5.Text)) & "'"
        If Trim(TextBox1.Text) <> "" Then
            sqlstr += " And (a.Item_No='" & SqlText(Trim(TextBox1.Text)) & "' Or a.Item_Type='" & SqlText(Trim(TextBox1.Text)) & "'"
            sqlstr += " Or a.Item_Spell Like '%" & SqlText(Trim(TextBox1.Text)) & "%' Or a.Item_Name Like '%" & SqlText(Trim(TextBox1.Text)) & "%')"
        End If

        sqlstr += " Group By a.Item_Type Order By a.Item_Type ASC"
        If (mds Is Nothing) = False Then mds.Clear()
        mds = mdlDataBase.GetDateSet(sqlstr, True, False)
        If (mds Is Nothing) = False Then

            If mds.Tables.Count > 0 Then
                ItemCount = mds.Tables(0).Rows.Count
                If ItemCount > 0 Then
                    ItemCount = ItemCount - 1

                    For ii = 0 To ItemCount
                        LvnX = New ListViewItem()

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("Item_Type")) = False Then
                            LvnX.Text = CType(mds.Tables(0).Rows(ii).Item("Item_Type"), String)
                        Else
                            LvnX.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(ii).Item("SumCount")) = False Then
                            RowNo1 = CType(mds.Tables(0).Rows(ii).Item("SumCount"), Double)
                        Else
                            RowNo1 = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(ii).Item("SumValue")) = False Then
                            RowNo2 = CType(mds.Tables(0).Rows(ii).Item("SumValue"), Double)
                        Else
                            RowNo2 = 0
                        End If

                        If RowNo1 = 0 Then
                            PP = 0
                        Else
                            PP = Math.Round(RowNo2 / RowNo1, 2)
                        End If


                        ' This tab has only type, count and value columns. Zero totals are shown
                        ' blank and left out of the column sums.
                        If RowNo1 = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            ItemSum1 += RowNo1
                            LvnX.SubItems.Add(Trim(RowNo1.ToString))
                        End If

                        If RowNo2 = 0 Then
                            LvnX.SubItems.Add(" ")
                        Else
                            ItemSum2 += RowNo2
                            LvnX.SubItems.Add(Trim(RowNo2.ToString))
                        End If

                        ListView5.Items.Add(LvnX)
                    Next

                    ' This total row carries no row count, so the two sums sit directly under the
                    ' count and value columns.
                    LvnX = New ListViewItem()
                    LvnX.Text = "合计:"
                    LvnX.SubItems.Add(ItemSum1.ToString("F2"))
                    LvnX.SubItems.Add(ItemSum2.ToString("F2"))
                    LvnX.BackColor = Color.NavajoWhite
                    LvnX.UseItemStyleForSubItems = True
                    ListView5.Items.Add(LvnX)
                End If
            End If
            mds.Clear()
        End If

        If ListView5.Items.Count > IntLastSelectItemIndex Then ListView5.Items(IntLastSelectItemIndex).Selected = True


        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
        ListView5.Items.Clear()
        MsgBox("查询失败: " & ErrInfo)
    End Sub

    ''' <summary>
    ''' The query button, also fired by Enter in TextBox1. It empties every Tag so each tab
    ''' re-queries with the new filters when next selected, then refreshes the visible tab at once.
    ''' Because its Tag was just emptied, the condition in each case always holds.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo EntryErr
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""
        TabControl1.Tabs(4).Tag = ""

        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then Call RefreshStockBill1()
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then Call RefreshStockBill2()
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then Call RefreshStockBill3()
            Case 3
                If TabControl1.Tabs(3).Tag = "" Then Call RefreshStockBill4()
            Case 4
                If TabControl1.Tabs(4).Tag = "" Then Call RefreshStockBill5()
        End Select

        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the print-setup dialog for the visible tab's list view, with the tab text as the title
    ''' and a subtitle describing the range and filters. After the dialog closes, if its
    ''' m_blnSaveConfitFlag is True, that list's header clickability is reread the same way
    ''' ReSetListViewOrder does it.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo EntryErr

        Dim frmListView As frmListViewPrintSet
        frmListView = New frmListViewPrintSet()


        ' The subtitle shows the stock-name and type box texts as they stand, so an unfiltered box
        ' prints "<所有>". The OutDepartName, audit and receiver filters are not included. Now() is
        ' concatenated in the current culture's default date format.
        frmListView.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", " & _
        "仓库:" & Trim(ComboBox1.Text) & ",类型:" & Trim(ComboBox2.Text) & ", " & _
                                          "查找:" & Trim(TextBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now()
        Select Case TabControl1.SelectedTabIndex
            Case 0
                frmListView.m_objListView = ListView1
                frmListView.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 1
                frmListView.m_objListView = ListView2
                frmListView.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 2
                frmListView.m_objListView = ListView3
                frmListView.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 3
                frmListView.m_objListView = ListView4
                frmListView.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 4
                frmListView.m_objListView = ListView5
                frmListView.m_strReportTitle = TabControl1.SelectedTab.Text
            ' With no tab selected, the method returns before showing the dialog.
            Case Else
                Exit Sub
        End Select

        ' ShowDialog blocks here, so the flag below is read only after the user has closed the
        ' dialog.
        frmListView.ShowDialog()

        If frmListView.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(frmListView.m_objListView) = True Then
                frmListView.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                frmListView.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        frmListView.Dispose()
        frmListView = Nothing

        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles ComboBox1 to ComboBox3. Picking a value only moves focus to TextBox1, so Enter can
    ''' run the query; the lists are not refreshed until Button1 is used. The handler is skipped
    ''' during Load, when InitBasicItem sets the box texts.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged, ComboBox3.SelectedIndexChanged
        On Error GoTo EntryErr

        If m_blnIsFristRefresh = True Then Exit Sub
        TextBox1.Focus()

        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter in the search box runs the same refresh as Button1, passing the key event arguments as
    ''' its EventArgs.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' When m_blnReportFindLongDay is False, a start earlier than m_datReportServerDay is moved
    ''' onto that day's date, keeping the chosen time of day. Picking 06:00 two days before that day
    ''' gives 06:00 on that day. The end picker is not checked.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo EntryErr
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"))
        End If

        Exit Sub
EntryErr:
        ErrInfo = Err.Description
        Err.Clear()
    End Sub


End Class
