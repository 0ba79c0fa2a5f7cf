' Shows stock bills in two tabs. The first tab lists one row per inbound or outbound bill, and the
' second lists one row per bill item. Both tabs use the same filters: date range, bill type, audit
' state, department, warehouse, free text and supplier. Load reads the server date, enables the
' create and delete buttons from user rights, fills the filter combos and loads only the bill tab,
' so the item tab loads the first time it is selected. Each tab's Tag works as a loaded mark: a
' refresh sets it to "1", and the query button clears both so the hidden tab reloads on its next
' visit. Each refresh builds SQL text from the filters, reads it through the shared mds dataset
' and adds a pink totals row; creating, editing and deleting go through modal editors or a direct
' delete, followed by a refresh of the visible list.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar
Imports System.Windows.Forms

Partial Public Class frmStockBill
    ''' <summary>
    ''' True from declaration until the last step of Load, so the tab-change and combo-change
    ''' handlers ignore events raised while Load fills controls and sets up the tabs.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Server date read once in Load; the default date range is based on it, not on the local
    ''' clock.
    ''' </summary>
    Dim m_datServerTime As Date
    ''' <summary>
    ''' Order matters here: the date range is set before InitBasicItem and RefreshStockBill because
    ''' the query reads both pickers, and the first-refresh flag is cleared last.
    ''' </summary>
    Private Sub frmStockBill_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        m_datServerTime = GetServerDate()
        ' The default start is midnight five days before the server date. Setting DateTime1 also
        ' runs DateTime1_ValueChanged, which may move this start forward to the earliest allowed
        ' report day.
        DateTime1.Value = m_datServerTime.Date.AddDays(-5)
        ' 23.99 hours is 23:59:24, so the end covers nearly the whole server day; a bill stamped
        ' in its last 36 seconds falls outside the default range.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.99)
        ' TextBox2 shows the chosen supplier as number|name, while its Tag holds only the number
        ' the queries filter on. Both start empty, so no supplier filter applies.
        TextBox1.Text = ""
        TextBox2.Text = ""
        TextBox2.Tag = ""
        ' The new-inbound, new-outbound and delete buttons are enabled only when GetUserLimits
        ' returns True for their right key.
        If GetUserLimits("men_bar465") = True Then
            Button5.Enabled = True
        Else
            Button5.Enabled = False
        End If
        If GetUserLimits("men_bar466") = True Then
            Button6.Enabled = True
        Else
            Button6.Enabled = False
        End If
        If GetUserLimits("men_bar467") = True Then
            Button8.Enabled = True
        Else
            Button8.Enabled = False
        End If
        ' InitBasicItem must run before the first refresh so that each combo holds <所有> (all),
        ' which the refresh methods treat as no filter.
        InitBasicItem()
        RefreshStockBill()
        ' RefreshStockBill has already marked tab 0 as loaded. Tab 1 is left unmarked so
        ' RefreshItemList runs the first time that tab is selected.
        Me.TabControl1.Tabs(0).Tag = "1"
        Me.TabControl1.Tabs(1).Tag = ""
        ReSetListViewOrder()
        m_blnIsFristRefresh = False
        Exit Sub
' Any error in Load is cleared and the rest of Load is skipped, including the column order setup
' and the clearing of the first-refresh flag.
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' A header becomes clickable, and so sortable through ColumnClick, only when
    ''' ReadReportConfigSub returns True for that list view; otherwise its columns cannot be
    ''' clicked.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        If ReadReportConfigSub(Me.ListView1) = True Then
            Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If
        If ReadReportConfigSub(Me.ListView2) = True Then
            Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            Me.ListView2.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If
    End Sub
    ''' <summary>
    ''' Column clicks on either list pass the ordering to ListViewSetOrder. They arrive only while
    ''' the header style is Clickable.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo ErrorHandler
        ListViewSetOrder(Me.ListView2, e.Column)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Stretches the tab control from its current position to the form's right and bottom edges,
    ''' and gives GroupBox1 the same width.
    ''' </summary>
    Private Sub frmStockBill_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo ErrorHandler
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo ErrorHandler
        ' Keeps the group box 2 pixels short of the panel bottom, and the list view 4 pixels
        ' narrower and 10 pixels shorter than the group box, so the list stays inset inside it.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo ErrorHandler
        ' Same sizing rule for the item tab's group box and ListView2.
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo ErrorHandler
        ' During Load the tabs are set up in code; this check stops those changes from starting a
        ' second query.
        If m_blnIsFristRefresh = True Then Exit Sub
        Select Case TabControl1.SelectedTabIndex
            Case 0
                ' An empty Tag means the tab has not been loaded since the last query button
                ' press, so it is refreshed on selection. A loaded tab keeps its current rows.
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshStockBill()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshItemList()
                End If
        End Select
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills the four filter combos. It appends without clearing, so it is meant to run once, from
    ''' Load. Each combo's first entry &lt;所有&gt; (all) is compared literally by both refresh
    ''' methods to skip that filter.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrorHandler
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")

        ComboBox3.Items.Add("<所有>")
        ComboBox4.Items.Add("<所有>")
        ' ComboBox1 is the audit-state filter and ComboBox2 the bill-type filter. Their texts are
        ' matched by Select Case in both refresh methods, so renaming an entry here needs the same
        ' change there.
        ComboBox1.Items.Add("未审核")
        ComboBox1.Items.Add("已审核")
        ComboBox2.Items.Add("入库单")
        ComboBox2.Items.Add("出库单")

        Dim intRecNum As Integer, i As Integer
        Dim strItemType As String
        ' Loads department and warehouse names for the current chain plus rows with an empty
        ' Chain_No, which every chain shares. Ordering by Item_Name gives alphabetical combo
        ' lists.
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE (Item_Type='仓库领用部门' OR Item_Type='仓库名称') AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        ' mds is the shared dataset also used by the refresh methods. It is cleared before being
        ' replaced and again after its rows have been copied into the combos.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRecNum = mds.Tables(0).Rows.Count
                If intRecNum > 0 Then
                    For i = 0 To intRecNum - 1
                        ' A null Item_Type becomes an empty string and so falls into the warehouse
                        ' branch below.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) = False Then
                            strItemType = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            strItemType = ""
                        End If
                        ' Rows of type 仓库领用部门 feed the department filter (ComboBox3). Every other
                        ' row, which the WHERE clause limits to 仓库名称 or a null type, feeds the
                        ' warehouse filter (ComboBox4). Null names are skipped.
                        If strItemType = "仓库领用部门" Then
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                                ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        Else
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                                ComboBox4.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        End If
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' Setting these texts may raise SelectedIndexChanged, which is ignored while the
        ' first-refresh flag is still True.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        ComboBox3.Text = "<所有>"
        ComboBox4.Text = "<所有>"
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 with one row per bill matching the filters, then adds a totals row.
    ''' Columns are: 0 bill number, 1 type, 2 audit mark, 3 trade time, 4 trade person, 5 bill date,
    ''' 6 warehouse, 7 supplier number|name, 8-9 inbound count and value, 10-11 outbound count and
    ''' value, 12 department, 13 order number, 14 remarks. Button7 and Button8 read these positions.
    ''' </summary>
    Private Sub RefreshStockBill()
        On Error GoTo ErrorHandler
        ' Marks the bill tab as loaded before querying, so a failed query still leaves it marked
        ' and switching tabs does not retry it.
        TabControl1.Tabs(0).Tag = "1"
        Dim intRecNum As Integer
        Dim i As Integer
        Dim blnTradeIn As Boolean
        Dim datTradeTime As Date
        Dim dblCount As Double
        Dim dblValue As Double
        Dim dblAllCountIn As Double = 0
        Dim dblAllValueIn As Double = 0
        Dim dblAllCountOut As Double = 0
        Dim dblAllValueOut As Double = 0
        Dim Item As ListViewItem
        Dim strFindText As String
        Dim intSelectIndex As Integer = 0
        ' The selection is remembered by position, not by bill number. After filtering or sorting,
        ' a different bill may be selected at that index.
        If ListView1.SelectedItems.Count > 0 Then intSelectIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        sqlstr = "SELECT Bill_No,TradeType,CheckFlag,TradeTime,TradeMan,BillDate,StockName,InCompNo,InCompName,ItemCount,ItemValue,OutDepartName,OrderNo,Remarks,OutTypeID FROM TR_Stock_Bill"
        sqlstr = sqlstr & " WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Both bounds are inclusive and sent as yyyy-MM-dd HH:mm:ss text, so the time parts of the
        ' pickers count. With the defaults, the range spans five whole days and most of the
        ' current one.
        sqlstr = sqlstr & " AND BillDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND BillDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Bill type maps to TradeType 0 (入库, inbound) or 1 (出库, outbound), and audit state maps to
        ' CheckFlag 0 or 1. <所有> or any other text adds no condition.
        Select Case Trim(ComboBox2.Text)
            Case "入库单"
                sqlstr = sqlstr & " AND TradeType=0"
            Case "出库单"
                sqlstr = sqlstr & " AND TradeType=1"
        End Select
        Select Case Trim(ComboBox1.Text)
            Case "未审核"
                sqlstr = sqlstr & " AND CheckFlag=0"
            Case "已审核"
                sqlstr = sqlstr & " AND CheckFlag=1"
        End Select

        ' Doubling single quotes keeps a name containing an apostrophe inside its SQL literal.
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND OutDepartName='" & Trim(ComboBox3.Text).Replace("'", "''") & "'"
        End If

        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND StockName='" & Trim(ComboBox4.Text).Replace("'", "''") & "'"
        End If

        ' Free text matches a bill number or order number exactly, or any part of the remarks. For
        ' example, ABC finds remarks xABCx but not bill number ABC1.
        If Trim(TextBox1.Text).Length > 0 Then
            strFindText = Trim(TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (Bill_No='" & strFindText & "' OR OrderNo='" & strFindText & "' OR Remarks LIKE '%" & strFindText & "%')"
        End If
        ' The condition is triggered by the visible text but filters on the Tag, which Button4
        ' sets to the supplier number alone.
        If Trim(TextBox2.Text).Length > 0 Then
            strFindText = Trim(TextBox2.Tag).Replace("'", "''")
            sqlstr = sqlstr & " AND InCompNo='" & strFindText & "'"
        End If
        sqlstr = sqlstr & " ORDER BY Bill_No ASC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRecNum = mds.Tables(0).Rows.Count
                If intRecNum > 0 Then
                    intRecNum = intRecNum - 1
                    For i = 0 To intRecNum
                        Item = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) = False Then
                            Item.Text = Trim(mds.Tables(0).Rows(i).Item("Bill_No"))
                        Else
                            Item.Text = " "
                        End If
                        strFindText = " "
                        ' Only TradeType 0 counts as inbound. A value of 1, any other value or
                        ' null puts the quantities in the outbound columns and totals; a null or
                        ' unknown value also shows a blank type.
                        blnTradeIn = False
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeType")) = False Then
                            Select Case mds.Tables(0).Rows(i).Item("TradeType")
                                Case 0   '入库
                                    strFindText = "入库"
                                    blnTradeIn = True
                                Case 1   '出库
                                    strFindText = "出库"
                            End Select
                        End If
                        Item.SubItems.Add(strFindText)
                        strFindText = " "
                        ' Only CheckFlag 1 shows 已审 (audited). Button8 refuses to delete rows
                        ' carrying this mark.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckFlag")) = False AndAlso mds.Tables(0).Rows(i).Item("CheckFlag") = 1 Then
                            strFindText = "已审"
                        End If
                        Item.SubItems.Add(strFindText)
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            datTradeTime = mds.Tables(0).Rows(i).Item("TradeTime")
                            Item.SubItems.Add(datTradeTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeMan")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("BillDate")) = False Then
                            datTradeTime = mds.Tables(0).Rows(i).Item("BillDate")
                            Item.SubItems.Add(datTradeTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("StockName")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("StockName")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        ' The supplier cell joins number and name with a bar. Number C01 with name
                        ' Main gives C01|Main, a null name gives C01, and a null number with name
                        ' Main gives |Main. An empty number and empty name give a bare bar, which
                        ' is replaced by a blank.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("InCompNo")) = False Then
                            strFindText = Trim(mds.Tables(0).Rows(i).Item("InCompNo"))
                        Else
                            strFindText = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("InCompName")) = False Then
                            strFindText = strFindText & "|" & Trim(mds.Tables(0).Rows(i).Item("InCompName"))
                        End If
                        If strFindText = "|" Then strFindText = " "
                        Item.SubItems.Add(strFindText)
                        ' A null count or value is treated as 0, which shows as a blank cell and
                        ' adds nothing to the totals.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) = False Then
                            dblCount = mds.Tables(0).Rows(i).Item("ItemCount")
                        Else
                            dblCount = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ItemValue")) = False Then
                            dblValue = mds.Tables(0).Rows(i).Item("ItemValue")
                        Else
                            dblValue = 0
                        End If
                        ' Inbound bills fill columns 8-9 and leave 10-11 blank; outbound bills do
                        ' the reverse, so each row's figures land in one pair only. For example,
                        ' an inbound bill of 3 / 30 and an outbound bill of 2 / 20 give totals of
                        ' 3, 30, 2, 20.
                        If blnTradeIn = True Then
                            If dblCount = 0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(dblCount.ToString))
                            End If
                            If dblValue = 0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(dblValue.ToString))
                            End If
                            Item.SubItems.Add(" ")
                            Item.SubItems.Add(" ")
                            dblAllCountIn = dblAllCountIn + dblCount
                            dblAllValueIn = dblAllValueIn + dblValue
                        Else
                            Item.SubItems.Add(" ")
                            Item.SubItems.Add(" ")
                            If dblCount = 0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(dblCount.ToString))
                            End If
                            If dblValue = 0 Then
                                Item.SubItems.Add(" ")
                            Else
                                Item.SubItems.Add(Trim(dblValue.ToString))
                            End If
                            dblAllCountOut = dblAllCountOut + dblCount
                            dblAllValueOut = dblAllValueOut + dblValue
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("OutDepartName")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("OutDepartName")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("OrderNo")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("OrderNo")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        ' OutTypeID is stored on the type cell's Tag, defaulting to "0". Button8
                        ' reads it to decide whether to unlink consumption records.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("OutTypeID")) = False Then
                            Item.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("OutTypeID").ToString)
                        Else
                            Item.SubItems(1).Tag = "0"
                        End If
                        ' Per-cell colors shade the inbound pair linen and the outbound pair cyan.
                        ' They show only because UseItemStyleForSubItems is set to False.
                        Item.SubItems(8).BackColor = Color.Linen
                        Item.SubItems(9).BackColor = Color.Linen
                        Item.SubItems(10).BackColor = Color.Cyan
                        Item.SubItems(11).BackColor = Color.Cyan
                        Item.UseItemStyleForSubItems = False
                        ListView1.Items.Add(Item)
                    Next i

                    '增加合计数
                    Item = New ListViewItem()
                    ' The totals row is added only when at least one bill was returned. Button8
                    ' checks this text, 合计: (total), to refuse deleting the row, and the text's
                    ' short length keeps Button7 from opening it.
                    Item.Text = "合计:"
                    ' Seven blanks align the four totals under columns 8-11, and three more blanks
                    ' fill the last columns.
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    If dblAllCountIn = 0 Then
                        Item.SubItems.Add(" ")
                    Else
                        Item.SubItems.Add(Trim(dblAllCountIn.ToString))
                    End If
                    If dblAllValueIn = 0 Then
                        Item.SubItems.Add(" ")
                    Else
                        Item.SubItems.Add(Trim(dblAllValueIn.ToString))
                    End If
                    If dblAllCountOut = 0 Then
                        Item.SubItems.Add(" ")
                    Else
                        Item.SubItems.Add(Trim(dblAllCountOut.ToString))
                    End If
                    If dblAllValueOut = 0 Then
                        Item.SubItems.Add(" ")
                    Else
                        Item.SubItems.Add(Trim(dblAllValueOut.ToString))
                    End If
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    ' Item style is used here so every cell takes the MistyRose row color that
                    ' sets the totals row apart.
                    Item.UseItemStyleForSubItems = True
                    Item.BackColor = Color.MistyRose
                    ListView1.Items.Add(Item)
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the remembered index if it still exists. Because the index defaults to 0, the
        ' first row is selected after a refresh even if nothing was selected before; with no
        ' matches, nothing is selected.
        If ListView1.Items.Count > intSelectIndex Then ListView1.Items(intSelectIndex).Selected = True
        Exit Sub
' Any error ends the refresh silently, keeping the rows already added and leaving out the totals
' row.
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView2 with one row per bill item, joining TR_Stock_Bill_Item to its bill on
    ''' Bill_No and applying the same header filters as RefreshStockBill. Columns are: 0 bill
    ''' number, 1 type, 2 audit mark, 3 bill date, 4 warehouse, 5 supplier, 6 item number, 7 item
    ''' name, 8 unit, 9 inbound count, 10 price, 11 inbound value, 12 outbound count, 13 outbound
    ''' value, 14 department, 15 order number.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo ErrorHandler
        Dim intRecNum As Integer
        Dim i As Integer
        Dim datTradeTime As Date
        Dim dblCount As Double
        Dim dblAllCountIn As Double = 0
        Dim dblAllValueIn As Double = 0
        Dim dblAllCountOut As Double = 0
        Dim dblAllValueOut As Double = 0
        Dim Item As ListViewItem
        Dim strFindText As String
        Dim intSelectIndex As Integer = 0
        ' Tab 1 is marked loaded, so selecting it again does not query again until Button1 clears
        ' the mark.
        TabControl1.Tabs(1).Tag = "1"
        If ListView2.SelectedItems.Count > 0 Then intSelectIndex = ListView2.SelectedItems(0).Index
        ListView2.Items.Clear()
        sqlstr = "SELECT a.Bill_No,a.TradeType,a.CheckFlag,a.BillDate,a.StockName,a.InCompNo,a.InCompName,a.OutDepartName,a.OrderNo,"
        sqlstr = sqlstr & "b.Item_No,b.Item_Name,b.Item_Unite,b.Item_Spell,b.Item_CountIn,b.Item_Price,b.Item_ValueIn,b.Item_CountOut,b.Item_ValueOut"
        sqlstr = sqlstr & " FROM TR_Stock_Bill a,TR_Stock_Bill_Item b WHERE a.Bill_No=b.Bill_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " AND a.BillDate>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.BillDate<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        Select Case Trim(ComboBox2.Text)
            Case "入库单"
                sqlstr = sqlstr & " AND a.TradeType=0"
            Case "出库单"
                sqlstr = sqlstr & " AND a.TradeType=1"
        End Select
        Select Case Trim(ComboBox1.Text)
            Case "未审核"
                sqlstr = sqlstr & " AND a.CheckFlag=0"
            Case "已审核"
                sqlstr = sqlstr & " AND a.CheckFlag=1"
        End Select

        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.OutDepartName='" & Trim(ComboBox3.Text).Replace("'", "''") & "'"
        End If

        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.StockName='" & Trim(ComboBox4.Text).Replace("'", "''") & "'"
        End If

        ' On this tab the free text also matches an item number or Item_Type exactly, or part of
        ' the item name or Item_Spell. A bill therefore appears once per matching item, not once
        ' per bill.
        If Trim(TextBox1.Text).Length > 0 Then
            strFindText = Trim(TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Bill_No='" & strFindText & "' OR a.OrderNo='" & strFindText & "' OR a.Remarks LIKE '%" & strFindText & "%' OR b.Item_No='" & strFindText & "' OR b.Item_Name LIKE '%" & strFindText & "%' OR b.Item_Spell LIKE '%" & strFindText & "%' OR b.Item_Type='" & strFindText & "')"
        End If
        If Trim(TextBox2.Text).Length > 0 Then
            strFindText = Trim(TextBox2.Tag).Replace("'", "''")
            sqlstr = sqlstr & " AND a.InCompNo='" & strFindText & "'"
        End If

        ' Sorting only by bill number leaves the order of items within one bill to the database.
        sqlstr = sqlstr & " ORDER BY a.Bill_No ASC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRecNum = mds.Tables(0).Rows.Count
                If intRecNum > 0 Then
                    intRecNum = intRecNum - 1
                    For i = 0 To intRecNum
                        Item = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) = False Then
                            Item.Text = Trim(mds.Tables(0).Rows(i).Item("Bill_No"))
                        Else
                            Item.Text = " "
                        End If
                        ' Here the type is for display only: inbound and outbound figures come
                        ' from separate item columns, not from TradeType.
                        strFindText = " "
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeType")) = False Then
                            Select Case mds.Tables(0).Rows(i).Item("TradeType")
                                Case 0
                                    strFindText = "入库"
                                Case 1
                                    strFindText = "出库"
                            End Select
                        End If
                        Item.SubItems.Add(strFindText)
                        strFindText = " "
                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckFlag")) = False AndAlso mds.Tables(0).Rows(i).Item("CheckFlag") = 1 Then
                            strFindText = "已审"
                        End If
                        Item.SubItems.Add(strFindText)
                        If IsDBNull(mds.Tables(0).Rows(i).Item("BillDate")) = False Then
                            datTradeTime = mds.Tables(0).Rows(i).Item("BillDate")
                            Item.SubItems.Add(datTradeTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("StockName")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("StockName")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("InCompNo")) = False Then
                            strFindText = Trim(mds.Tables(0).Rows(i).Item("InCompNo"))
                        Else
                            strFindText = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("InCompName")) = False Then
                            strFindText = strFindText & "|" & Trim(mds.Tables(0).Rows(i).Item("InCompName"))
                        End If
                        If strFindText = "|" Then strFindText = " "
                        Item.SubItems.Add(strFindText)
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_No")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_No")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Unite")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Unite")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        ' Each figure is read into dblCount in turn. Zero or null shows blank, and
                        ' only nonzero values are added to the totals, which gives the same sums
                        ' as adding the zeros.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_CountIn")) = False Then
                            dblCount = mds.Tables(0).Rows(i).Item("Item_CountIn")
                        Else
                            dblCount = 0
                        End If
                        If dblCount = 0 Then
                            Item.SubItems.Add(" ")
                        Else
                            dblAllCountIn = dblAllCountIn + dblCount
                            Item.SubItems.Add(Trim(dblCount.ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Price")) = False Then
                            dblCount = mds.Tables(0).Rows(i).Item("Item_Price")
                        Else
                            dblCount = 0
                        End If
                        If dblCount = 0 Then
                            Item.SubItems.Add(" ")
                        Else
                            ' Price is rounded for display only, so 3.14159 shows as 3.14; price
                            ' is not totaled.
                            dblCount = Math.Round(dblCount, 2)
                            Item.SubItems.Add(Trim(dblCount.ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_ValueIn")) = False Then
                            dblCount = mds.Tables(0).Rows(i).Item("Item_ValueIn")
                        Else
                            dblCount = 0
                        End If
                        If dblCount = 0 Then
                            Item.SubItems.Add(" ")
                        Else
                            dblAllValueIn = dblAllValueIn + dblCount
                            Item.SubItems.Add(Trim(dblCount.ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_CountOut")) = False Then
                            dblCount = mds.Tables(0).Rows(i).Item("Item_CountOut")
                        Else
                            dblCount = 0
                        End If
                        If dblCount = 0 Then
                            Item.SubItems.Add(" ")
                        Else
                            dblAllCountOut = dblAllCountOut + dblCount
                            Item.SubItems.Add(Trim(dblCount.ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_ValueOut")) = False Then
                            dblCount = mds.Tables(0).Rows(i).Item("Item_ValueOut")
                        Else
                            dblCount = 0
                        End If
                        If dblCount = 0 Then
                            Item.SubItems.Add(" ")
                        Else
                            dblAllValueOut = dblAllValueOut + dblCount
                            Item.SubItems.Add(Trim(dblCount.ToString))
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("OutDepartName")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("OutDepartName")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("OrderNo")) = False Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("OrderNo")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        ' Inbound columns 9-11 (count, price, value) are shaded linen and outbound
                        ' columns 12-13 cyan.
                        Item.SubItems(9).BackColor = Color.Linen
                        Item.SubItems(10).BackColor = Color.Linen
                        Item.SubItems(11).BackColor = Color.Linen
                        Item.SubItems(12).BackColor = Color.Cyan
                        Item.SubItems(13).BackColor = Color.Cyan
                        Item.UseItemStyleForSubItems = False
                        ListView2.Items.Add(Item)
                    Next i

                    '增加合计数
                    Item = New ListViewItem()
                    ' The totals row has eight blanks, the inbound count under column 9, a blank
                    ' under price, the inbound value and outbound count and value under 11-13, and
                    ' two trailing blanks.
                    Item.Text = "合计:"
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    If dblAllCountIn = 0 Then
                        Item.SubItems.Add(" ")
                    Else
                        Item.SubItems.Add(Trim(dblAllCountIn.ToString))
                    End If
                    Item.SubItems.Add(" ")
                    If dblAllValueIn = 0 Then
                        Item.SubItems.Add(" ")
                    Else
                        Item.SubItems.Add(Trim(dblAllValueIn.ToString))
                    End If
                    If dblAllCountOut = 0 Then
                        Item.SubItems.Add(" ")
                    Else
                        Item.SubItems.Add(Trim(dblAllCountOut.ToString))
                    End If
                    If dblAllValueOut = 0 Then
                        Item.SubItems.Add(" ")
                    Else
                        Item.SubItems.Add(Trim(dblAllValueOut.ToString))
                    End If
                    Item.SubItems.Add(" ")
                    Item.SubItems.Add(" ")
                    Item.UseItemStyleForSubItems = True
                    Item.BackColor = Color.MistyRose
                    ListView2.Items.Add(Item)
                End If
            End If
            mds.Clear()
        End If

        ' Same position-based reselection as on the bill tab.
        If ListView2.Items.Count > intSelectIndex Then ListView2.Items(intSelectIndex).Selected = True
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The query button clears both tabs' loaded marks so the hidden tab reloads on its next visit,
    ''' then refreshes the visible tab at once. Enter in TextBox1 also comes here.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHandler
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        Select Case TabControl1.SelectedTabIndex
            Case 0
                RefreshStockBill()
            Case 1
                RefreshItemList()
        End Select
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Opens the print setup dialog for the visible list. The title is the tab caption, and the
    ''' subtitle lists the date range, type, status, warehouse and query text, plus the operator and
    ''' print time.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler
        Dim frmObj As New frmListViewPrintSet
        Select Case TabControl1.SelectedTabIndex
            Case 0
                frmObj.m_objListView = ListView1
                frmObj.m_strReportTitle = TabControl1.SelectedTab.Text
                frmObj.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ", 类型:" & Trim(ComboBox2.Text) & ", 状态:" & Trim(ComboBox1.Text) & ", 仓库:" & Trim(ComboBox4.Text) & ", 查询内容:" & Trim(TextBox1.Text) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
            Case 1
                frmObj.m_objListView = ListView2
                frmObj.m_strReportTitle = TabControl1.SelectedTab.Text
                frmObj.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ", 类型:" & Trim(ComboBox2.Text) & ", 状态:" & Trim(ComboBox1.Text) & ", 仓库:" & Trim(ComboBox4.Text) & ", 查询内容:" & Trim(TextBox1.Text) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
            Case Else
                Exit Sub
        End Select

        frmObj.ShowDialog()
        ' When the dialog reports saved settings, the header style is recomputed as in
        ' ReSetListViewOrder, so the saved configuration decides whether columns are clickable.
        If frmObj.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(frmObj.m_objListView) = True Then
                frmObj.m_objListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
            Else
                frmObj.m_objListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmObj.Dispose()
        frmObj = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Supplier picker: the current number is passed in for preselection, and clearing is allowed.
    ''' Only a confirmed choice changes TextBox2. An empty number clears both text and Tag;
    ''' otherwise the text shows number|name and the Tag keeps the trimmed number the queries use.
    ''' No refresh happens here; the next query applies the choice.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrorHandler
        Dim frmObj As New frmStockCompanySel
        frmObj.m_blnCanSelClear = True
        frmObj.m_strSelCompNo = Trim(TextBox2.Tag)
        frmObj.ShowDialog()
        If frmObj.m_blnUpdateFlag = True Then
            If frmObj.m_strSelCompNo = "" Then
                TextBox2.Text = ""
                TextBox2.Tag = ""
            Else
                TextBox2.Text = frmObj.m_strSelCompNo & "|" & frmObj.m_strSelCompName
                TextBox2.Tag = Trim(frmObj.m_strSelCompNo)
            End If
        End If
        frmObj.Dispose()
        frmObj = Nothing
        Exit Sub
ErrorHandler:
        ' The error path also disposes the dialog.
        frmObj.Dispose()
        frmObj = Nothing
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A double-click on either list opens the selected bill through Button7, but only while that
    ''' button is enabled.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick, ListView2.DoubleClick
        If Button7.Enabled = True Then
            Button7_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Changing any filter combo moves focus to TextBox1 so Enter runs the query; the lists are not
    ''' refreshed until then.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox4.SelectedIndexChanged, ComboBox3.SelectedIndexChanged, ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If m_blnIsFristRefresh = True Then Exit Sub
        TextBox1.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler
        ' Unless long-range reporting is allowed, the start cannot be earlier than
        ' m_datReportServerDay. The date part is replaced by that day and the time of day is kept,
        ' so a start ten days too early at 08:00:00 becomes the limit day at 08:00:00. The string
        ' is converted back to a Date implicitly under Option Strict Off.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Creates a new inbound bill with empty bill numbers, and refreshes the visible tab only if
    ''' the editor reports a change. The other tab keeps its loaded mark, so it shows its earlier
    ''' rows until Button1 is pressed.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo ErrorHandler1
        Dim frmObj As New frmStockBillEditIn
        frmObj.m_blnNewFlag = True
        frmObj.m_strBillNo = ""
        frmObj.m_strCGSBillNo = ""
        frmObj.ShowDialog()
        If frmObj.m_blnUpdateFlag = True Then
            Select Case TabControl1.SelectedTabIndex
                Case 0
                    RefreshStockBill()
                Case 1
                    RefreshItemList()
            End Select
        End If
        frmObj.Dispose()
        frmObj = Nothing
        Exit Sub
ErrorHandler1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Creates a new, editable outbound bill with m_intNewBillType 0; it uses the same refresh rule
    ''' as Button5.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo ErrorHandler1
        Dim frmObj As New frmStockBillEditOut
        frmObj.m_blnNewFlag = True
        frmObj.m_strBillNo = ""
        frmObj.m_blnReadOnly = False
        frmObj.m_intNewBillType = 0
        frmObj.ShowDialog()
        If frmObj.m_blnUpdateFlag = True Then
            Select Case TabControl1.SelectedTabIndex
                Case 0
                    RefreshStockBill()
                Case 1
                    RefreshItemList()
            End Select
        End If
        frmObj.Dispose()
        frmObj = Nothing
        Exit Sub
ErrorHandler1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Opens the selected row of the visible list in the matching editor. Column 1 holds the type
    ''' on both lists: 入库 opens the inbound editor, and any other type, including a blank one, opens
    ''' the outbound editor.
    ''' </summary>
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error GoTo ErrorHandler3
        Dim Item As ListView
        If TabControl1.SelectedTabIndex = 0 Then
            Item = Me.ListView1
        Else
            Item = Me.ListView2
        End If
        If Item.Items.Count > 0 AndAlso Item.SelectedItems.Count > 0 Then
            Dim strBillNo As String = Trim(Item.SelectedItems(0).Text)
            ' Bill numbers of 10 characters or fewer are ignored, which skips the 合计: totals row
            ' and blank numbers.
            If strBillNo.Length > 10 Then
                If Trim(Item.SelectedItems(0).SubItems(1).Text) = "入库" Then
                    Dim frmObj As New frmStockBillEditIn
                    frmObj.m_blnNewFlag = False
                    frmObj.m_blnReadOnly = False
                    frmObj.m_strBillNo = strBillNo
                    frmObj.m_strCGSBillNo = ""
                    frmObj.ShowDialog()
                    If frmObj.m_blnUpdateFlag = True Then
                        Select Case TabControl1.SelectedTabIndex
                            Case 0
                                RefreshStockBill()
                            Case 1
                                RefreshItemList()
                        End Select
                    End If
                    frmObj.Dispose()
                    frmObj = Nothing
                Else
                    Dim frmObj As New frmStockBillEditOut
                    frmObj.m_blnNewFlag = False
                    frmObj.m_strBillNo = strBillNo
                    frmObj.m_blnReadOnly = False
                    frmObj.m_intNewBillType = 0
                    frmObj.ShowDialog()
                    If frmObj.m_blnUpdateFlag = True Then
                        Select Case TabControl1.SelectedTabIndex
                            Case 0
                                RefreshStockBill()
                            Case 1
                                RefreshItemList()
                        End Select
                    End If
                    frmObj.Dispose()
                    frmObj = Nothing
                End If
            End If
        End If
        Exit Sub
ErrorHandler3:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Deletes the selected unaudited bill from ListView1 only, whichever tab is shown. It relies
    ''' on the bill tab's layout: column 2 for the audit mark, column 13 for the order number and
    ''' the Tag on column 1 for OutTypeID.
    ''' </summary>
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        On Error GoTo ErrorHandler
        ' The delete right is checked again here, whatever raised this handler.
        If Me.Button8.Enabled = False Then Exit Sub
        If Me.ListView1.Items.Count < 1 Then Exit Sub
        If Me.ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要删除的单据！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        ' The totals row has no bill behind it.
        If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
        If Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text) = "已审" Then
            MsgBox("该单据已审核不能删除！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim strBillNo As String = Trim(Me.ListView1.SelectedItems(0).Text)
        Dim strOrderNo As String = Trim(Me.ListView1.SelectedItems(0).SubItems(13).Text)
        ' StringToLong converts the Tag text; a value of 1 marks a bill whose consumption records
        ' are unlinked after deletion.
        Dim intOutSource As Integer = main_ParamList.StringToLong(CStr(Me.ListView1.SelectedItems(0).SubItems(1).Tag))
        If MsgBox("确实要删除原始单号为:" & strOrderNo & vbCrLf & "系统单号为:" & strBillNo & " 的单据吗？", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            ' The CheckFlag condition stops the database from deleting an audited bill, even if
            ' the list is out of date and still shows it as unaudited.
            sqlstr = "Delete TR_Stock_Bill WHERE (CheckFlag=0 Or CheckFlag Is Null) And Bill_No='" & strBillNo.Replace("'", "''") & "'"
            If RunCommSql(sqlstr, True, False, False) = True Then
                ' Runs only after the delete succeeded. Consumption records that point to the
                ' deleted bill through SBillNo get an empty SBillNo.
                If intOutSource = 1 Then
                    sqlstr = "UPDATE TR_Consume_List SET SBillNo='' WHERE SBillNo='" & strBillNo.Replace("'", "''") & "'"
                    RunCommSql(sqlstr, True, False, False)
                End If
                ' Logs the deletion with both numbers, then reloads the bill list. ListView2 keeps
                ' its rows until it is next refreshed.
                WriteUsedInform("库存单据删除:单号:" & Trim(strBillNo) & ",原始单号:" & strOrderNo)
                RefreshStockBill()
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
