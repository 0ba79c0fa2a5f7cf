''' <summary>
''' A picker dialog that lists enabled items from the database, filtered by a type tree and a search
''' box. It either hands one chosen item back to the caller or writes the checked items into a bill
''' or a WeChat seckill list and appends matching rows to a ListView the caller owns. The caller
''' sets m_strBillNo, m_lvListView and m_blnOnlySelItem before showing the form. Load reads a "*"
''' prefix on the bill number to pick seckill mode, then builds the tree and the item list. Results
''' come back through m_blnUpdateFlag, the two m_strSel fields and the rows added to m_lvListView.
''' </summary>
Public Class frmGMSItemSelList
    ''' <summary>
    ''' Load resets this to False. It becomes True only when the dialog closes with a result: a
    ''' single pick, the "*" clear from Button2, or at least one item added. The caller should check
    ''' it after the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' The caller's list that receives the new rows. Button3 reads its count in multi-select mode,
    ''' so it must be set there. GetItemNoHaveList scans it to skip duplicates.
    ''' </summary>
    Public m_lvListView As ListView
    ''' <summary>
    ''' A leading "*" turns on seckill mode and Load strips it, so "*12" becomes "12". In seckill
    ''' mode the remainder must convert with CLng. An empty value makes Button3 exit without adding
    ''' anything.
    ''' </summary>
    Public m_strBillNo As String
    ''' <summary>
    ''' When True the dialog picks a single row. Checkboxes and the quantity box are hidden, and
    ''' Button3 or a double-click returns the selected row.
    ''' </summary>
    Public m_blnOnlySelItem As Boolean = False
    ''' <summary>
    ''' Output values for single-select mode. Load resets both to "", a pick fills them from the
    ''' selected row, and Button2 sets both to "*".
    ''' </summary>
    Public m_strSelItemNo As String = ""
    Public m_strSelItemName As String = ""
    ''' <summary>
    ''' True while Load builds the lists, so clearing TextBox1 does not start an extra refresh
    ''' through TextChanged.
    ''' </summary>
    Private m_blnIsFristRef As Boolean
    ''' <summary>
    ''' Set only in Load from the bill-number prefix. It chooses the insert table and the
    ''' duplicate-check column, and it hides Button2.
    ''' </summary>
    Private m_blnIsWXSeckillFlag As Boolean = False        '微信秒杀专用

    ''' <summary>
    ''' Escape acts like Button1, which closes the form, but only while Button1 is enabled. Any
    ''' error is cleared and ignored.
    ''' </summary>
    Private Sub frmGMSItemSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo CloseErrorHand
        If (e.KeyCode = Keys.Escape) Then
            '查找ESC按钮
            If Me.Button1.Enabled Then
                Call Me.Button1_Click(sender, e)
            End If
        End If
        Exit Sub
CloseErrorHand:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' The order matters here. m_blnIsFristRef is set before TextBox1 is cleared so TextChanged
    ''' does nothing. RefreshTreeTypeList selects the root, and its AfterSelect already loads the
    ''' list once before the explicit RefreshItemList call.
    ''' </summary>
    Private Sub frmGMSItemSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlPublic.SetFormIcon(Me)
        m_blnIsFristRef = True
        Me.TextBox1.Text = ""
        Me.TextBox2.Text = "1"       '默认数量
        m_strSelItemNo = ""
        m_strSelItemName = ""
        If Mid(m_strBillNo, 1, 1) = "*" Then
            m_blnIsWXSeckillFlag = True
            m_strBillNo = Mid(m_strBillNo, 2)
        Else
            m_blnIsWXSeckillFlag = False
        End If
        Call RefreshTreeTypeList()
        Call RefreshItemList()
        m_blnIsFristRef = False
        m_blnUpdateFlag = False
        ' Single-select mode hides the quantity and checkboxes and shows Button2. Multi-select
        ' mode does the reverse.
        If m_blnOnlySelItem Then
            Me.Label2.Visible = False
            Me.TextBox2.Visible = False
            Me.ListView3.CheckBoxes = False
            Me.Button2.Visible = True
        Else
            Me.Label2.Visible = True
            Me.TextBox2.Visible = True
            Me.ListView3.CheckBoxes = True
            Me.Button2.Visible = False
        End If
        ' Seckill mode hides Button2 no matter which selection mode is active.
        If m_blnIsWXSeckillFlag Then
            Me.Button2.Visible = False
        End If
    End Sub


    ''' <summary>
    ''' Builds one root tagged "TVROOT" with one child per CGS_Item_Type row. Each child shows the
    ''' type name and carries its ListNo as Tag, and a null ListNo becomes "0". It uses the shared
    ''' sqlstr and mds variables. On error the partial tree is kept and the error is cleared.
    ''' </summary>
    Private Sub RefreshTreeTypeList()
        On Error GoTo OnErrorHandle
        Dim TreeNode1 As TreeNode
        Dim ChildTree As TreeNode
        Dim ItemNode As TreeNode
        Dim lngListNo As Long
        Dim lngMaxCount As Long
        Dim strItemType As String
        Dim strListNo As String
        Me.TreeView1.Nodes.Clear()
        TreeNode1 = Me.TreeView1.Nodes.Add("tvgroupr", "所有项目信息", 0, 0)
        TreeNode1.Tag = "TVROOT"
        ChildTree = TreeNode1
        sqlstr = "Select ListNo,Item_Type From CGS_Item_Type Order By Item_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngMaxCount = mds.Tables(0).Rows.Count
                If lngMaxCount > 0 Then
                    lngMaxCount = lngMaxCount - 1
                    For lngListNo = 0 To lngMaxCount
                        If Not IsDBNull(mds.Tables(0).Rows(lngListNo).Item("ListNo")) Then
                            strListNo = Trim(mds.Tables(0).Rows(lngListNo).Item("ListNo").ToString)
                        Else
                            strListNo = "0"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngListNo).Item("Item_Type")) Then
                            strItemType = Trim(mds.Tables(0).Rows(lngListNo).Item("Item_Type"))
                        Else
                            strItemType = ""
                        End If
                        ItemNode = ChildTree.Nodes.Add("tvitem", Trim(strItemType), 2, 2)
                        ItemNode.Tag = Trim(strListNo)
                    Next
                End If
            End If
            mds.Clear()
        End If
        Call TreeNode1.ExpandAll()
        ' Selecting the root raises AfterSelect, so the item list first loads unfiltered by type.
        Me.TreeView1.SelectedNode = TreeNode1
        Exit Sub
OnErrorHandle:
        Call Err.Clear()
    End Sub

    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Call RefreshItemList()
    End Sub

    ''' <summary>
    ''' Each keystroke rebuilds the list with a new query, except during Load.
    ''' </summary>
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        On Error GoTo OnErrorHandler
        If Not m_blnIsFristRef Then
            Call RefreshItemList()
        End If
        Exit Sub
OnErrorHandler:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView3 from CGS_Item_List joined to its type, keeping only rows with Enabled
    ''' &gt; 0. The columns are number, name, type, unit, price and remarks. ItemSpell is stored in
    ''' SubItems(1).Tag and wximage in SubItems(2).Tag, and Button3 reads both later.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo OnErrorHandle
        Dim lvItem As ListViewItem
        Dim strSelItemList As String
        Dim intRecords As Integer
        Dim lngSelRownow, i As Integer
        Dim strItemType As String
        Dim strFindText As String
        strSelItemList = ""
        lngSelRownow = 0
        ' Remembers the selected row index so the same position can be reselected after the
        ' rebuild. With nothing selected it falls back to 0.
        If Me.ListView3.SelectedItems.Count > 0 Then
            lngSelRownow = Me.ListView3.SelectedItems.Item(0).Index
        End If
        Me.ListView3.Items.Clear()
        If Me.TreeView1.Nodes.Count > 0 Then
            strItemType = Trim(Me.TreeView1.SelectedNode.Tag)
            ' Only a type node filters the list. The root shows all types.
            If Not Trim(strItemType) = "TVROOT" Then
                strSelItemList = strItemType
            End If
        End If
        sqlstr = "Select a.*,b.Item_Type From CGS_Item_List a,CGS_Item_Type b Where a.TypeListNo=b.ListNo And a.Enabled>0"
        ' The ListNo taken from the node Tag is appended unquoted, as a number.
        If strSelItemList.Length > 0 Then sqlstr = sqlstr & " And b.ListNo=" & strSelItemList
        ' The search text is matched with LIKE on number, name, spell and remarks, and exactly on
        ' barcode. Single quotes are doubled, so "O'Neil" becomes "O''Neil".
        If Trim(Me.TextBox1.Text).Length > 0 Then
            strFindText = Replace(Trim(Me.TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " And (a.ItemNo Like '%" & strFindText & "%' Or a.ItemName Like '%" & strFindText & "%'"
            sqlstr = sqlstr & " Or a.ItemSpell Like '%" & strFindText & "%' Or a.BarCode='" & strFindText & "' Or a.Remarks Like '%" & strFindText & "%')"
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRecords = mds.Tables(0).Rows.Count
                If intRecords > 0 Then
                    intRecords = intRecords - 1
                    For i = 0 To intRecords
                        lvItem = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemNo")) Then
                            lvItem.Text = Trim(mds.Tables(0).Rows(i).Item("ItemNo"))
                        Else
                            lvItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemName")) Then
                            lvItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemName")))
                        Else
                            lvItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            strItemType = mds.Tables(0).Rows(i).Item("Item_Type")
                        Else
                            strItemType = " "
                        End If
                        lvItem.SubItems.Add(strItemType)
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemUnite")) Then
                            lvItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemUnite")))
                        Else
                            lvItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemPrice")) Then
                            lvItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ItemPrice").ToString))
                        Else
                            lvItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            lvItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            lvItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ItemSpell")) Then
                            lvItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("ItemSpell"))
                        Else
                            lvItem.SubItems(1).Tag = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("wximage")) Then
                            lvItem.SubItems(2).Tag = Trim(mds.Tables(0).Rows(i).Item("wximage"))
                        Else
                            lvItem.SubItems(2).Tag = ""
                        End If
                        Me.ListView3.Items.Add(lvItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' If row 5 was selected and the new list has only 3 rows, nothing is selected. An empty
        ' previous selection selects row 0 when any rows exist.
        If Me.ListView3.Items.Count > lngSelRownow Then Me.ListView3.Items.Item(lngSelRownow).Selected = True
        lvItem = Nothing
        Exit Sub
OnErrorHandle:
        lvItem = Nothing
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Closes without setting m_blnUpdateFlag, so the caller sees no result.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' In single-select mode this returns the selected row, and does nothing when no row is
    ''' selected. Otherwise it inserts each checked row that is not yet in the caller's list and
    ''' appends a matching row there.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim blnIsAddItem As Boolean
        Dim dblItemPrice As Double
        Dim lngOrderCount As Double
        Dim lngMaxRecord, lngRow, lngListCount As Integer
        Dim lvItemFS As ListViewItem
        Dim strItemNo As String
        Dim strWXItemType As String
        '如果没有数据则不处理
        On Error GoTo OnErrorHandle
        If m_blnOnlySelItem Then
            If Me.ListView3.Items.Count > 0 Then
                If Me.ListView3.SelectedItems.Count > 0 Then
                    m_strSelItemNo = Trim(Me.ListView3.SelectedItems.Item(0).Text)
                    m_strSelItemName = Trim(Me.ListView3.SelectedItems.Item(0).SubItems(1).Text)
                    m_blnUpdateFlag = True
                    Me.Close()
                End If
            End If
            Exit Sub
        End If
        strWXItemType = ""

        ' New caller rows continue the numbering. If the caller already has 3 rows, the first
        ' added row is "4".
        lngListCount = Me.m_lvListView.Items.Count
        blnIsAddItem = False
        ' Val reads the leading number, so "2.5" gives 2.5 and "abc" gives 0. Despite the variable
        ' name, this value is used as the quantity.
        dblItemPrice = Val(Me.TextBox2.Text)     '默认数量1
        lngMaxRecord = Me.ListView3.Items.Count
        ' An empty bill number exits silently with no message.
        If Me.m_strBillNo = "" Then Exit Sub
        blnIsAddItem = False
        If lngMaxRecord > 0 Then
            For lngRow = 0 To lngMaxRecord - 1
                If Me.ListView3.Items.Item(lngRow).Checked Then
                    strItemNo = Trim(Me.ListView3.Items.Item(lngRow).Text)
                    ' Items already in the caller's list are skipped. If every checked item was
                    ' already there, nothing is added and the warning below is shown.
                    If Not Me.GetItemNoHaveList(strItemNo) Then
                        '加入此项目到收银工作区中
                        strWXItemType = Trim(Me.ListView3.Items.Item(lngRow).SubItems(2).Text)
                        lngListCount = lngListCount + 1
                        lvItemFS = New ListViewItem
                        ' Caller row layout: sequence number, item number, name, unit, quantity,
                        ' "0", type, and an empty column. The spell code goes in SubItems(1).Tag
                        ' and "0" goes in the row Tag.
                        lvItemFS.Text = Trim(lngListCount.ToString)
                        lvItemFS.SubItems.Add(strItemNo)
                        lvItemFS.SubItems.Add(Trim(Me.ListView3.Items.Item(lngRow).SubItems(1).Text))
                        lvItemFS.SubItems.Add(Trim(Me.ListView3.Items.Item(lngRow).SubItems(3).Text))
                        lvItemFS.SubItems.Add(Trim(dblItemPrice.ToString))
                        lvItemFS.SubItems.Add("0")
                        lvItemFS.SubItems.Add(strWXItemType)
                        lvItemFS.SubItems.Add("")
                        lvItemFS.SubItems(1).Tag = Trim(Me.ListView3.Items.Item(lngRow).SubItems(1).Tag)
                        lvItemFS.Tag = "0"
                        ' The row is added to the caller's list only after its database insert
                        ' runs. A failing insert shows the error and skips the remaining checked
                        ' items.
                        If Me.m_strBillNo <> "" Then
                            ' Despite its name, this holds the unit price shown in the list. For
                            ' quantity box "2" and price "15.5", Item_Price gets 15.5 and
                            ' CGS_Count gets 2. A row with no price shows " ", which fails
                            ' conversion and jumps to the handler before the row is added to the
                            ' caller's list.
                            lngOrderCount = Convert.ToDouble(Trim(Me.ListView3.Items.Item(lngRow).SubItems(4).Text))
                            ' Seckill rows go to WX_Seckill_Item under the numeric bill id.
                            ' ItemCount and NowCount both get the quantity, and ItemPrice gets the
                            ' list price. A non-numeric bill number makes CLng raise, which jumps
                            ' to the handler.
                            If m_blnIsWXSeckillFlag Then
                                sqlstr = "INSERT INTO WX_Seckill_Item(MListNo,ItemNo,ItemName,ItemUnite,wximage,wxitemtype,ItemCount,ItemPrice,NowCount) Values(" & CLng(Trim(Me.m_strBillNo)).ToString
                                sqlstr = sqlstr & ",'" & Replace(Trim(strItemNo), "'", "''") & "','" & Replace(Trim(Me.ListView3.Items.Item(lngRow).SubItems(1).Text), "'", "''") & "','" & Replace(Trim(Me.ListView3.Items.Item(lngRow).SubItems(3).Text), "'", "''") & "','" & Replace(Trim(Me.ListView3.Items.Item(lngRow).SubItems(2).Tag), "'", "''") & "','" & Replace(strWXItemType, "'", "''") & "',"
                                sqlstr = sqlstr & Trim(dblItemPrice.ToString) & "," & Trim(lngOrderCount.ToString) & "," & Trim(dblItemPrice.ToString) & ")"
                            Else
                                ' Bill rows record the server time through GetDate() and the
                                ' current user name. Send_Count starts at 0 and Remarks is empty.
                                sqlstr = "Insert Into CGS_Bill_Item(Bill_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,Item_Unite,"
                                sqlstr = sqlstr & "Item_Type,Item_Price,CGS_Count,Send_Count,Remarks) Values('" & Replace(Trim(Me.m_strBillNo), "'", "''") & "',GetDate(),'"
                                sqlstr = sqlstr & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(strItemNo), "'", "''") & "','"
                                sqlstr = sqlstr & Replace(Trim(Me.ListView3.Items.Item(lngRow).SubItems(1).Text), "'", "''") & "','" & Replace(Trim(Me.ListView3.Items.Item(lngRow).SubItems(1).Tag), "'", "''") & "','"
                                sqlstr = sqlstr & Replace(Trim(Me.ListView3.Items.Item(lngRow).SubItems(3).Text), "'", "''") & "','" & Replace(Trim(strWXItemType), "'", "''")
                                sqlstr = sqlstr & "'," & Trim(lngOrderCount.ToString) & "," & Trim(dblItemPrice.ToString) & ",0,'')"
                            End If
                            ' On failure, rows appended earlier in this loop stay in the caller's
                            ' list. m_blnUpdateFlag is not set and the dialog stays open.
                            If Not RunCommSql(sqlstr, True, False, False) Then Exit Sub
                        End If
                        Me.m_lvListView.Items.Add(lvItemFS)
                        blnIsAddItem = True
                    End If
                End If
            Next
        End If
        ' The dialog closes with a result only when at least one row was added.
        If blnIsAddItem Then
            m_blnUpdateFlag = True
            Me.Close()
        Else
            MsgBox("请将要选择的项目前勾选！", MsgBoxStyle.Exclamation, "提示")
        End If
        Exit Sub
' Shows the error text. Rows already inserted and appended before the error remain.
OnErrorHandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Scans the caller's list from the top for a trimmed exact match. Seckill mode compares each
    ''' row's Text, and bill mode compares SubItems(1). An error returns False, which lets the item
    ''' be added.
    ''' </summary>
    Private Function GetItemNoHaveList(ByVal p_strItemNo As String) As Boolean
        On Error GoTo OnErrorHandle
        Dim blnIsHave As Boolean = False
        Dim lngRecord, lngRow As Integer
        lngRecord = Me.m_lvListView.Items.Count
        If lngRecord > 0 Then
            For lngRow = 0 To lngRecord - 1
                If m_blnIsWXSeckillFlag Then
                    If Trim(Me.m_lvListView.Items.Item(lngRow).Text) = p_strItemNo Then
                        Return True
                    End If
                Else
                    If Trim(Me.m_lvListView.Items.Item(lngRow).SubItems(1).Text) = p_strItemNo Then
                        Return True
                    End If
                End If
            Next
        End If
        Return blnIsHave
OnErrorHandle:
        Call Err.Clear()
        Return blnIsHave
    End Function

    ''' <summary>
    ''' A double-click acts only in single-select mode, where it is the same as Button3.
    ''' </summary>
    Private Sub ListView3_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView3.DoubleClick
        On Error GoTo OnErrorHandle
        If m_blnOnlySelItem Then
            Call Button3_Click(sender, e)
        End If
        Exit Sub
OnErrorHandle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns "*" for both number and name with m_blnUpdateFlag True. The button is shown only in
    ''' single-select, non-seckill mode.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo OnErrorHandle
        m_strSelItemNo = "*"      '清除选择
        m_strSelItemName = "*"
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
OnErrorHandle:
        Call Err.Clear()
    End Sub
End Class
