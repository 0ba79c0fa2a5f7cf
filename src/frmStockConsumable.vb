''' <summary>
''' Lists consumption lines that are not yet on a stock bill (SBillNo empty or null, Stock_Flag 1,
''' order state not 2) for the current chain, up to a cutoff time taken from DateTime1. ListView1
''' shows one row per line and ListView2 one row per item and price, and each list ends with a "合计"
''' total row. Load sets the cutoff to server time minus ten minutes, fills both lists, then applies
''' the saved header settings. Changing the cutoff clamps it to that start value and refills both
''' lists, and Button4 hands ListView2 and the cutoff to frmStockBillEditOut, then refills if the
''' dialog reports an update. Both refresh routines write the same sqlstr and mds variables, so they
''' run one after the other.
''' </summary>
Public Class frmStockConsumable
    ''' <summary>
    ''' Stays True until Load has filled both lists, so the ValueChanged raised when Load sets
    ''' DateTime1 neither clamps nor refreshes a second time.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Holds server time already shifted back ten minutes, and serves as the latest cutoff allowed.
    ''' For example, server 14:30 stores 14:20, and a later pick of 14:25 is reset to 14:20.
    ''' </summary>
    Private m_datServerTime As Date
    Private Sub frmStockConsumable_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errH
        m_datServerTime = GetServerDate()
        ' The shift is applied before storing, so both the initial cutoff and the upper bound are
        ' ten minutes before server time.
        m_datServerTime = m_datServerTime.AddMinutes(-10)
        Me.DateTime1.Value = m_datServerTime

        ' The lists are filled before the header settings are read, and the flag is cleared only
        ' after both. If any step fails, errH skips the reset and the flag stays True, so date
        ' changes then return without refreshing.
        Call RefreshStockBill1()
        Call RefreshStockBill2()
        Call ReSetListViewOrder()
        m_blnIsFristRefresh = False
        Exit Sub
errH:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Column headers become clickable only when ReadReportConfigSub returns True for that list, so
    ''' column-click ordering is available only then. Button2 repeats the same rule after the print
    ''' dialog saves settings.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If ReadReportConfigSub(Me.ListView2) Then
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errH

        ' Errors from the ordering call are cleared and ignored.
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
errH:
        Err.Clear()
    End Sub


    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo errH

        Call ListViewSetOrder(ListView2, e.Column)
        Exit Sub
errH:
        Err.Clear()
    End Sub

    Private Sub frmStockConsumable_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo errH

        ' Stretches the tab control to the right and bottom edges while keeping its left and top
        ' offsets. For example, a client width of 800 with Left 8 gives Width 792.
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width

        Exit Sub
errH:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo errH

        ' The group box fills the panel less a 2-pixel bottom margin, and the list inside is inset
        ' 4 pixels in width and 10 in height.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        GroupBoxA2.Width = GroupBoxA1.Width
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10

        Exit Sub
errH:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo errH

        ' Same fill rule as panel 1, but there is no second group box to widen here.
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
errH:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Rebuilds ListView1 with 13 columns in this order: order no, state text, room, trade time,
    ''' user, item no, name, type, unit, price, count, value and remarks. It then appends a total
    ''' row whose count and value sit in the same columns.
    ''' </summary>
    Private Sub RefreshStockBill1()
        On Error GoTo errH

        Dim lngCont As Long
        Dim itmX As System.Windows.Forms.ListViewItem
        Dim dblTotalQ As Double
        Dim dblTotalV As Double
        Dim intSelItem As Integer
        Dim Tdate As Date
        Dim lngI As Long
        Dim strOrderState As String
        Dim snglTemp As Double

        ' Only the selected index is kept, not the item, so after a refresh the selection lands on
        ' whatever row now has that position.
        intSelItem = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSelItem = Me.ListView1.SelectedItems(0).Index
        End If

        dblTotalQ = 0
        dblTotalV = 0

        Me.ListView1.Items.Clear()
        sqlstr = "SELECT a.Order_No,a.Order_State,b.ListNo,b.BListNo,b.Room_No,b.TradeTime,b.TradeUser,b.Item_No,b.Item_Name,b.Item_Type,b.Item_Unite,b.Item_Price,b.Item_Count,b.Item_Value,b.Remarks"
        ' The cutoff is written as a "yyyy-MM-dd HH:mm:ss" string literal, and quotes in the chain
        ' number are doubled before embedding. Sorting by order, BListNo and time keeps each
        ' order's lines together.
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No AND a.Order_State<>2 AND (b.SBillNo='' OR b.SBillNo IS NULL) AND b.Stock_Flag=1 AND b.TradeTime<='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND " & _
            "a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY a.Order_No,b.BListNo,b.TradeTime ASC"
        mds = GetDateSet(sqlstr, True, False)
        ' A Nothing result jumps past mds.Clear, which would fail on Nothing. With no table or no
        ' rows, only the total row is skipped.
        If mds Is Nothing Then GoTo lblSelect
        If mds.Tables.Count <= 0 Then GoTo lblClear
        lngCont = mds.Tables(0).Rows.Count
        If lngCont <= 0 Then GoTo lblClear
        ' lngCont becomes the last row index. The total row adds 1 back to show the row count.
        lngCont = lngCont - 1
        For lngI = 0 To lngCont
            itmX = New System.Windows.Forms.ListViewItem
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Order_No")) Then
                itmX.Text = Trim(mds.Tables(0).Rows(lngI).Item("Order_No"))
            Else
                itmX.Text = " "
            End If
            strOrderState = ""
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Order_State")) Then
                ' Maps the numeric state to text, and any unlisted value leaves the column empty.
                ' State 2 is already excluded by the query.
                Select Case mds.Tables(0).Rows(lngI).Item("Order_State")
                    Case 0
                        strOrderState = "预订"
                    Case 1
                        strOrderState = "入住"
                    Case 2
                        strOrderState = "取消"
                    Case 3
                        strOrderState = "完成"
                    Case Else
                End Select
            End If
            itmX.SubItems.Add(strOrderState)
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_No")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Room_No")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("TradeTime")) Then
                Tdate = mds.Tables(0).Rows(lngI).Item("TradeTime")
                ' Shown only to the minute, although the filter compares to the second.
                itmX.SubItems.Add(Trim(Tdate.ToString("yyyy-MM-dd HH:mm")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("TradeUser")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("TradeUser")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_No")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_No")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Name")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_Name")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Type")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_Type")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Unite")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_Unite")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Price")) Then
                ' Price is displayed but not totalled. snglTemp is a Double despite its name.
                snglTemp = mds.Tables(0).Rows(lngI).Item("Item_Price")
                itmX.SubItems.Add(Trim(snglTemp.ToString))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Count")) Then
                snglTemp = mds.Tables(0).Rows(lngI).Item("Item_Count")
                ' Null counts and values show a blank and add nothing. For example, counts 2, 1.5
                ' and null total 3.50.
                dblTotalQ = dblTotalQ + snglTemp
                itmX.SubItems.Add(Trim(snglTemp.ToString))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Value")) Then
                snglTemp = mds.Tables(0).Rows(lngI).Item("Item_Value")
                dblTotalV = dblTotalV + snglTemp
                itmX.SubItems.Add(Trim(snglTemp.ToString))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Remarks")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Remarks")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("ListNo")) Then
                ' The item Tag carries ListNo and the state subitem's Tag carries BListNo, so any
                ' code reading the list can identify the source record.
                itmX.Tag = Trim(mds.Tables(0).Rows(lngI).Item("ListNo").ToString)
            Else
                itmX.Tag = ""
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("BListNo")) Then
                itmX.SubItems(1).Tag = Trim(mds.Tables(0).Rows(lngI).Item("BListNo").ToString)
            Else
                itmX.SubItems(1).Tag = ""
            End If
            Me.ListView1.Items.Add(itmX)
        Next

        ' Total row: a "N 条" row count, eight blanks, then count and value totals to two decimals
        ' under columns 10 and 11. Its Tag is "0" instead of a ListNo.
        itmX = New System.Windows.Forms.ListViewItem
        itmX.Text = "合计:"
        itmX.SubItems.Add(Trim((lngCont + 1).ToString) & " 条")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(dblTotalQ.ToString("F2"))
        itmX.SubItems.Add(dblTotalV.ToString("F2"))
        itmX.SubItems.Add(" ")
        itmX.Tag = "0"
        itmX.BackColor = Color.NavajoWhite
        itmX.UseItemStyleForSubItems = True
        Me.ListView1.Items.Add(itmX)

lblClear:
        ' Empties the dataset's rows once the list is built.
        mds.Clear()
lblSelect:
        ' The saved index is reselected only if it still exists. The total row counts as an item,
        ' so the selection can land on it.
        If Me.ListView1.Items.Count > intSelItem Then
            Me.ListView1.Items(intSelItem).Selected = True
        End If
        Exit Sub
errH:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same filter and cutoff as RefreshStockBill1, but grouped by item number, name, type, unit
    ''' and price. The same item at two prices therefore gives two rows. There are 7 columns: item
    ''' no, name, type, unit, price, summed count and summed value.
    ''' </summary>
    Private Sub RefreshStockBill2()
        On Error GoTo errH

        Dim lngCont As Long
        Dim itmX As System.Windows.Forms.ListViewItem
        Dim dblTotalQ As Double
        Dim dblTotalV As Double
        Dim lngI As Long
        Dim intSelItem As Integer
        Dim snglTemp As Double

        intSelItem = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            intSelItem = Me.ListView2.SelectedItems(0).Index
        End If

        dblTotalQ = 0
        dblTotalV = 0

        Me.ListView2.Items.Clear()
        sqlstr = "SELECT b.Item_No,b.Item_Name,b.Item_Type,b.Item_Unite,b.Item_Price,SUM(b.Item_Count)AS SumCount,SUM(b.Item_Value)AS SumValue"
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No AND a.Order_State<>2 AND (b.SBillNo='' OR b.SBillNo IS NULL) AND b.Stock_Flag=1 " & _
                           " AND b.TradeTime<='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND " & _
            "a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' GROUP BY b.Item_No,b.Item_Name,b.Item_Type,b.Item_Unite,b.Item_Price ORDER BY b.Item_Type,b.Item_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then GoTo lblSelect
        If mds.Tables.Count <= 0 Then GoTo lblClear
        lngCont = mds.Tables(0).Rows.Count
        If lngCont <= 0 Then GoTo lblClear
        lngCont = lngCont - 1
        For lngI = 0 To lngCont
            itmX = New System.Windows.Forms.ListViewItem
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_No")) Then
                itmX.Text = Trim(mds.Tables(0).Rows(lngI).Item("Item_No"))
            Else
                itmX.Text = " "
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Name")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_Name")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Type")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_Type")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Unite")) Then
                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Item_Unite")))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Item_Price")) Then
                snglTemp = mds.Tables(0).Rows(lngI).Item("Item_Price")
                itmX.SubItems.Add(Trim(snglTemp.ToString))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("SumCount")) Then
                ' Group totals that are null add nothing to the grand totals, as in ListView1.
                snglTemp = mds.Tables(0).Rows(lngI).Item("SumCount")
                dblTotalQ = dblTotalQ + snglTemp
                itmX.SubItems.Add(Trim(snglTemp.ToString))
            Else
                itmX.SubItems.Add(" ")
            End If
            If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("SumValue")) Then
                snglTemp = mds.Tables(0).Rows(lngI).Item("SumValue")
                dblTotalV = dblTotalV + snglTemp
                itmX.SubItems.Add(Trim(snglTemp.ToString))
            Else
                itmX.SubItems.Add(" ")
            End If
            Me.ListView2.Items.Add(itmX)
        Next

        ' The four blanks place the totals under the SumCount and SumValue columns (indexes 5 and
        ' 6).
        itmX = New System.Windows.Forms.ListViewItem
        itmX.Text = "合计:"
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(" ")
        itmX.SubItems.Add(dblTotalQ.ToString("F2"))
        itmX.SubItems.Add(dblTotalV.ToString("F2"))
        itmX.Tag = "0"
        itmX.BackColor = Color.NavajoWhite
        itmX.UseItemStyleForSubItems = True
        Me.ListView2.Items.Add(itmX)

lblClear:
        mds.Clear()
lblSelect:
        If Me.ListView2.Items.Count > intSelItem Then
            Me.ListView2.Items(intSelItem).Selected = True
        End If
        Exit Sub
errH:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Refills both lists with the cutoff currently in DateTime1. The date handler and Button4 also
    ''' call this.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errH
        Call RefreshStockBill1()
        Call RefreshStockBill2()
        Exit Sub
errH:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errH

        Dim frmTmp As frmListViewPrintSet
        frmTmp = New frmListViewPrintSet
        With frmTmp
            ' The subtitle records the cutoff to the minute, the printing user, and the current
            ' local time.
            .m_strReportSubTitle = "结转截止时间:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & _
                                   ", " & _
                                   "打印:" & Trim(main_ParamList.m_strUserName) & ", 时间:" & Now
        End With
        ' Tab 0 prints ListView1 and tab 1 prints ListView2. Any other index leaves without
        ' showing the dialog.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                frmTmp.m_objListView = Me.ListView1
                frmTmp.m_strReportTitle = TabControl1.SelectedTab.Text
            Case 1
                frmTmp.m_objListView = Me.ListView2
                frmTmp.m_strReportTitle = TabControl1.SelectedTab.Text
            Case Else
                Exit Sub
        End Select
        frmTmp.ShowDialog()
        ' When the dialog saved settings, the header clickability of the printed list is re-read
        ' under the same rule as ReSetListViewOrder.
        If frmTmp.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(frmTmp.m_objListView) Then
                frmTmp.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                frmTmp.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmTmp.Dispose()
        frmTmp = Nothing

        Exit Sub
errH:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo errH

        ' ListView2 is empty only when the query returned no rows, since any data also brings a
        ' total row.
        If Me.ListView2.Items.Count < 1 Then
            MsgBox("没有需要库存结转的项目！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim frmTmp As frmStockBillEditOut
        frmTmp = New frmStockBillEditOut
        frmTmp.m_blnNewFlag = True
        frmTmp.m_strBillNo = ""
        frmTmp.m_intNewBillType = 1
        ' The edit form receives the ListView2 object itself, total row included, together with
        ' the cutoff used to fill it.
        frmTmp.m_lvListView = Me.ListView2
        frmTmp.m_datRoomBarTime = Me.DateTime1.Value
        frmTmp.ShowDialog()
        ' After an update, both lists are refilled from the database with the unchanged cutoff.
        If frmTmp.m_blnUpdateFlag Then
            Button1_Click(sender, e)
        End If
        frmTmp.Dispose()
        frmTmp = Nothing
        Exit Sub
errH:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errH

        ' While Load is still running, setting DateTime1 must not trigger the clamp or a refresh.
        If m_blnIsFristRefresh Then Exit Sub
        ' Picks later than the stored bound are pulled back to it. This assignment raises
        ' ValueChanged again, and the nested call refreshes, so a clamped pick refreshes twice:
        ' once inside and once below.
        If Me.DateTime1.Value > m_datServerTime Then Me.DateTime1.Value = m_datServerTime
        Call Button1_Click(sender, e)
        Exit Sub
errH:
        Err.Clear()
    End Sub

End Class
