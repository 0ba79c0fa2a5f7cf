''' <summary>
''' Lists consumption lines that are flagged for stock, are not yet attached to a stock bill and
''' were traded up to a cutoff time, so they can be carried into a stock-out bill. Load sets the
''' cutoff to server time minus a configured delay and fills two views over the same conditions:
''' per-line detail in ListView1 and per-item sums in ListView2, each ending in a totals row. Date
''' and checkbox changes re-query through Button1_Click. m_blnIsFristRefresh mutes those change
''' handlers while Load runs and while one checkbox clears the other. Button4 hands ListView2 and
''' the cutoff to the bill editor and reloads if it reports an update.
''' </summary>
Public Class frmStockRoomBarCheck
    ''' <summary>
    ''' Stays True until Load has filled both lists. The checkbox handlers also set it briefly, so
    ''' that control changes made by code do not trigger extra queries.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Latest cutoff the user may pick, which is server time less the configured delay.
    ''' DateTime1_ValueChanged pulls any later choice back to this value.
    ''' </summary>
    Private m_datServerTime As Date
    Private Sub frmStockRoomBarCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        ' Uses the server's clock rather than the local one, so every client computes the same
        ' cutoff.
        m_datServerTime = GetServerDate()
        ' A zero or negative setting leaves the server time unchanged. Example: server time 10:30
        ' with a setting of 15 gives a cutoff of 10:15.
        If main_ParamList.m_lngStockRoomBarToStockMinute > 0 Then
            m_datServerTime = m_datServerTime.AddMinutes(-main_ParamList.m_lngStockRoomBarToStockMinute)
        End If
        ' This assignment raises ValueChanged, but the first-refresh flag is still True, so
        ' nothing reloads here. The two refreshes below do the loading.
        DateTime1.Value = m_datServerTime
        ' With no delay the note is pointless and stays hidden. Any positive value shows the
        ' minute count in the note.
        If main_ParamList.m_lngStockRoomBarToStockMinute = 0 Then
            Label2.Text = "注:账目入账0分钟后才可以做库存结转操作."
            Label2.Visible = False
        Else
            Label2.Text = "注:账目入账" & Trim(main_ParamList.m_lngStockRoomBarToStockMinute.ToString) & "分钟后才可以做库存结转操作."
            Label2.Visible = True
        End If
        ' Both lists load before the flag is cleared, so the change handlers cannot start
        ' overlapping queries during Load.
        RefreshStockBill1()
        RefreshStockBill2()
        '初始化列标题头
        ReSetListViewOrder()
        ' From here on, date and checkbox changes re-query.
        m_blnIsFristRefresh = False
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
    ''' <summary>
    ''' The boolean from ReadReportConfigSub decides whether each list's headers are clickable. Only
    ''' clickable headers raise ColumnClick, so this also controls whether the user can sort.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If
        If ReadReportConfigSub(ListView2) Then
            ListView2.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrHandler
        ' Hands the clicked column index to ListViewSetOrder, which does the sorting.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo ErrHandler
        ListViewSetOrder(ListView2, e.Column)
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
    Private Sub frmStockRoomBarCheck_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo ErrHandler
        ' Stretches the tab control from its own offset to the form's right and bottom edges. The
        ' group box above it matches its width.
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo ErrHandler
        ' Keeps the group box filling the panel with a 2-pixel bottom margin. The list view sits 4
        ' pixels narrower and 10 pixels shorter, inside the box border.
        GroupBoxA1.Width = Me.TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = Me.TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo ErrHandler
        ' Same layout rule as the first panel, applied to the item-summary tab.
        GroupBoxB1.Width = Me.TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = Me.TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the detail list: it saves the selected position, clears the list, queries, adds one
    ''' row per consume line plus a totals row, then reselects by position.
    ''' </summary>
    Private Sub RefreshStockBill1()
        On Error GoTo ErrHandler
        Dim I As Long, H As Long
        Dim sDate As Date
        Dim objItem As ListViewItem
        Dim lngIndex As Integer = 0
        Dim strTemp As String
        Dim dblItemCount As Double = 0
        Dim dblItemValue As Double = 0
        Dim dblTemp As Double
        ' The selection is kept by index, not by order number. After the data changes, the same
        ' position may point at a different line.
        If ListView1.SelectedItems.Count > 0 Then
            lngIndex = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()
        ' Joins orders to consume lines. It drops orders in state 2 and lines that already carry
        ' an SBillNo, and keeps only Stock_Flag=1. RefreshStockBill2 uses the same conditions, so
        ' both tabs cover the same lines.
        sqlstr = "SELECT a.Order_No,a.Order_State,b.ListNo,b.BListNo,b.Room_No,b.TradeTime,b.TradeUser,b.Item_No,b.Item_Name,b.Item_Type,b.Item_Unite,b.Item_Price,b.Item_Count,b.Item_Value,b.Remarks"
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No AND a.Order_State<>2 AND (b.SBillNo='' OR b.SBillNo IS NULL) AND b.Stock_Flag=1"
        ' The cutoff goes into the SQL as text down to the second, and only lines at or before it
        ' are listed.
        sqlstr = sqlstr & " AND b.TradeTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' The checkbox handlers never leave both boxes checked after a user change. At most one
        ' TempFlag filter applies, and with neither checked both kinds of order are included.
        If Me.CheckBox1.Checked Then
            sqlstr = sqlstr & " AND a.TempFlag>0"
        End If
        If Me.CheckBox2.Checked Then
            sqlstr = sqlstr & " AND a.TempFlag=0"
        End If
        ' Doubles single quotes so the chain number stays inside the SQL literal, e.g. O'K becomes
        ' O''K.
        sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY a.Order_No,b.BListNo,b.TradeTime ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' H becomes the last row index. With zero rows nothing is added at all, not even
                ' the totals row.
                H = mds.Tables(0).Rows.Count
                If H > 0 Then
                    H = H - 1
                    For I = 0 To H
                        objItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Order_No")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(I).Item("Order_No"))
                        Else
                            objItem.Text = " "
                        End If
                        strTemp = ""
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Order_State")) Then
                            ' Converts the numeric state to display text. Any value outside 0 to 3
                            ' leaves the column blank. State 2 is already filtered out by the
                            ' query.
                            Select Case mds.Tables(0).Rows(I).Item("Order_State")
                                Case 0
                                    strTemp = "预订"
                                Case 1
                                    strTemp = "入住"
                                Case 2
                                    strTemp = "取消"
                                Case 3
                                    strTemp = "完成"
                            End Select
                        End If
                        ' Column order is order number, state, room, time, user, item number,
                        ' name, type, unit, price, count, value, remarks. The totals row below
                        ' relies on this order.
                        objItem.SubItems.Add(strTemp)
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Room_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Room_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("TradeTime")) Then
                            ' Displayed to the minute, even though the cutoff compares to the
                            ' second.
                            sDate = mds.Tables(0).Rows(I).Item("TradeTime")
                            objItem.SubItems.Add(Trim(sDate.ToString("yyyy-MM-dd HH:mm")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("TradeUser")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("TradeUser")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_Name")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_Type")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Unite")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_Unite")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Price")) Then
                            dblTemp = mds.Tables(0).Rows(I).Item("Item_Price")
                            objItem.SubItems.Add(Trim(dblTemp.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ' Null counts and values show a blank and are left out of the running
                        ' totals.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Count")) Then
                            dblTemp = mds.Tables(0).Rows(I).Item("Item_Count")
                            dblItemCount = dblItemCount + dblTemp
                            objItem.SubItems.Add(Trim(dblTemp.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Value")) Then
                            dblTemp = mds.Tables(0).Rows(I).Item("Item_Value")
                            dblItemValue = dblItemValue + dblTemp
                            objItem.SubItems.Add(Trim(dblTemp.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Remarks")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Remarks")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' The item's Tag holds ListNo. The totals row uses "0" instead.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("ListNo")) Then
                            objItem.Tag = Trim(mds.Tables(0).Rows(I).Item("ListNo").ToString)
                        Else
                            objItem.Tag = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("BListNo")) Then
                            ' SubItems(0) is the item text itself, so index 1 is the state column.
                            ' ListView1_DoubleClick reads BListNo back from this Tag.
                            objItem.SubItems.Item(1).Tag = Trim(mds.Tables(0).Rows(I).Item("BListNo").ToString)
                        Else
                            objItem.SubItems.Item(1).Tag = ""
                        End If

                        ListView1.Items.Add(objItem)
                    Next I
                    ' The totals row puts the line count (H + 1) in the state column and eight
                    ' blanks for room through price, so the sums line up under count and value.
                    objItem = New ListViewItem
                    objItem.Text = "合计:"
                    objItem.SubItems.Add(Trim((H + 1).ToString) & " 条")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")

                    ' F2 formats with two decimals, e.g. counts 3 and 2.5 show as 5.50.
                    objItem.SubItems.Add(dblItemCount.ToString("F2"))
                    objItem.SubItems.Add(dblItemValue.ToString("F2"))
                    objItem.SubItems.Add(" ")
                    objItem.Tag = "0"
                    objItem.BackColor = Color.NavajoWhite
                    objItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(objItem)
                End If
            End If
            ' Empties the tables of the shared data set after use.
            mds.Clear()
        End If
        ' If the list is now shorter than the saved index (e.g. index 5 with 3 rows), nothing is
        ' selected.
        If ListView1.Items.Count > lngIndex Then ListView1.Items(lngIndex).Selected = True
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the summary list: it applies the same filters as the detail list but sums count and
    ''' value per item, then adds a totals row. The selection is saved and restored by position.
    ''' </summary>
    Private Sub RefreshStockBill2()
        On Error GoTo ErrHandler
        Dim I As Long, H As Long
        Dim dblTemp As Double
        Dim objItem As ListViewItem
        Dim lngIndex As Integer = 0
        Dim dblItemCount As Double = 0
        Dim dblItemValue As Double = 0

        If ListView2.SelectedItems.Count > 0 Then
            lngIndex = ListView2.SelectedItems.Item(0).Index
        End If
        ListView2.Items.Clear()
        ' Grouping includes the price, so one item sold at two prices gives two rows.
        sqlstr = "SELECT b.Item_No,b.Item_Name,b.Item_Type,b.Item_Unite,b.Item_Price,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Value)AS SumValue"
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No AND a.Order_State<>2 AND (b.SBillNo='' OR b.SBillNo IS NULL)"
        sqlstr = sqlstr & " AND b.Stock_Flag=1 "
        sqlstr = sqlstr & " AND b.TradeTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Me.CheckBox1.Checked Then
            sqlstr = sqlstr & " AND a.TempFlag>0"
        End If
        If Me.CheckBox2.Checked Then
            sqlstr = sqlstr & " AND a.TempFlag=0"
        End If
        sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' GROUP BY b.Item_No,b.Item_Name,b.Item_Type,b.Item_Unite,b.Item_Price ORDER BY b.Item_Type,b.Item_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                H = mds.Tables(0).Rows.Count
                If H > 0 Then
                    H = H - 1
                    For I = 0 To H
                        objItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_No")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(I).Item("Item_No"))
                        Else
                            objItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_Name")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_Type")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Unite")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("Item_Unite")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("Item_Price")) Then
                            dblTemp = mds.Tables(0).Rows(I).Item("Item_Price")
                            objItem.SubItems.Add(Trim(dblTemp.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ' The SQL SUM skips nulls. A group whose counts are all null gives a null
                        ' sum, which shows blank and adds nothing to the total.
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("SumCount")) Then
                            dblTemp = mds.Tables(0).Rows(I).Item("SumCount")
                            dblItemCount = dblItemCount + dblTemp
                            objItem.SubItems.Add(Trim(dblTemp.ToString()))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(I).Item("SumValue")) Then
                            dblTemp = mds.Tables(0).Rows(I).Item("SumValue")
                            dblItemValue = dblItemValue + dblTemp
                            objItem.SubItems.Add(Trim(dblTemp.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ListView2.Items.Add(objItem)
                    Next I

                    ' The totals row uses four blanks for name, type, unit and price, which puts
                    ' the sums under the count and value columns.
                    objItem = New ListViewItem
                    objItem.Text = "合计:"
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")

                    objItem.SubItems.Add(dblItemCount.ToString("F2"))
                    objItem.SubItems.Add(dblItemValue.ToString("F2"))
                    objItem.Tag = "0"
                    objItem.BackColor = Color.NavajoWhite
                    objItem.UseItemStyleForSubItems = True
                    ListView2.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If
        If ListView2.Items.Count > lngIndex Then ListView2.Items(lngIndex).Selected = True
        Exit Sub
ErrHandler: Err.Clear()
    End Sub

    ''' <summary>
    ''' Common reload of both lists. The date, checkbox and bill-editor paths call this handler
    ''' instead of the refresh methods.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrHandler
        RefreshStockBill1()
        RefreshStockBill2()
        Exit Sub
ErrHandler: Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the print setup for the list on the visible tab. The subtitle carries the cutoff, the
    ''' user name and the current time.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrHandler
        Dim frmSubList As New frmListViewPrintSet
        With frmSubList
            .m_strReportSubTitle = "结转截止时间:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & ", 打印:" & Trim(main_ParamList.m_strUserName) & ", 时间:" & Now()
        End With
        ' Tab 0 prints the detail list and tab 1 the summary. Any other index returns before the
        ' dialog is shown.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                frmSubList.m_objListView = ListView1
                frmSubList.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 1
                frmSubList.m_objListView = ListView2
                frmSubList.m_strReportTitle = TabControl1.SelectedTab.Text
            Case Else
                Exit Sub
        End Select
        frmSubList.ShowDialog()
        ' If the dialog reports a saved configuration, header clickability is re-read for the
        ' printed list.
        If frmSubList.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(frmSubList.m_objListView) Then
                frmSubList.m_objListView.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Clickable
            Else
                frmSubList.m_objListView.HeaderStyle = Windows.Forms.ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmSubList.Dispose()
        frmSubList = Nothing
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrHandler
        ' Any result set adds a totals row, so a list holding data always has at least two items.
        ' Only an empty query result stops here.
        If ListView2.Items.Count < 1 Then
            MsgBox("没有需要库存结转的项目！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim frmEdit As New frmStockBillEditOut
        frmEdit.m_blnNewFlag = True
        frmEdit.m_strBillNo = ""
        frmEdit.m_intNewBillType = 1
        ' Passes the active TempFlag filter as a code: 1 for TempFlag>0, 2 for TempFlag=0, 0 for
        ' no filter.
        If CheckBox1.Checked Then
            frmEdit.m_intOlyTempID = 1
        ElseIf CheckBox2.Checked Then
            frmEdit.m_intOlyTempID = 2
        Else
            frmEdit.m_intOlyTempID = 0
        End If
        ' The editor gets the summary list itself and the same cutoff, so it works from exactly
        ' the rows shown.
        frmEdit.m_lvListView = ListView2
        frmEdit.m_datRoomBarTime = Me.DateTime1.Value
        frmEdit.ShowDialog()
        ' Reloads only when the editor reports an update, since saved lines then carry an SBillNo
        ' and drop out of both lists.
        If frmEdit.m_blnUpdateFlag Then
            Call Button1_Click(sender, e)
        End If
        frmEdit.Dispose()
        frmEdit = Nothing
        Exit Sub
ErrHandler: Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrHandler
        If m_blnIsFristRefresh Then Exit Sub
        ' A later time is pulled back to m_datServerTime. That assignment raises ValueChanged
        ' again, and the nested call refreshes before this one refreshes a second time.
        If DateTime1.Value > m_datServerTime Then
            DateTime1.Value = m_datServerTime
        End If
        Call Button1_Click(sender, e)
        Exit Sub
ErrHandler: Err.Clear()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo ErrHandler
        If m_blnIsFristRefresh Then Exit Sub
        ' The flag is raised while CheckBox2 is cleared by code, so its handler returns at once
        ' instead of reloading or touching CheckBox1. A single reload follows below.
        If CheckBox2.Checked Then
            m_blnIsFristRefresh = True
            CheckBox2.Checked = False
            m_blnIsFristRefresh = False
        End If
        Call Button1_Click(sender, e)
        Exit Sub
ErrHandler: Err.Clear()
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox2.CheckedChanged
        On Error GoTo ErrHandler
        If m_blnIsFristRefresh Then Exit Sub
        ' Mirror of CheckBox1's handler. The flag keeps CheckBox1's handler silent while it is
        ' cleared.
        If CheckBox1.Checked Then
            m_blnIsFristRefresh = True
            CheckBox1.Checked = False
            m_blnIsFristRefresh = False
        End If
        Call Button1_Click(sender, e)
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo ErrHandler
        ' Opens the selected line's order details, passing the BListNo kept in the state column's
        ' Tag.
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim strOrderNo As String = Trim(ListView1.SelectedItems.Item(0).Text)
                Dim strMListNo As String = Trim(CStr(ListView1.SelectedItems.Item(0).SubItems.Item(1).Tag))
                ' The length test skips rows whose trimmed text has five or fewer characters. This
                ' includes the totals row "合计:" and rows with a blank order number.
                If strOrderNo.Length > 5 Then
                    ShowOrderConsume(strOrderNo, strMListNo, False, False, Nothing, False)
                End If
            End If
        End If
        Exit Sub
ErrHandler: Err.Clear()
    End Sub
End Class
