''' <summary>
''' Shows the line items of one order or bill, or of a set of transferred consumption entries, in
''' ListViewT1, with header labels built from the database. Load fills Label1 and, for a single
''' order number, calls GetOrderInform to read remarks, a time and room notes. It then builds Label2
''' from the caller-set remarks plus what was read, and fills the list with RefreshDepartList when
''' m_intAppTypeID is 5 or with RefreshConsumeList otherwise. The caller must set the public fields
''' before the form loads, because Load reads them only once. Every query goes through GetDateSet
''' into the mds dataset and the sqlstr text, which all methods here reuse, and each method clears
''' any runtime error and returns.
''' </summary>
Public Class frmConsumeBillItemList

    '帐单类型 (1 消费帐目明细转账, 0 帐单历史记录)
    Public m_intBillType As Integer

    '单号(帐单历史记录时使用)
    Public m_strOrderNo As String

    ''' <summary>
    ''' Caller-supplied remarks that open the Label2 text; its exact value also decides whether the
    ''' split-to-temporary-account time is shown.
    ''' </summary>
    Public m_strRemarks As String

    '应用类型
    Public m_intAppTypeID As Integer

    ''' <summary>
    ''' Text read from the database by GetOrderInform: the order or bill remarks, possibly prefixed
    ''' with a department name. Load resets it to empty, so it adds nothing when no order is read.
    ''' </summary>
    Private m_strSelRemarks As String

    ''' <summary>
    ''' Time read by GetOrderInform; a year of 1900 marks that none was read, and Load then leaves
    ''' the time out of Label2.
    ''' </summary>
    Private m_datMadeTime As Date

    ''' <summary>
    ''' Escape closes the form through the same handler as Button1, so both ways of closing run
    ''' identical code.
    ''' </summary>
    Private Sub frmConsumeBillItemList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmConsumeBillItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error jumps to L0 and is cleared, so the form still opens with whatever
        ' labels and rows were set before the failure.
        On Error GoTo L0

        Me.Label4.Text = ""
        Me.m_strSelRemarks = ""
        ' Reset to 1900 before GetOrderInform runs; if the order row is missing or its time is
        ' null, the value stays at 1900 and the check below treats it as no time.
        Me.m_datMadeTime = "1900-01-01"
        ' Type 1 lists transferred entries by ListNo rather than one order, so there is no single
        ' order to read; GetOrderInform is skipped and the made time stays at 1900.
        If Me.m_intBillType = 1 Then
            Me.Label1.Text = "转账项目明细表..."
        Else
            Me.Label1.Text = "单号:" & Trim(Me.m_strOrderNo)
            Call GetOrderInform()
        End If
        If Me.m_datMadeTime.Year = 1900 Then
            Me.Label2.Text = "说明:" & Me.m_strRemarks & Me.m_strSelRemarks
        Else
            ' For this one fixed remarks text the two parts are joined with a full-width comma and
            ' no time is appended.
            If Trim(Me.m_strRemarks) = "协议客户账目明细" Then
                Me.Label2.Text = "说明:" & Me.m_strRemarks & "，" & Me.m_strSelRemarks
            Else
                ' Otherwise both remark texts are run together with no separator, and the made
                ' time follows in 24-hour yyyy-MM-dd HH:mm:ss form.
                Me.Label2.Text = "说明:" & Me.m_strRemarks & Me.m_strSelRemarks & ",拆分转入临时帐时间:" & Me.m_datMadeTime.ToString("yyyy-MM-dd HH:mm:ss")
            End If
        End If
        ' App type 5 reads bill items from the TCP tables with their own column layout; every
        ' other type reads TR_Consume_List rows.
        If Me.m_intAppTypeID = 5 Then
            Call Me.RefreshDepartList()
        Else
            Call Me.RefreshConsumeList()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reads the header row of the order (or, for app type 5, the bill) named by m_strOrderNo,
    ''' storing its remarks in m_strSelRemarks and its time in m_datMadeTime. For app type 5 it then
    ''' prefixes a department name; otherwise it fills Label4 with room remarks. Only the first row
    ''' of each header result is used.
    ''' </summary>
    Private Sub GetOrderInform()
        On Error GoTo L0

        ' Department ListNo taken from the bill; it stays 0 when nothing is found, and 0 skips the
        ' department lookup.
        Dim s_intListNo As Long
        Dim strRemarks As String

        s_intListNo = 0
        If Me.m_intAppTypeID = 5 Then
            ' The TCP bill columns are aliased to MadeTime and Remarks so the same row-reading
            ' code below serves both tables; single quotes in the number are doubled to keep it
            ' inside the string literal.
            sqlstr = "SELECT TradeTime AS MadeTime,PrintTemp AS Remarks,DListNo FROM TCP_Bill_Inform WHERE Bill_No='" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "'"
        Else
            ' The constant 0 AS DListNo keeps the column present for the shared reading code and
            ' ensures the department lookup never runs for orders.
            sqlstr = "SELECT MadeTime,Remarks,0 AS DListNo FROM TR_Order_Inform WHERE Order_No='" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "'"
        End If
        ' mds is replaced by every query, so its old tables are cleared before each new result is
        ' assigned.
        If Not mds Is Nothing Then
            Call mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                    Me.m_strSelRemarks = mds.Tables(0).Rows(0).Item("Remarks")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("MadeTime")) Then
                    Me.m_datMadeTime = mds.Tables(0).Rows(0).Item("MadeTime")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("DListNo")) Then
                    s_intListNo = mds.Tables(0).Rows(0).Item("DListNo")
                End If
            End If
            Call mds.Clear()
        End If
        If s_intListNo > 0 Then
            sqlstr = "select DepartName from TCP_Depart_Inform Where ListNo=" & Trim(s_intListNo.ToString)
            If Not mds Is Nothing Then
                Call mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("DepartName")) Then
                        ' The department name goes in front, separated by a full-width colon; for
                        ' example, department Bar with remarks VIP gives Bar：VIP.
                        Me.m_strSelRemarks = mds.Tables(0).Rows(0).Item("DepartName") & "：" & Me.m_strSelRemarks
                    End If
                End If
                Call mds.Clear()
            End If
        End If
        '-------------
        strRemarks = ""
        If Me.m_intAppTypeID <> 5 Then
            ' Only the first two room rows by ListNo are read, so remarks on any later rooms never
            ' appear in Label4.
            sqlstr = "SELECT TOP 2 Room_No,Remarks FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "' Order By ListNo ASC"
            If Not mds Is Nothing Then
                Call mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    Dim i As Integer
                    Dim s_strRemarks As String
                    Dim s_strRoomNo As String
                    For i = 0 To mds.Tables(0).Rows.Count - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                            s_strRoomNo = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                        Else
                            s_strRoomNo = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            s_strRemarks = Trim(mds.Tables(0).Rows(i).Item("Remarks"))
                        Else
                            s_strRemarks = ""
                        End If
                        If s_strRemarks.Length > 0 Then
                            If s_strRoomNo.Length > 0 Then
                                strRemarks = strRemarks & s_strRoomNo & "：" & s_strRemarks & vbNewLine
                            Else
                                strRemarks = strRemarks & s_strRemarks & vbNewLine
                            End If
                        End If
                    Next i
                End If
                Call mds.Clear()
            End If
        End If
        ' For app type 5 strRemarks is still empty here, so Label4 is blanked; if an error jumps
        ' to L0 first, Label4 keeps the empty text Load gave it.
        Me.Label4.Text = strRemarks
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListViewT1 from TR_Consume_List with one row per entry plus a totals row, then
    ''' restores the previously selected index. For bill type 1, m_strOrderNo is a comma-separated
    ''' list of ListNo values; otherwise it is a single order number.
    ''' </summary>
    Private Sub RefreshConsumeList()
        On Error GoTo L0

        Dim m_datTradeTime As Date

        Dim m_dblGuestCount As Double
        Dim m_dblPayMoney As Double
        Dim m_dblSingleMoney As Double
        Dim m_dblTransMoney As Double

        m_dblGuestCount = 0.0#
        m_dblTransMoney = 0.0#
        m_dblPayMoney = 0.0#
        '---------------
        Dim m_intSelIndex As Integer
        ' The selected index is captured before the list is cleared so the same position can be
        ' reselected after the refresh; with no selection it defaults to 0, the first row.
        m_intSelIndex = 0
        If Me.ListViewT1.SelectedItems.Count > 0 Then
            m_intSelIndex = Me.ListViewT1.SelectedItems(0).Index
        End If
        '---------------
        Me.ListViewT1.Items.Clear()

        Dim aListItem As ListViewItem
        Dim n, i As Integer
        Dim strOrderNo As String
        If Me.m_intBillType = 1 Then
            strOrderNo = Trim(Me.m_strOrderNo)
            ' Only one leading comma is removed before the list is checked.
            If Mid(strOrderNo, 1, 1) = "," Then
                strOrderNo = Mid(strOrderNo, 2)
            End If
            ' Only digits, commas and spaces pass, because the text is placed into the query
            ' unquoted; any other character ends the method with the list already cleared and no
            ' query run.
            If Not System.Text.RegularExpressions.Regex.IsMatch(strOrderNo, "^[0-9, ]*$") Then Exit Sub
            ' Each comma becomes another OR term: ,12,15 becomes 12,15 and then 12 OR ListNo=15,
            ' giving WHERE (ListNo =12 OR ListNo=15).
            strOrderNo = Replace(strOrderNo, ",", " OR ListNo=")
            ' An empty string exits before any query is run, and the list stays empty.
            If strOrderNo.Length < 1 Then Exit Sub
            sqlstr = "SELECT ListNo,TradeTime,TradeUser,Item_Name,Item_Count,Item_Value,PayFor_Value,PayFor_Type,Item_State,Order_No,Room_No,Remarks,VIP_Flag,CheckOk,Item_Type"
            sqlstr = sqlstr & ",StrikeListNo FROM TR_Consume_List WHERE (ListNo =" & strOrderNo & ")"
        Else
            strOrderNo = ""
            sqlstr = "SELECT ListNo,TradeTime,TradeUser,Item_Name,Item_Count,Item_Value,PayFor_Value,PayFor_Type,Item_State,Order_No,Room_No,Remarks,VIP_Flag,CheckOk,Item_Type"
            sqlstr = sqlstr & ",StrikeListNo FROM TR_Consume_List WHERE Order_No='" & Replace(Me.m_strOrderNo, "'", "''") & "'"
        End If

        ' Sorting by StrikeListNo first keeps entries that share a StrikeListNo value together, in
        ' trade-time order within each group.
        sqlstr = sqlstr & " ORDER BY StrikeListNo,TradeTime ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                n = mds.Tables(0).Rows.Count
                If n > 0 Then
                    For i = 0 To n - 1
                        ' Each null column becomes a single space, so every row has the same nine
                        ' cells and the cell indexes used for colouring below stay valid.
                        aListItem = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            m_datTradeTime = mds.Tables(0).Rows(i).Item("TradeTime")
                            aListItem.Text = m_datTradeTime.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            aListItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Order_No")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_No")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Count")) Then
                            ' m_dblSingleMoney is reused as a scratch value for each numeric
                            ' column in turn.
                            m_dblSingleMoney = mds.Tables(0).Rows(i).Item("Item_Count")
                            m_dblGuestCount = m_dblGuestCount + m_dblSingleMoney
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) Then
                            ' Item_Value and PayFor_Value feed running totals for the totals row;
                            ' a null adds nothing and shows a blank cell.
                            m_dblSingleMoney = mds.Tables(0).Rows(i).Item("Item_Value")
                            m_dblTransMoney = m_dblTransMoney + m_dblSingleMoney
                            aListItem.SubItems.Add(Trim(m_dblSingleMoney.ToString))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Value")) Then
                            m_dblSingleMoney = mds.Tables(0).Rows(i).Item("PayFor_Value")
                            m_dblPayMoney = m_dblPayMoney + m_dblSingleMoney
                            aListItem.SubItems.Add(Trim(m_dblSingleMoney.ToString))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("PayFor_Type")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_State")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_State")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            ' The row Tag keeps the entry's ListNo as text, or 0 when null, and
                            ' the sub-item Tags below keep Item_Type and StrikeListNo; none of
                            ' these values is displayed.
                            aListItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            aListItem.Tag = "0"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            aListItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            aListItem.SubItems(1).Tag = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("StrikeListNo")) Then
                            strOrderNo = Trim(mds.Tables(0).Rows(i).Item("StrikeListNo").ToString)
                        Else
                            strOrderNo = ""
                        End If
                        aListItem.SubItems(2).Tag = strOrderNo
                        ' A StrikeListNo two or more characters long, such as 125, colours the
                        ' whole row dark khaki. An empty or one-character value such as 0 colours
                        ' only the item name and value cells cyan, which needs
                        ' UseItemStyleForSubItems set to False so the row style does not override
                        ' the cell colours.
                        If Trim(aListItem.SubItems(2).Tag).Length > 1 Then
                            aListItem.BackColor = Color.DarkKhaki
                            aListItem.UseItemStyleForSubItems = True
                        Else
                            aListItem.SubItems(3).BackColor = Color.Cyan
                            aListItem.SubItems(4).BackColor = Color.Cyan
                            aListItem.UseItemStyleForSubItems = False
                        End If
                        Me.ListViewT1.Items.Add(aListItem)
                    Next
                    ' The totals row is added only when at least one entry was loaded. Its sums
                    ' sit in cells 4 and 5 under the value and payment columns; for example,
                    ' values 30 and 20 with payments 0 and 50 show 50 and 50.
                    If Me.ListViewT1.Items.Count > 0 Then
                        aListItem = New ListViewItem()
                        aListItem.Text = "合计:"
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(Trim(m_dblTransMoney.ToString))
                        aListItem.SubItems.Add(Trim(m_dblPayMoney.ToString))
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(" ")
                        aListItem.BackColor = Color.Cyan
                        aListItem.UseItemStyleForSubItems = True
                        Me.ListViewT1.Items.Add(aListItem)
                    End If
                End If
            End If
        End If
        '---------------
        If Me.ListViewT1.Items.Count > m_intSelIndex Then
            Me.ListViewT1.Items(m_intSelIndex).Selected = True
        End If
        Exit Sub
' An error part-way through leaves the rows added so far in place, with no totals row and no
' selection restored.
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListViewT1 from TCP_Bill_Item for the single bill in m_strOrderNo, for app type 5. It
    ''' follows the same pattern as RefreshConsumeList, with its own cell meanings and totals and no
    ''' row colouring.
    ''' </summary>
    Private Sub RefreshDepartList()
        On Error GoTo L0

        Dim m_datTradeTime As Date

        Dim m_dblGuestCount As Double
        Dim m_dblPayMoney As Double
        Dim m_dblSingleMoney As Double
        Dim m_dblTransMoney As Double

        m_dblGuestCount = 0.0#
        m_dblTransMoney = 0.0#
        m_dblPayMoney = 0.0#
        '---------------
        Dim m_intSelIndex As Integer
        m_intSelIndex = 0
        If Me.ListViewT1.SelectedItems.Count > 0 Then
            m_intSelIndex = Me.ListViewT1.SelectedItems(0).Index
        End If
        '---------------
        Me.ListViewT1.Items.Clear()
        ' Bill type 1 has no single bill number for this path, so the list is left cleared and
        ' empty.
        If Me.m_intBillType = 1 Then Exit Sub

        Dim aListItem As ListViewItem
        Dim n, i As Integer
        Dim strOrderNo As String = ""

        ' Headers 2 to 8 are renamed to match this query's cells, while columns 0 and 1 keep their
        ' existing titles for time and bill number; the list must therefore already have at least
        ' nine columns.
        Me.ListViewT1.Columns(2).Text = "点单人"
        Me.ListViewT1.Columns(3).Text = "项目类型"
        Me.ListViewT1.Columns(4).Text = "数量"
        Me.ListViewT1.Columns(5).Text = "单价"
        Me.ListViewT1.Columns(6).Text = "金额"
        Me.ListViewT1.Columns(7).Text = "编号"
        Me.ListViewT1.Columns(8).Text = "项目名称"

        sqlstr = "SELECT TradeTime,Bill_No,TradeMan,ItemName,ItemCount,ItemPrice,ItemValue,ItemNo,ItemType FROM TCP_Bill_Item Where Bill_No='" & Replace(Trim(Me.m_strOrderNo), "'", "''") & "'"
        sqlstr = sqlstr & " ORDER BY TradeTime ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                n = mds.Tables(0).Rows.Count
                If n > 0 Then
                    For i = 0 To n - 1
                        aListItem = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            m_datTradeTime = mds.Tables(0).Rows(i).Item("TradeTime")
                            aListItem.Text = m_datTradeTime.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            aListItem.Text = " "
                        End If
                        ' Cells follow the header order: bill number, ordering person, item type,
                        ' count, price, value, item number and name, each null becoming a single
                        ' space.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Bill_No")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Bill_No")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeMan")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemType")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemType")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemCount")) Then
                            m_dblSingleMoney = mds.Tables(0).Rows(i).Item("ItemCount")
                            aListItem.SubItems.Add(Trim(m_dblSingleMoney.ToString))
                            m_dblGuestCount = m_dblGuestCount + m_dblSingleMoney
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPrice")) Then
                            ' Prices are shown per row but are not summed, and the totals row
                            ' leaves their cell blank.
                            m_dblSingleMoney = mds.Tables(0).Rows(i).Item("ItemPrice")
                            aListItem.SubItems.Add(Trim(m_dblSingleMoney.ToString))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemValue")) Then
                            m_dblSingleMoney = mds.Tables(0).Rows(i).Item("ItemValue")
                            m_dblTransMoney = m_dblTransMoney + m_dblSingleMoney
                            aListItem.SubItems.Add(Trim(m_dblSingleMoney.ToString))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemNo")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                            aListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemName")))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If
                        Me.ListViewT1.Items.Add(aListItem)
                    Next
                    ' The totals row puts the summed count in cell 4 and the summed value in cell
                    ' 6; for example, rows of 2 at 10 and 1 at 5, with values 20 and 5, show 3 and
                    ' 25.
                    If Me.ListViewT1.Items.Count > 0 Then
                        aListItem = New ListViewItem()
                        aListItem.Text = "合计:"
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(Trim(m_dblGuestCount.ToString))
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(Trim(m_dblTransMoney.ToString))
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(" ")
                        aListItem.SubItems.Add(" ")
                        aListItem.BackColor = Color.Cyan
                        aListItem.UseItemStyleForSubItems = True
                        Me.ListViewT1.Items.Add(aListItem)
                    End If
                End If
            End If
        End If
        '---------------
        If Me.ListViewT1.Items.Count > m_intSelIndex Then
            Me.ListViewT1.Items(m_intSelIndex).Selected = True
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the print settings dialog modally for the list as currently shown, with the form
    ''' caption as title and Label1 (the order number or the transfer heading) as subtitle; the
    ''' dialog is disposed once it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Dim aPrintSet As New frmListViewPrintSet()
        aPrintSet.m_objListView = Me.ListViewT1
        aPrintSet.m_strReportTitle = Me.Text
        aPrintSet.m_strReportSubTitle = Me.Label1.Text
        aPrintSet.ShowDialog()
        aPrintSet.Dispose()
        aPrintSet = Nothing
    End Sub

    ''' <summary>
    ''' The Escape key handler also routes here, so any change to closing affects both paths.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
