''' <summary>
''' A Windows form for entering several consumption charges against one order and room in a single
''' batch. The left lists pick an item type and a search filter, and RefreshItemList fills the
''' catalogue view ListView1 from the database. Adding an item opens an edit dialog for price and
''' count, then copies the row into the pending list ListView2, and RefreshHadSumVal re-totals it.
''' On confirm, Button1_Click inserts one TR_Consume_List row per pending line, all stamped with one
''' server time, then may print them and closes. The shared DataSet mds and the string sqlstr are
''' reused by every query here, so each query must finish reading before the next one starts.
''' </summary>
Public Class frmConsumeEditGroup
    ''' <summary>
    ''' The form sets this to True only after at least one consumption row was inserted, so the
    ''' caller can tell whether its consumption table needs reloading.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                         '是否更新标志（前祖项目有没更新消费时，是否需要刷新消费表）
    ''' <summary>
    ''' When True, the type panel is hidden, the room price is never loaded, and the catalogue is
    ''' limited to items with RoomBar=1.
    ''' </summary>
    Public m_blnIsOnlyBarFlag As Boolean                      '是否仅仅显示可以开房的项目
    Public m_strOrderNo As String                             '单号
    Public m_strRoomNo As String                              '房号
    ''' <summary>
    ''' Written as both BListNo and OrigBListNo of each inserted row, and used as the key for the
    ''' room-price lookup; it must parse as a whole number in SqlNumber.
    ''' </summary>
    Public m_strBListNo As String                             '账项编号
    ''' <summary>
    ''' Stays True until Load finishes, so selecting the first type inside RefreshType does not
    ''' trigger a second catalogue refresh before Load runs its own.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True             '是否第一次刷新
    ''' <summary>
    ''' Stays 0 in bar-only mode or when no room row is found, which leaves zero-priced room-charge
    ''' items at 0.
    ''' </summary>
    Private m_fltRoomPrice As Double                          '客房价格
    ''' <summary>
    ''' Read once per batch so every inserted row gets the same TradeTime; PrintConsumeItem finds
    ''' the new rows by matching this exact second.
    ''' </summary>
    Private m_datServerTime As Date                           '服务器时间
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo EDS
        ' Disabling the button first guards against a second submit (for example a repeated F1)
        ' while the inserts are running.
        If Button1.Enabled = False Then Exit Sub

        Button1.Enabled = False

        Dim i As Integer = 0
        Dim j As Integer
        Dim h As Integer

        h = ListView2.Items.Count
        If h > 0 Then
            Dim strTempRmMemo As String
            Dim strTmpRmMemo As String
            Dim strTmpBItemNo As String
            Dim strTmpBItemName As String
            Dim strTmpBItemSpell As String
            Dim strTmpItemType As String
            Dim strTmpBItemUnite As String
            Dim dblBItemPrice As Double
            Dim dblBItemCount As Double
            Dim dblBItemValue As Double
            Dim blnIsSolid As Boolean
            Dim blnIsWater As Boolean
            Dim blnHaveChgPrice As Boolean
            ' One memo from TextBox1 is shared by every row; it is written into the Item_State
            ' column, not Remarks.
            strTempRmMemo = Trim(TextBox1.Text)
            m_datServerTime = GetServerDate()
            For j = 0 To h - 1
                strTmpBItemName = Trim(ListView2.Items(j).Text)
                ' Column layout copied from ListView1: Text is the item name, sub-item 1 holds the
                ' unit with the item number in its Tag, sub-item 2 holds the price with the spell
                ' code in its Tag, and sub-items 6 and 7 hold count and amount.
                strTmpBItemNo = Trim(ListView2.Items(j).SubItems(1).Tag)
                strTmpBItemSpell = Trim(ListView2.Items(j).SubItems(2).Tag)
                strTmpBItemUnite = Trim(ListView2.Items(j).SubItems(1).Text)
                strTmpItemType = Trim(ListView2.Items(j).SubItems(5).Text)
                dblBItemPrice = main_ParamList.StringToDouble(ListView2.Items(j).SubItems(2).Text)
                dblBItemCount = main_ParamList.StringToDouble(ListView2.Items(j).SubItems(6).Text)
                dblBItemValue = main_ParamList.StringToDouble(ListView2.Items(j).SubItems(7).Text)
                ' The check mark in column 3 came from StockFlag in RefreshItemList and ends up in
                ' the Stock_Flag column.
                If Trim(ListView2.Items(j).SubItems(3).Text) = "√" Then
                    blnIsSolid = True
                Else
                    blnIsSolid = False
                End If
                ' Column 4's text came from Vip_Flag and is written to VIP_Flag.
                If Trim(ListView2.Items(j).SubItems(4).Text) = "√" Then
                    blnIsWater = True
                Else
                    blnIsWater = False
                End If

                ' Column 4's Tag came from RoomBar, not from PriceFlag, and is written to the
                ' RoomBar column.
                If Trim(ListView2.Items(j).SubItems(4).Tag) = "√" Then
                    blnHaveChgPrice = True
                Else
                    blnHaveChgPrice = False
                End If
                ' Per-row remark, e.g. room 8101, item Tea, count 2, price 15 gives
                ' "[8101],Tea,数量:2单价:15,批量".
                strTmpRmMemo = "[" & Trim(m_strRoomNo) & "]," & strTmpBItemName & ",数量:" & Trim(dblBItemCount.ToString) & "单价:" & Trim(dblBItemPrice.ToString) & "," & "批量"
                '生成消费表
                sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,"
                sqlstr &= "Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,"
                sqlstr &= "Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo) VALUES('" & SqlText(m_strOrderNo)
                ' SqlNumber throws if the order key is not a whole number, which jumps to EDS and
                ' re-enables the button before any row is written.
                sqlstr &= "'," & SqlNumber(m_strBListNo) & "," & SqlNumber(m_strBListNo) & ",'" & SqlText(m_strRoomNo) & "','" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss") & "'"
                sqlstr &= ",'" & SqlText(main_ParamList.m_strUserName) & "','" & Replace(strTmpBItemNo, "'", "''") & "','" & Replace(strTmpBItemName, "'", "''") & "','" & Replace(strTmpBItemSpell, "'", "''") & "'"
                sqlstr &= ",'" & Replace(strTmpItemType, "'", "''") & "','" & Replace(strTmpBItemUnite, "'", "''") & "'"
                ' After Item_Value come Item_State (the shared memo), an empty PayFor_Type, and
                ' PayFor_Value 0.
                sqlstr &= "," & Trim(dblBItemPrice.ToString) & "," & Trim(dblBItemCount.ToString) & "," & Trim(dblBItemValue.ToString) & ",'" & Replace(strTempRmMemo, "'", "''") & "','',0,'"
                sqlstr &= Replace(strTmpRmMemo, "'", "''") & "'"
                ' The four values fill Credit_Flag, StrikeListNo and HavePrintTimes with 0, then
                ' Stock_Flag.
                If blnIsSolid = True Then
                    sqlstr &= ",0,0,0,1"
                Else
                    sqlstr &= ",0,0,0,0"
                End If

                ' The six values fill VIP_Flag, then CheckOk, PayOtherListNo, PayUpListNo and
                ' VBListNo with 0, and MBillNo with an empty string.
                If blnIsWater = True Then
                    sqlstr &= ",1,0,0,0,0,''"
                Else
                    sqlstr &= ",0,0,0,0,0,''"
                End If
                ' The final pair fills RoomBar and an empty SBillNo and closes the VALUES list.
                If blnHaveChgPrice = True Then
                    sqlstr &= ",1,'')"
                Else
                    sqlstr &= ",0,'')"
                End If

                ' Only rows whose insert reports success are counted and logged; a failed row does
                ' not stop the loop.
                If RunCommSql(sqlstr, True, False, False) Then
                    i += 1
                    WriteUsedInform("批量入账:单号" & m_strOrderNo & ",房号:" & strTmpRmMemo)
                End If
            Next
        End If

        ' Printing, flagging and closing happen only if at least one row went in; with none, the
        ' form stays open with the button enabled again.
        If i > 0 Then
            '打印消费单据
            PrintConsumeItem(m_datServerTime)
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button1.Enabled = True
        End If
        Exit Sub
' Any runtime error in the batch lands here, skipping the print and close even when earlier rows
' were already sent.
EDS:
        Button1.Enabled = True
        Err.Clear()
    End Sub
    ''' <summary>
    ''' 打印消费项目
    ''' </summary>
    ''' <param name="p_datServerTime">服务器时间</param>
    ''' <remarks></remarks>
    Private Sub PrintConsumeItem(ByVal p_datServerTime As Date)
        ' Printing errors are swallowed so they never affect the batch that was already inserted.
        On Error GoTo Err_

        ' Nothing is printed unless the global auto-print setting is on.
        If main_ParamList.m_blnScoreAutoShowPrintFlag = True Then
            Dim i As Integer
            Dim j As Integer

            '-获取房间单号
            Dim strBillListNo As String = ""
            Dim strTempStr As String
            ' The rows just inserted are found by order, order key, user and the exact TradeTime
            ' second held in m_datServerTime, the same value Button1_Click passes in.
            sqlstr = "SELECT ListNo From TR_Consume_List WHERE Order_No='" & SqlText(m_strOrderNo) & "' AND BListNo=" & SqlNumber(m_strBListNo) & " AND TradeTime='" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr &= "' AND TradeUser='" & SqlText(main_ParamList.m_strUserName) & "'"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    i = mds.Tables(0).Rows.Count
                    If i > 0 Then
                        i -= 1
                        For j = 0 To i
                            If Not IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) Then
                                strTempStr = Trim(mds.Tables(0).Rows(j).Item("ListNo"))
                            Else
                                strTempStr = ""
                            End If
                            ' Builds a list with a leading comma, e.g. ListNo 101 and 102 give
                            ' ",101,102".
                            strBillListNo &= "," & strTempStr
                        Next
                    End If
                End If
                mds.Clear()
            End If
            ' Strips the leading comma, so ",101,102" becomes "101,102"; with no rows the string
            ' stays empty.
            If strBillListNo.Length > 0 Then strBillListNo = Mid(strBillListNo, 2)
            Dim f1 As New frmRPTConsumePrint()
            f1.m_strBillNo = ""
            f1.m_strItemListNo = Trim(strBillListNo)
            f1.m_strOrderNo = Trim(m_strOrderNo)
            f1.m_strRoomNo = Trim(m_strRoomNo)
            f1.ShowDialog(Me)
            f1.Dispose()
            f1 = Nothing
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape acts like the close button, and F1 submits only while the submit button is enabled.
    ''' </summary>
    Private Sub frmConsumeEditGroup_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmConsumeEditGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo EDS
        m_fltRoomPrice = 0
        ' A blank order key becomes "0" so SqlNumber in later queries has a number to parse.
        If Trim(m_strBListNo) = "" Then m_strBListNo = "0"
        If m_blnIsOnlyBarFlag = True Then
            '只显示可以开房的项目
            Panel1.Visible = False
            ' Removing the hidden panel's width keeps the remaining controls without a gap.
            Me.Width = Me.Width - Panel1.Width
        Else
            '显示所有项目
            Panel1.Visible = True
            ' Must run before RefreshItemList, because the item query reads the selected type from
            ' ListView0.
            RefreshType()                                               '刷新类型
            m_fltRoomPrice = GetOrderRoomPrice()
        End If
        RefreshItemList()                                               '刷新所有项目（含所有类型）的列表
        ' Resets the running-total label before any item has been added.
        LabelT1.Text = "合计:  数量= 0       金额= 0 "
        m_blnIsFristRefresh = False
        m_blnUpdateFlag = False
        Exit Sub
EDS:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo EDS
        ' Adds the first selected catalogue item to the pending list after editing it in a dialog.
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        '添加项目
        Dim blnHaveSelect As Boolean = False
        Dim strTmpBItemNo As String
        Dim blnCanChgPrice As Boolean
        Dim dblItemCount As Double
        Dim dblItemPrice As Double
        ' This is the item's display name (ListView1 Text holds Item_Name), which is compared
        ' against the room-charge names below.
        strTmpBItemNo = Trim(ListView1.SelectedItems(0).Text)
        dblItemPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(2).Text)
        dblItemCount = 1
        If Trim(ListView1.SelectedItems(0).SubItems(3).Tag) = "√" Then
            blnCanChgPrice = True
        Else
            blnCanChgPrice = False
        End If

        ' Only a zero catalogue price is replaced: a full room charge takes the order's room
        ' price, a half-day charge takes half of it rounded to a whole number.
        If dblItemPrice = 0 Then
            If strTmpBItemNo = "房费" Then
                dblItemPrice = m_fltRoomPrice
            ElseIf strTmpBItemNo = "半日房费" Then
                ' Math.Round rounds halves to even, so a room price of 199 gives 99.5, which
                ' rounds to 100, and 185 gives 92.5, which rounds to 92.
                dblItemPrice = Math.Round(m_fltRoomPrice * 0.5, 0)
            End If
        End If

        Dim f1 As New frmConsumeEditGroupEdit()
        f1.m_strSelItemName = strTmpBItemNo
        f1.m_fltSelItemPrice = dblItemPrice
        f1.m_fltSelItemCount = dblItemCount
        ' Whether the dialog lets the price be changed comes from the PriceFlag mark held in
        ' SubItems(3).Tag.
        f1.m_blnCanModifyPrice = blnCanChgPrice
        f1.ShowDialog()
        ' The row is added only if the dialog reports a confirmed edit; cancelling leaves the
        ' pending list as it was.
        If f1.m_blnUpdateFlag = True Then
            blnHaveSelect = True
            dblItemPrice = f1.m_fltSelItemPrice
            dblItemCount = f1.m_fltSelItemCount
        End If
        f1.Dispose()
        f1 = Nothing
        If blnHaveSelect = True Then
            '记录已选择的项目到右边
            Dim t6 As New ListViewItem()
            t6.Text = Trim(ListView1.SelectedItems(0).Text)
            t6.SubItems.Add(Trim(ListView1.SelectedItems(0).SubItems(1).Text))
            t6.SubItems.Add(Trim(dblItemPrice.ToString))
            t6.SubItems.Add(Trim(ListView1.SelectedItems(0).SubItems(3).Text))
            t6.SubItems.Add(Trim(ListView1.SelectedItems(0).SubItems(4).Text))
            t6.SubItems.Add(Trim(ListView1.SelectedItems(0).SubItems(5).Text))
            t6.SubItems.Add(Trim(dblItemCount.ToString))
            ' Line amount is count times price rounded to two decimals, e.g. 3 × 12.5 gives 37.5.
            t6.SubItems.Add(Trim(Math.Round((dblItemCount * dblItemPrice), 2).ToString))
            t6.Tag = ListView1.SelectedItems(0).Tag
            ' Tags are copied so Button1_Click can read item number, spell code, PriceFlag mark
            ' and RoomBar mark from the pending row.
            t6.SubItems(1).Tag = ListView1.SelectedItems(0).SubItems(1).Tag
            t6.SubItems(2).Tag = ListView1.SelectedItems(0).SubItems(2).Tag
            t6.SubItems(3).Tag = ListView1.SelectedItems(0).SubItems(3).Tag
            t6.SubItems(4).Tag = ListView1.SelectedItems(0).SubItems(4).Tag
            ListView2.Items.Add(t6)
            t6 = Nothing
            RefreshHadSumVal()
        End If
        Exit Sub
EDS:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Recomputes the total label from pending-list columns 6 (count) and 7 (amount); an empty list
    ''' shows zeros.
    ''' </summary>
    Private Sub RefreshHadSumVal()
        On Error GoTo EDS
        Dim dblCount As Double         '数量
        Dim dblValue As Double         '金额
        Dim dblTempValue As Double
        dblCount = 0
        dblValue = 0
        Dim i As Integer
        Dim j As Integer
        i = ListView2.Items.Count
        If i > 0 Then
            For j = 0 To i - 1
                dblTempValue = main_ParamList.StringToDouble(ListView2.Items(j).SubItems(6).Text)
                dblCount = dblCount + dblTempValue
                dblTempValue = main_ParamList.StringToDouble(ListView2.Items(j).SubItems(7).Text)
                dblValue = dblValue + dblTempValue
            Next
        End If
        LabelT1.Text = "合计:  数量= " & Trim(dblCount.ToString) & "     金额= " & Trim(dblValue.ToString)
        Exit Sub
EDS:
        Err.Clear()
    End Sub

    Private Sub RefreshType()
        On Error GoTo EDS
        '刷新类型
        ListView0.Items.Clear()
        Dim t6 As New ListViewItem()
        ' A pseudo-type with Tag "0" comes first; RefreshItemList reads "0" as every type of the
        ' current chain.
        t6.Text = "<所有类型>"
        t6.Tag = "0"
        ListView0.Items.Add(t6)

        ' Only enabled types belonging to the current chain or to no chain are listed.
        sqlstr = "SELECT Item_Type,ListNo From TR_Item_Type WHERE DisGood=0 And (Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "' Or Chain_No='')"
        sqlstr &= " Order By Item_Type ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            Dim i As Long
            Dim j As Long
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i -= 1
                    For j = 0 To i
                        t6 = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Type")) Then
                            t6.Text = Trim(mds.Tables(0).Rows(j).Item("Item_Type"))
                        Else
                            t6.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) Then
                            t6.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Else
                            ' A null key becomes "0", so choosing that type lists every type's
                            ' items.
                            t6.Tag = "0"
                        End If
                        ListView0.Items.Add(t6)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Selecting the first entry makes "all types" the default filter for the first catalogue
        ' load.
        If ListView0.Items.Count > 0 Then ListView0.Items(0).Selected = True
        t6 = Nothing
        Exit Sub
EDS:
        t6 = Nothing
        Err.Clear()
    End Sub

    Private Sub RefreshItemList()
        On Error GoTo EDS
        Dim t6 As ListViewItem
        Dim strTypeListNo As String = ""
        If ListView0.Items.Count > 0 Then
            ' The type key comes from the Tag of the selected ListView0 entry; it stays empty if
            ' nothing is selected.
            If ListView0.SelectedItems.Count > 0 Then strTypeListNo = Trim(ListView0.SelectedItems(0).Tag)
        End If
        Dim intCurrentIndex As Integer = 0
        ' The selected row index is remembered so the same position can be selected again after
        ' the list is rebuilt.
        If ListView1.SelectedItems.Count > 0 Then intCurrentIndex = ListView1.SelectedItems(0).Index

        ListView1.Items.Clear()
        If m_blnIsOnlyBarFlag = False Then
            '显示所有项目
            If strTypeListNo.Length < 1 Then Exit Sub
            If strTypeListNo = "" Or strTypeListNo = "0" Then
                sqlstr = "Select a.ListNo,a.Item_No,a.Item_Name,a.Item_Spell,b.Item_Type,a.Item_Unite,a.Item_Price,a.StockFlag,a.Vip_Flag,a.PriceFlag,a.RoomBar From TR_Item_List a,TR_Item_Type b"
                sqlstr &= " WHERE a.TypeListNo=b.ListNo AND a.Enabled=1 AND a.DisGood=0 AND (b.Chain_No='' OR b.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "')"
            Else
                sqlstr = "Select a.ListNo,a.Item_No,a.Item_Name,a.Item_Spell,b.Item_Type,a.Item_Unite,a.Item_Price,a.StockFlag,a.Vip_Flag,a.PriceFlag,a.RoomBar From TR_Item_List a,TR_Item_Type b"
                ' A specific type is matched only by its key, without the chain filter used for
                ' "all types".
                sqlstr &= " WHERE a.TypeListNo=b.ListNo AND a.Enabled=1 AND a.DisGood=0 AND b.ListNo = " & strTypeListNo
            End If
            If Trim(TextBoxX1.Text).Length > 0 Then
                ' Search text matches the item number as a prefix, name and spell code anywhere,
                ' or the barcode exactly; single quotes are doubled.
                sqlstr &= " AND (a.Item_No LIKE '" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%' OR a.Item_Name LIKE '%" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%' OR a.Item_Spell LIKE '%"
                sqlstr &= Replace(Trim(TextBoxX1.Text), "'", "''") & "%' OR a.Item_BarCode='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "')"
            End If
        Else
            '仅仅显示可以开房的项目
            sqlstr = "Select a.ListNo,a.Item_No,a.Item_Name,a.Item_Spell,b.Item_Type,a.Item_Unite,a.Item_Price,a.StockFlag,a.Vip_Flag,a.PriceFlag,a.RoomBar From TR_Item_List a,TR_Item_Type b"
            ' Bar-only mode ignores the type selection and always uses the chain filter plus
            ' RoomBar=1.
            sqlstr &= " WHERE a.TypeListNo=b.ListNo AND a.Enabled=1 AND a.DisGood=0 AND (b.Chain_No='' OR b.Chain_No='" & SqlText(main_ParamList.m_strCurrentChainNo) & "') AND a.RoomBar=1"
            If Trim(TextBoxX1.Text).Length > 0 Then
                sqlstr &= " AND (a.Item_No LIKE '" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%' OR a.Item_Name LIKE '%" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%' OR a.Item_Spell LIKE '%"
                sqlstr &= Replace(Trim(TextBoxX1.Text), "'", "''") & "%' OR a.Item_BarCode='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "')"
            End If
        End If
        ' OrderNo is left unqualified, so it must be a column name that only one of the two joined
        ' tables has.
        sqlstr &= " Order By OrderNo,a.Item_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            Dim i As Long
            Dim j As Long
            Dim dblItemPrice As Double
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i -= 1
                    For j = 0 To i
                        t6 = New ListViewItem()
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Name")) Then
                            t6.Text = Trim(mds.Tables(0).Rows(j).Item("Item_Name"))
                        Else
                            t6.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Unite")) Then
                            ' Sub-item order built here (unit, price, stock mark, VIP mark, type)
                            ' is the layout ButtonX3_Click and Button1_Click index into.
                            t6.SubItems.Add(mds.Tables(0).Rows(j).Item("Item_Unite"))
                        Else
                            t6.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Price")) Then
                            dblItemPrice = mds.Tables(0).Rows(j).Item("Item_Price")
                            t6.SubItems.Add(dblItemPrice.ToString)
                        Else
                            t6.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("StockFlag")) Then
                            If mds.Tables(0).Rows(j).Item("StockFlag") > 0 Then
                                t6.SubItems.Add("√")
                            Else
                                t6.SubItems.Add("X")
                            End If
                        Else
                            t6.SubItems.Add("X")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Vip_Flag")) Then
                            If mds.Tables(0).Rows(j).Item("Vip_Flag") > 0 Then
                                t6.SubItems.Add("√")
                            Else
                                t6.SubItems.Add("X")
                            End If
                        Else
                            t6.SubItems.Add("X")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Type")) Then
                            t6.SubItems.Add(mds.Tables(0).Rows(j).Item("Item_Type"))
                        Else
                            t6.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) Then
                            t6.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Else
                            t6.Tag = "0"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_No")) Then
                            t6.SubItems(1).Tag = Trim(mds.Tables(0).Rows(j).Item("Item_No"))
                        Else
                            t6.SubItems(1).Tag = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Spell")) Then
                            t6.SubItems(2).Tag = Trim(mds.Tables(0).Rows(j).Item("Item_Spell"))
                        Else
                            t6.SubItems(2).Tag = ""
                        End If
                        ' The price-editable mark goes into a Tag rather than a visible column and
                        ' later decides whether the edit dialog allows a price change.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("PriceFlag")) Then
                            If mds.Tables(0).Rows(j).Item("PriceFlag") > 0 Then
                                t6.SubItems(3).Tag = "√"
                            Else
                                t6.SubItems(3).Tag = "X"
                            End If
                        Else
                            t6.SubItems(3).Tag = "X"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("RoomBar")) Then
                            If mds.Tables(0).Rows(j).Item("RoomBar") > 0 Then
                                t6.SubItems(4).Tag = "√"
                            Else
                                t6.SubItems(4).Tag = "X"
                            End If
                        Else
                            t6.SubItems(4).Tag = "X"
                        End If
                        ListView1.Items.Add(t6)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Restores the earlier selection only if the new list still has that many rows; otherwise
        ' nothing is selected.
        If ListView1.Items.Count > intCurrentIndex Then ListView1.Items(intCurrentIndex).Selected = True
        t6 = Nothing
        Exit Sub
EDS:
        t6 = Nothing
        Err.Clear()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Down Then
            ListView1.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter runs the search, then clears the box, so the next refresh is unfiltered.
            RefreshItemList()
            TextBoxX1.Text = ""
            ' A search with exactly one hit adds that item straight away, e.g. after scanning a
            ' barcode.
            If ListView1.Items.Count = 1 Then
                ListView1.Items(0).Selected = True
                '添加项目
                ButtonX3_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Up Then
            If ListView1.SelectedItems.Count > 0 Then
                ' Up on the first row, or with nothing selected, returns focus to the search box.
                If ListView1.SelectedItems(0).Index = 0 Then
                    TextBoxX1.Focus()
                End If
            Else
                TextBoxX1.Focus()
            End If
        ElseIf e.KeyCode = Keys.Left Then
            ListView0.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            If ButtonX3.Enabled = True Then ButtonX3_Click(sender, e)
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ButtonX3.Enabled = True Then ButtonX3_Click(sender, e)
    End Sub

    Private Sub ListView0_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView0.KeyDown
        If e.KeyCode = Keys.Right Then
            ListView1.Focus()
        End If
    End Sub

    Private Sub ListView0_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView0.SelectedIndexChanged
        ' Type changes caused while the form is loading are ignored; Load does the first refresh
        ' itself.
        If m_blnIsFristRefresh = False Then
            If ListView0.SelectedItems.Count > 0 Then
                RefreshItemList()
            End If
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        RefreshItemList()
        TextBoxX1.Focus()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo EDS
        If ListView2.Items.Count <= 0 Then Exit Sub
        If ListView2.SelectedItems.Count <= 0 Then Exit Sub
        ' Only the first selected pending row is removed, and only after the user confirms.
        If MsgBox("确实要移除选择的项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        '移除项目
        ListView2.Items.RemoveAt(ListView2.SelectedItems(0).Index)
        RefreshHadSumVal()         '刷新汇总值
        Exit Sub
EDS:
        Err.Clear()
    End Sub

    Private Sub ListView2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyCode = Keys.Delete Then  '删除键
            If ButtonX2.Enabled = True Then ButtonX2_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' 获取账单单头中房价
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetOrderRoomPrice() As Double
        On Error GoTo EDS
        GetOrderRoomPrice = 0
        ' Reads the room price from the first row with the given key; the result stays 0 when no
        ' row exists, the value is null, or the query fails.
        sqlstr = "SELECT RoomPrice FROM TR_Order_Room_List WHERE ListNo=" & SqlNumber(m_strBListNo)
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomPrice")) Then
                        GetOrderRoomPrice = mds.Tables(0).Rows(0).Item("RoomPrice")
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Function
EDS:
        Err.Clear()
    End Function

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Trims the value and doubles single quotes so it fits inside a quoted SQL literal, e.g.
    ''' "O'Neil" becomes "O''Neil".
    ''' </summary>
    Private Function SqlText(ByVal p_strValue As String) As String
        Return Replace(Trim(p_strValue), "'", "''")
    End Function

    Private Function SqlNumber(ByVal p_strValue As String) As String
        ' Parses an optionally signed whole number with invariant culture, allowing surrounding
        ' spaces, e.g. " 12 " gives "12"; empty or non-numeric text throws.
        Return Long.Parse(Trim(p_strValue), Globalization.NumberStyles.Integer, Globalization.CultureInfo.InvariantCulture).ToString(Globalization.CultureInfo.InvariantCulture)
    End Function
End Class
