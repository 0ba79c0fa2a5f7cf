Option Strict Off
Option Explicit On
''' <summary>
''' Goods-out bill (出库单), the twin of frmStockBillEditIn: a TR_Stock_Bill row with TradeType 1
''' and its TR_Stock_Bill_Item lines (Item_CountOut / Item_ValueOut). m_intNewBillType 0 is a
''' bill entered by hand, 1 a carry-over of the guests' stock consumption handed in through
''' m_lvListView up to m_datRoomBarTime (OutTypeID 1; the consumption lines get the bill number in
''' TR_Consume_List.SBillNo), 3 a bill made from a goods-in bill.
''' </summary>
Public Class frmStockBillEditOut
    ''' <summary>
    ''' True while the bill has no TR_Stock_Bill row yet; SaveBillMain inserts instead of updating
    ''' and then clears it, so a second save updates the row it just created.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Set True whenever this form has written to the database (save, line edit or delete,
    ''' approval, undo approval); reset to False at load.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' When True, RefreshButtonEnabled disables editing, approving and undoing approval whatever
    ''' the bill's approval state.
    ''' </summary>
    Public m_blnReadOnly As Boolean
    Public m_strBillNo As String = ""
    ''' <summary>
    ''' Loaded bills overwrite this from OutTypeID in RefreshBillMain; SaveBillMain stores it back
    ''' as OutTypeID on insert.
    ''' </summary>
    Public m_intNewBillType As Integer
    Public m_lvListView As ListView
    Public m_datRoomBarTime As Date
    ''' <summary>
    ''' Used only by MarkConsumeLines: 1 adds TempFlag&gt;0 and 2 adds TempFlag=0 to the order
    ''' filter; any other value adds no TempFlag condition.
    ''' </summary>
    Public m_intOlyTempID As Integer
    ''' <summary>
    ''' True only while the form is loading, so TextChanged events raised by filling the header
    ''' controls do not mark the bill as modified.
    ''' </summary>
    Private m_blnFristRef As Boolean = True
    ''' <summary>
    ''' Mirrors CheckFlag=1 of the loaded bill, or a successful approval in this session; while
    ''' True, lines cannot be edited or deleted.
    ''' </summary>
    Private m_blnHaveCheckFlag As Boolean
    Private m_blnCanCheckDom As Boolean
    ''' <summary>
    ''' Unsaved-changes flag: checked before approval and on closing, cleared only when both the
    ''' header and the lines saved.
    ''' </summary>
    Private m_blnModifyFlg As Boolean = False

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a SQL string literal; for example a'b
    ''' becomes a''b.
    ''' </summary>
    Private Function GetSqlString(ByVal p_strValue As String) As String '单引号转义
        Return Replace(p_strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Must run before RefreshBillMain, which sets the combo texts of a loaded bill; an error
    ''' leaves the lists partly or wholly empty without any message.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo Err_Handle
        Dim i As Integer
        Dim strType As String
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        sqlstr = "Select Item_Name,Item_Type From TR_Basic_Item WHERE Chain_No='" & GetSqlString(Trim(main_ParamList.m_strCurrentChainNo)) & "' AND (Item_Type = '仓库名称' OR Item_Type = '仓库领用人' OR Item_Type = '仓库领用部门')"
        ' Sorting by type and then name gives each combo its entries in name order.
        sqlstr = sqlstr & " Order By Item_Type,Item_Name"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    ' Rows with a null name are skipped, so no combo gets an empty entry.
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                        strType = Trim(mds.Tables(0).Rows(i).Item("Item_Type").ToString)
                        Select Case strType
                            Case "仓库领用部门"
                                ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
                            Case "仓库名称"
                                ComboBox2.Items.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
                            Case "仓库领用人"
                                ComboBox3.Items.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Item_Name"))))
                        End Select
                    End If
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub frmStockBillEditOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle
        ' Raised again here so header changes made while loading are not counted as edits.
        m_blnFristRef = True
        Label14.Text = "制单: " & Trim(main_ParamList.m_strUserName)
        ' New bills default to the server's date; RefreshBillMain replaces it with BillDate for a
        ' stored bill.
        DateTimePicker1.Value = GetServerDate()
        LabelCD.Visible = False
        Call InitBasic()
        ' A stored bill loads its header first, because RefreshBillMain sets m_blnHaveCheckFlag
        ' and m_intNewBillType, which RefreshButtonEnabled then reads.
        If m_blnNewFlag = False Then
            Call RefreshBillMain()
            Call RefreshBillItemList()
        ElseIf m_intNewBillType = 1 Then
            Call LoadCarryOverItems()
        End If
        m_blnUpdateFlag = False
        m_blnFristRef = False
        Call RefreshButtonEnabled()
        ' A new carry-over bill starts as modified, so closing it without saving asks whether to
        ' save; every other bill starts clean.
        m_blnModifyFlg = (m_blnNewFlag And m_intNewBillType = 1)
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each shortcut runs its button's handler only while that button is enabled, so keys cannot
    ''' bypass the permission and approval checks; Escape always closes.
    ''' </summary>
    Private Sub frmStockBillEditOut_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button6_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 And Button5.Enabled Then
            Call Button5_Click(sender, e)
        ElseIf e.KeyCode = Keys.F2 And Button1.Enabled Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.F3 And Button2.Enabled Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F4 And Button3.Enabled Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmStockBillEditOut_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        On Error GoTo Err_Handle
        ' Only an editable bill with unsaved changes asks; answering No closes without saving.
        If m_blnModifyFlg = True And m_blnReadOnly = False And Button5.Enabled = True Then
            If MsgBox("单据有更改,是否保存？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示——保存") = MsgBoxResult.Yes Then
                Call Button5_Click(sender, e)
                ' A failed save leaves the flag True, so the close is cancelled and the entries
                ' are kept.
                If m_blnModifyFlg = True Then e.Cancel = True
            End If
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>One bill line per item of the consumption summary; the totals row (Tag "0") is left out. Priced at the item's average cost.</summary>
    Private Sub LoadCarryOverItems()
        On Error GoTo Err_Handle
        Dim itmS As ListViewItem
        Dim itmX As ListViewItem
        Dim fltCount, fltPrice, fltStock As Double
        If m_lvListView Is Nothing Then Exit Sub
        For Each itmS In m_lvListView.Items
            ' Both the Tag "0" row and any row whose text is the totals label are skipped.
            If Trim(CStr(itmS.Tag)) <> "0" And Trim(itmS.Text) <> "合计:" Then
                ' Source columns used: text is the item number, 1 the name, 2 the type, 3 the unit
                ' and 5 the consumed count.
                fltCount = Val(itmS.SubItems(5).Text)
                ' Only the returned price is used here; fltStock is not read afterwards.
                fltPrice = GetItemAvgPrice(True, Trim(itmS.Text), "", fltStock)
                itmX = New ListViewItem(Trim(itmS.Text))
                itmX.SubItems.Add(Trim(itmS.SubItems(1).Text))
                itmX.SubItems.Add(Trim(itmS.SubItems(3).Text))
                ' The price is shown rounded to two decimals, while SubItems(3).Tag keeps full
                ' precision for saving and editing; for example 3.456 shows 3.46.
                itmX.SubItems.Add(fltPrice.ToString("F2"))
                itmX.SubItems(3).Tag = fltPrice.ToString
                itmX.SubItems.Add(fltCount.ToString)
                ' Value is price times count rounded to cents: 3.456 × 4 = 13.824, shown as 13.82.
                itmX.SubItems.Add(System.Math.Round(fltPrice * fltCount, 2).ToString)
                itmX.SubItems.Add(Trim(itmS.SubItems(2).Text))
                ' The spell column is left empty and the spec (SubItems(1).Tag) is empty, since
                ' the consumption list supplies neither.
                itmX.SubItems.Add("")
                itmX.SubItems(1).Tag = ""
                ' Tag "0" marks the line as unsaved, so SaveBillItemList inserts it.
                itmX.Tag = "0"
                ListView1.Items.Add(itmX)
            End If
        Next
        TextBox1.Text = "客房消耗结转至 " & m_datRoomBarTime.ToString("yyyy-MM-dd HH:mm")
        Call RefreshSumTotle()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub RefreshButtonEnabled()
        m_blnCanCheckDom = GetUserLimits("men_bar469")
        Dim blnEdit As Boolean = (m_blnReadOnly = False And m_blnHaveCheckFlag = False)
        ' Lines cannot be added to a carry-over bill; they can still be edited or deleted while
        ' the bill is editable.
        Button1.Enabled = blnEdit And m_intNewBillType <> 1
        Button2.Enabled = blnEdit
        Button3.Enabled = blnEdit
        Button5.Enabled = blnEdit
        ' Printing needs a saved bill number.
        Button4.Enabled = (m_blnNewFlag = False)
        ' Approval needs a stored, editable bill and the men_bar469 permission; pending edits are
        ' checked separately in Button7_Click.
        Button7.Enabled = (m_blnNewFlag = False And blnEdit And m_blnCanCheckDom)
        ' Undoing approval needs an approved bill, a writable form and the men_bar470 permission.
        Button11.Enabled = (m_blnHaveCheckFlag And m_blnReadOnly = False And GetUserLimits("men_bar470"))
        ' The warehouse cannot change once the bill is approved or read-only, since stock checks
        ' and item selection depend on it.
        ComboBox2.Enabled = blnEdit
    End Sub

    Private Sub RefreshBillMain()
        On Error GoTo Err_Handle
        Dim r As DataRow
        sqlstr = "Select Bill_No,TradeMan,TradeTime,StockName,OutDepartName,OutReciveMan,OutTypeID,Remarks,BillDate,CheckFlag,CheckTime,CheckMan,OrderNo From TR_Stock_Bill WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                r = mds.Tables(0).Rows(0)
                Label12.Text = Trim(r.Item("Bill_No").ToString)
                If Not IsDBNull(r.Item("TradeMan")) Then Label14.Text = "制单: " & Trim(r.Item("TradeMan"))
                If Not IsDBNull(r.Item("Remarks")) Then TextBox1.Text = Trim(r.Item("Remarks"))
                If Not IsDBNull(r.Item("OrderNo")) Then TextBox2.Text = Trim(r.Item("OrderNo"))
                If Not IsDBNull(r.Item("BillDate")) Then DateTimePicker1.Value = CDate(r.Item("BillDate"))
                If Not IsDBNull(r.Item("OutDepartName")) Then ComboBox1.Text = Trim(r.Item("OutDepartName"))
                If Not IsDBNull(r.Item("StockName")) Then ComboBox2.Text = Trim(r.Item("StockName"))
                If Not IsDBNull(r.Item("OutReciveMan")) Then ComboBox3.Text = Trim(r.Item("OutReciveMan"))
                ' This can switch a loaded bill into carry-over mode, which disables adding lines.
                If Not IsDBNull(r.Item("OutTypeID")) Then m_intNewBillType = CInt(r.Item("OutTypeID"))
                ' Only a CheckFlag of exactly 1 counts as approved; null or any other value leaves
                ' the bill editable.
                If Not IsDBNull(r.Item("CheckFlag")) AndAlso CInt(r.Item("CheckFlag")) = 1 Then
                    m_blnHaveCheckFlag = True
                    LabelCD.Visible = True
                    ' ToString turns a null CheckMan into an empty name rather than raising an
                    ' error.
                    LabelCD.Text = "审核:" & Trim(r.Item("CheckMan").ToString)
                    If Not IsDBNull(r.Item("CheckTime")) Then LabelCD.Text = LabelCD.Text & " * " & CDate(r.Item("CheckTime")).ToString("yyyy-MM-dd HH:mm")
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub RefreshBillItemList()
        On Error GoTo Err_Handle
        Dim i As Integer
        Dim r As DataRow
        Dim itmX As ListViewItem
        Dim fltPrice As Double
        ' The list is always rebuilt from the database, so rows loaded this way carry their ListNo
        ' as Tag, never "0".
        ListView1.Items.Clear()
        sqlstr = "Select * From TR_Stock_Bill_Item WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "' Order By ListNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    r = mds.Tables(0).Rows(i)
                    itmX = New ListViewItem(Trim(r.Item("Item_No").ToString))
                    itmX.SubItems.Add(Trim(r.Item("Item_Name").ToString))
                    itmX.SubItems.Add(Trim(r.Item("Item_Unite").ToString))
                    ' A null price counts as 0, so the line still loads with a zero value.
                    fltPrice = IIf(IsDBNull(r.Item("Item_Price")), 0, r.Item("Item_Price"))
                    itmX.SubItems.Add(fltPrice.ToString("F2"))
                    itmX.SubItems(3).Tag = fltPrice.ToString
                    ' Val over ToString turns a null count or value into 0.
                    itmX.SubItems.Add(Val(r.Item("Item_CountOut").ToString).ToString)
                    itmX.SubItems.Add(Val(r.Item("Item_ValueOut").ToString).ToString)
                    itmX.SubItems.Add(Trim(r.Item("Item_Type").ToString))
                    itmX.SubItems.Add(Trim(r.Item("Item_Spell").ToString))
                    itmX.SubItems(1).Tag = Trim(r.Item("Item_Spec").ToString)
                    ' The ListNo in Tag identifies the row for the immediate database updates in
                    ' Button2_Click and Button3_Click.
                    itmX.Tag = Trim(r.Item("ListNo").ToString)
                    ListView1.Items.Add(itmX)
                Next
            End If
            mds.Clear()
        End If
        Call RefreshSumTotle()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Sums the count and value columns of every line into TextBox4 and TextBox5; SaveBillMain and
    ''' Button7_Click store these totals as ItemCount and ItemValue, so this must run after any line
    ''' change. Values are summed as already-rounded texts, e.g. 13.82 + 1.5 = 15.32.
    ''' </summary>
    Private Sub RefreshSumTotle()
        Dim fltCount As Double = 0
        Dim fltValue As Double = 0
        For Each itmX As ListViewItem In ListView1.Items
            fltCount = fltCount + Val(itmX.SubItems(4).Text)
            fltValue = fltValue + Val(itmX.SubItems(5).Text)
        Next
        TextBox4.Text = Trim(fltCount.ToString)
        TextBox5.Text = Trim(System.Math.Round(fltValue, 2).ToString)
    End Sub

    Private Function SaveBillMain() As Boolean
        On Error GoTo Err_Handle
        Dim strStock As String = Trim(ComboBox2.Text)
        Dim strDept As String = Trim(ComboBox1.Text)
        Dim strRecv As String = Trim(ComboBox3.Text)
        SaveBillMain = False
        ' Checks run in this order: warehouse, department, then at least one line; the receiver
        ' may be empty.
        If strStock = "" Then
            MsgBox("请选择仓库名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If strDept = "" Then
            MsgBox("请选择领用部门！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If ListView1.Items.Count = 0 Then
            MsgBox("请选择出库的项目！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If
        If m_blnNewFlag = True Then
            ' An empty number is treated as failure, and nothing is written.
            Dim strNewBillNo As String = GetNewStockBillNo(1)
            If strNewBillNo.Length = 0 Then
                MsgBox("取单号失败,保存数据失败！", MsgBoxStyle.Exclamation, "失败")
                Exit Function
            End If
            sqlstr = "INSERT INTO TR_Stock_Bill(Bill_No,OrderNo,Chain_No,TradeTime,TradeMan,TradeType,BillDate,StockName,Remarks,ItemCount,ItemValue,CheckFlag,CheckMan,CheckTime,"
            sqlstr = sqlstr & "InCompNo,InCompName,InBuyer,OutDepartName,OutReciveMan,OutTypeID) VALUES('" & GetSqlString(strNewBillNo) & "','" & GetSqlString(Trim(TextBox2.Text)) & "','" & GetSqlString(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
            sqlstr = sqlstr & ",GETDATE(),'" & GetSqlString(Trim(main_ParamList.m_strUserName)) & "',1,'" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & GetSqlString(strStock) & "','" & GetSqlString(Trim(TextBox1.Text)) & "'"
            ' The bill starts unapproved (CheckFlag 0, empty CheckMan); the three goods-in fields
            ' are empty because this is an outgoing bill.
            sqlstr = sqlstr & "," & Val(TextBox4.Text).ToString & "," & Val(TextBox5.Text).ToString & ",0,'',GETDATE(),'','',''"
            sqlstr = sqlstr & ",'" & GetSqlString(strDept) & "','" & GetSqlString(strRecv) & "'," & m_intNewBillType.ToString & ")"
            If RunCommSql(sqlstr, True, False, False) = False Then
                MsgBox("保存数据失败！", MsgBoxStyle.Exclamation, "失败")
                Exit Function
            End If
            ' The new number must be stored before MarkConsumeLines and SaveBillItemList run,
            ' because both write m_strBillNo.
            m_strBillNo = strNewBillNo
            Label12.Text = strNewBillNo
            m_blnNewFlag = False
            ' Consumption lines are stamped only after the bill row exists, so they never point at
            ' a bill number that failed to insert.
            If m_intNewBillType = 1 Then Call MarkConsumeLines()
            Call WriteUsedInform("出库单新建:单号:" & m_strBillNo & ",仓库:" & strStock)
        Else
            sqlstr = "Update TR_Stock_Bill Set StockName='" & GetSqlString(strStock) & "',OutDepartName='" & GetSqlString(strDept) & "',OutReciveMan='" & GetSqlString(strRecv) & "'"
            sqlstr = sqlstr & ",OrderNo='" & GetSqlString(Trim(TextBox2.Text)) & "',Remarks='" & GetSqlString(Trim(TextBox1.Text)) & "'"
            sqlstr = sqlstr & ",BillDate='" & DateTimePicker1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "',ItemCount=" & Val(TextBox4.Text).ToString & ",ItemValue=" & Val(TextBox5.Text).ToString
            ' The condition leaves approved bills unchanged even if this runs.
            sqlstr = sqlstr & " WHERE (CheckFlag=0 Or CheckFlag Is Null) And Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "'"
            If RunCommSql(sqlstr, True, False, False) = False Then Exit Function
            Call WriteUsedInform("出库单修改:单号:" & m_strBillNo & ",仓库:" & strStock)
        End If
        SaveBillMain = True
        Exit Function
Err_Handle:
        Err.Clear()
    End Function

    ''' <summary>The consumption lines that the carry-over list summed (same filter as the list) get this bill's number.</summary>
    Private Sub MarkConsumeLines()
        ' Only lines without a bill number are stamped, so consumption already carried over is
        ' never moved to a second bill.
        sqlstr = "UPDATE TR_Consume_List SET SBillNo='" & GetSqlString(m_strBillNo) & "' WHERE (SBillNo='' OR SBillNo IS NULL) AND Stock_Flag=1"
        sqlstr = sqlstr & " AND TradeTime<='" & m_datRoomBarTime.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND Order_No IN (SELECT Order_No FROM TR_Order_Inform WHERE Order_State<>2 AND Chain_No='" & GetSqlString(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        If m_intOlyTempID = 1 Then
            sqlstr = sqlstr & " AND TempFlag>0"
        ElseIf m_intOlyTempID = 2 Then
            sqlstr = sqlstr & " AND TempFlag=0"
        End If
        ' Closes the subquery after the optional TempFlag condition, so that condition filters the
        ' orders, not the consumption lines.
        sqlstr = sqlstr & ")"
        RunCommSql(sqlstr, True, False, False)
    End Sub

    Private Function SaveBillItemList() As Boolean
        On Error GoTo Err_Handle
        Dim itmX As ListViewItem
        Dim fltPrice, fltCount As Double
        SaveBillItemList = False
        For Each itmX In ListView1.Items
            ' Only unsaved lines ("0", or empty) are inserted; stored lines were already written
            ' by Button2_Click or Button3_Click.
            If Trim(CStr(itmX.Tag)) = "0" Or Trim(CStr(itmX.Tag)) = "" Then
                ' The full-precision price from the Tag is saved, not the two-decimal display
                ' text.
                fltPrice = Val(itmX.SubItems(3).Tag)
                fltCount = Val(itmX.SubItems(4).Text)
                sqlstr = "Insert Into TR_Stock_Bill_Item(Bill_No,TradeTime,Item_No,Item_Name,Item_Spell,Item_Unite,Item_Type,"
                sqlstr = sqlstr & "Item_Price,Item_CountIn,Item_ValueIn,Item_CountOut,Item_ValueOut,Remarks,Item_Spec) Values("
                sqlstr = sqlstr & "'" & GetSqlString(m_strBillNo) & "',GetDate(),'" & GetSqlString(Trim(itmX.Text)) & "','" & GetSqlString(Trim(itmX.SubItems(1).Text)) & "','" & GetSqlString(Trim(itmX.SubItems(7).Text)) & "','"
                sqlstr = sqlstr & GetSqlString(Trim(itmX.SubItems(2).Text)) & "','" & GetSqlString(Trim(itmX.SubItems(6).Text)) & "',"
                ' The In columns are zero and the Out columns carry the quantity, matching
                ' TradeType 1.
                sqlstr = sqlstr & fltPrice.ToString & ",0,0," & fltCount.ToString & "," & System.Math.Round(fltPrice * fltCount, 2).ToString
                sqlstr = sqlstr & ",'','" & GetSqlString(Trim(CStr(itmX.SubItems(1).Tag))) & "')"
                If RunCommSql(sqlstr, True, False, False) = False Then Exit Function
                ' Marking the line "1" stops a retry after a later failure from inserting it a
                ' second time.
                itmX.Tag = "1"
            End If
        Next
        ' Reloading replaces the "1" markers with real ListNo values, so later edits and deletes
        ' can target these rows.
        Call RefreshBillItemList()
        SaveBillItemList = True
        Exit Function
Err_Handle:
        Err.Clear()
    End Function

    Private Sub Button5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo Err_Handle
        ' Lines are saved only after the header succeeds, because a new bill gets its number
        ' there. If the header saves but the lines fail, the bill is no longer new, so the next
        ' save updates the header and inserts the remaining lines.
        If SaveBillMain() = True Then
            If SaveBillItemList() = True Then
                m_blnModifyFlg = False
                m_blnUpdateFlag = True
                Call RefreshButtonEnabled()
            End If
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button6.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Handle
        If Trim(ComboBox2.Text) = "" Then
            MsgBox("请先选择出库的仓库名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim frmSel As New frmStockItemSelList
        frmSel.m_blnIsCTFlag = False
        ' The chosen warehouse is passed to the selector, which is why one must be chosen first.
        frmSel.m_strStockName = Trim(ComboBox2.Text)
        frmSel.m_intBillTypeID = 1
        frmSel.ShowDialog()
        If frmSel.m_blnUpdateFlag = True Then
            For Each itmS As ListViewItem In frmSel.ListView2.Items
                Dim itmX As New ListViewItem(Trim(itmS.Text))
                ' Columns 1 to 7 are copied verbatim, so the selector's ListView2 must use this
                ' form's column layout.
                For k As Integer = 1 To 7
                    itmX.SubItems.Add(Trim(itmS.SubItems(k).Text))
                Next
                itmX.SubItems(3).Tag = Trim(CStr(itmS.SubItems(3).Tag))
                ' The selector keeps the spec in the item's Tag; here it moves to SubItems(1).Tag,
                ' where saving reads it.
                itmX.SubItems(1).Tag = Trim(CStr(itmS.Tag))
                itmX.Tag = "0"
                ListView1.Items.Add(itmX)
            Next
            Call RefreshSumTotle()
            ' A header change made during load cannot reach here, but the check keeps additions
            ' from counting as edits while loading.
            If m_blnFristRef = False Then m_blnModifyFlg = True
        End If
        frmSel.Dispose()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err_Handle
        Dim fltPrice, fltCount As Double
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        If m_blnHaveCheckFlag = True Then
            MsgBox("对不起,该单据已审核不能修改！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim itmX As ListViewItem = ListView1.SelectedItems(0)
        Dim frmEdit As New frmStockItemSelEdit
        frmEdit.m_strItemNo = Trim(itmX.Text)
        frmEdit.m_strItemName = Trim(itmX.SubItems(1).Text)
        frmEdit.m_strItemUnite = Trim(itmX.SubItems(2).Text)
        ' The editor gets the full-precision price from the Tag, not the rounded display text.
        frmEdit.m_strItemPrice = Trim(CStr(itmX.SubItems(3).Tag))
        frmEdit.m_fltItemCount = Val(itmX.SubItems(4).Text)
        frmEdit.m_strItemSpec = Trim(CStr(itmX.SubItems(1).Tag))
        frmEdit.m_blnItemFlag = True
        frmEdit.m_blnModifyFlag = True
        frmEdit.m_strStockName = Trim(ComboBox2.Text)
        frmEdit.m_intBillTypeID = 1
        frmEdit.m_blnNewItemFlag = False
        frmEdit.ShowDialog()
        If frmEdit.m_blnUpdateFlag = True Then
            fltPrice = Val(frmEdit.m_strItemPrice)
            fltCount = frmEdit.m_fltItemCount
            ' Stored lines are updated at once by ListNo; unsaved lines ("0") only change on
            ' screen and are inserted later by SaveBillItemList.
            If Trim(CStr(itmX.Tag)) <> "0" And Trim(CStr(itmX.Tag)) <> "" Then
                sqlstr = "Update TR_Stock_Bill_Item Set Item_Price=" & fltPrice.ToString & ",Item_CountOut=" & fltCount.ToString
                sqlstr = sqlstr & ",Item_ValueOut=" & System.Math.Round(fltPrice * fltCount, 2).ToString
                sqlstr = sqlstr & " WHERE ListNo=" & CLng(Val(CStr(itmX.Tag))).ToString
                ' On failure the row is left unchanged, so the screen still matches the database.
                If RunCommSql(sqlstr, True, False, False) = False Then GoTo Done
                m_blnUpdateFlag = True
            End If
            itmX.SubItems(3).Text = fltPrice.ToString("F2")
            itmX.SubItems(3).Tag = fltPrice.ToString
            itmX.SubItems(4).Text = fltCount.ToString
            ' For example, price 2.5 and count 3 give 7.5, and the totals are refreshed from this
            ' text.
            itmX.SubItems(5).Text = System.Math.Round(fltPrice * fltCount, 2).ToString
            Call RefreshSumTotle()
            ' The flag is set even when the line was already written, because the header totals in
            ' TR_Stock_Bill still need saving.
            m_blnModifyFlg = True
        End If
Done:
        frmEdit.Dispose()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking edits only while editing is allowed.
        If Button2.Enabled Then Call Button2_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_Handle
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        If m_blnHaveCheckFlag = True Then
            MsgBox("对不起,该单据已审核不能删除！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        Dim strListNo As String = Trim(CStr(ListView1.SelectedItems(0).Tag))
        If MsgBox("确实要删除已选择的项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        ' A stored line is deleted from the database first; if that fails, the row stays in the
        ' list.
        If strListNo <> "0" And strListNo <> "" Then
            sqlstr = "Delete From TR_Stock_Bill_Item WHERE ListNo=" & CLng(Val(strListNo)).ToString
            If RunCommSql(sqlstr, True, False, False) = False Then Exit Sub
            m_blnUpdateFlag = True
        End If
        ListView1.SelectedItems(0).Remove()
        Call RefreshSumTotle()
        m_blnModifyFlg = True
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    ''' <summary>Approves the bill. Every line must be covered by the approved stock of its warehouse.</summary>
    Private Sub Button7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button7.Click
        On Error GoTo Err_Handle
        Dim fltStock As Double
        ' Unsaved changes block approval, so the stock check and the stored totals reflect what is
        ' in the database.
        If m_blnModifyFlg = True Then
            MsgBox("请先保存单据！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If
        For Each itmX As ListViewItem In ListView1.Items
            ' The stock is looked up for the bill's warehouse; the first line whose count exceeds
            ' it stops approval with that item's stock in the message.
            GetItemAvgPrice(True, Trim(itmX.Text), Trim(ComboBox2.Text), fltStock)
            If Val(itmX.SubItems(4).Text) > fltStock Then
                MsgBox(Trim(itmX.SubItems(1).Text) & " 库存数为:" & fltStock.ToString & ",库存不足,不能审核！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
        Next
        If MsgBox("确实要将该单据审核通过吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        sqlstr = "Update TR_Stock_Bill Set CheckFlag=1,CheckTime=GetDate(),CheckMan='" & GetSqlString(Trim(main_ParamList.m_strUserName)) & "'"
        ' The totals are stored again at approval time from the current screen sums.
        sqlstr = sqlstr & ",ItemCount=" & Val(TextBox4.Text).ToString & ",ItemValue=" & Val(TextBox5.Text).ToString
        sqlstr = sqlstr & " WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "'"
        If RunCommSql(sqlstr, True, False, False) = True Then
            m_blnHaveCheckFlag = True
            ' The label uses the server time, not the exact GETDATE() value stored in the row.
            LabelCD.Text = "审核:" & Trim(main_ParamList.m_strUserName) & " * " & GetServerDate().ToString("yyyy-MM-dd HH:mm")
            LabelCD.Visible = True
            m_blnUpdateFlag = True
            ' The bill becomes locked: editing buttons turn off and undo-approval turns on if
            ' allowed.
            Call RefreshButtonEnabled()
            Call WriteUsedInform("出库单审核:单号:" & Trim(m_strBillNo) & ",仓库:" & Trim(ComboBox2.Text))
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub Button11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button11.Click
        On Error GoTo Err_Handle '撤消审核
        If MsgBox("确实要将该单据 更改为 未审核 状态吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        ' Only CheckFlag is reset; CheckMan and CheckTime stay in the row.
        sqlstr = "Update TR_Stock_Bill Set CheckFlag=0 WHERE Bill_No='" & GetSqlString(Trim(m_strBillNo)) & "'"
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' Clearing the flag re-enables editing through RefreshButtonEnabled.
            m_blnHaveCheckFlag = False
            LabelCD.Visible = False
            m_blnUpdateFlag = True
            Call RefreshButtonEnabled()
            Call WriteUsedInform("出库单审核撤销:单号:" & Trim(m_strBillNo) & ",仓库:" & Trim(ComboBox2.Text))
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo Err_Handle
        Dim frmPrint As New frmStockOrderOutPrint
        ' The print form gets only the bill number, so what it prints is the stored bill, not
        ' unsaved edits.
        frmPrint.m_strSBillNo = Trim(m_strBillNo)
        frmPrint.ShowDialog()
        frmPrint.Dispose()
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub Header_Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.TextChanged, ComboBox2.TextChanged, ComboBox3.TextChanged, TextBox1.TextChanged, TextBox2.TextChanged
        ' Header edits count only after loading, because filling the controls during load raises
        ' these same events.
        If m_blnFristRef = False Then m_blnModifyFlg = True
    End Sub
End Class
