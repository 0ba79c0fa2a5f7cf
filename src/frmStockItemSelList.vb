''' <summary>
''' Lets the user pick stock items from a searchable list and build a list of chosen items with
''' price, quantity and amount, with a running total. ListView1 holds candidates from TR_Item_List
''' joined to TR_Item_Type for the current chain, filtered by the type in ComboBox1 and the text in
''' TextBox1. ListView2 holds the chosen rows. Each add or change goes through a modal
''' frmStockItemSelEdit dialog, and a row is written and Label9's totals recomputed only when that
''' dialog reports an update. Closing with Button2 or F1 is the only path that sets m_blnUpdateFlag
''' to True.
''' </summary>
Public Class frmStockItemSelList

    ''' <summary>
    ''' False after load and set True only by Button2_Click, which F1 also reaches, so it stays
    ''' False when the form is closed by Escape, Button1 or the window's close box.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean      '数据是否被更新
    Public m_blnIsCTFlag As Boolean        '是否成套项目
    ''' <summary>
    ''' Not used by the search itself; passed unchanged, together with m_intBillTypeID, to each
    ''' frmStockItemSelEdit dialog opened from this form.
    ''' </summary>
    Public m_strStockName As String        '库存名称
    Public m_intBillTypeID As Integer      '单据类型编号
    ''' <summary>
    ''' While True, ComboBox1_SelectedIndexChanged skips its reload, so filling the combo during
    ''' Load does not run extra queries before the one explicit RefreshItemList.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean
    Private m_ItemArry() As String = New String(2) {}     '类型数组
    ''' <summary>
    ''' Starts False at load and is set True by the first Timer1 tick.
    ''' </summary>
    Private m_blnIsKeyRetTye As Boolean '键盘事件是否一触发
    ''' <summary>
    ''' Stops Timer1 so it no longer ticks after the form has closed.
    ''' </summary>
    Private Sub frmStockItemSelList_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Timer1.Enabled = False
    End Sub
    ''' <summary>
    ''' Escape and F1 work as shortcuts for Button1 and Button2 only while that button is enabled,
    ''' so disabling a button also disables its key.
    ''' </summary>
    Private Sub frmStockItemSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmStockItemSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        m_blnIsFristRefresh = True
        TextBox1.Text = ""
        m_blnIsKeyRetTye = False

        ' InitBasic must come first because RefreshItemList reads ComboBox1.Text for its type
        ' filter.
        Call InitBasic()
        Call RefreshItemList()
        m_blnIsFristRefresh = False
        m_blnUpdateFlag = False
        Timer1.Enabled = True
        ' Timer2 fires once after the form is showing and moves focus to TextBox1, because calling
        ' Focus during Load has no visible form to act on.
        Timer2.Enabled = True
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Any runtime error is cleared at L0 and the key press is dropped without a message; the
        ' other handlers in this form use the same pattern.
        On Error GoTo L0
        If e.KeyCode = Windows.Forms.Keys.Enter Then    '查找焦点定位在查找控件上时
            Call RefreshItemList()
            ' With exactly one match the edit dialog opens at once, so typing a full code or an
            ' exact barcode and pressing Enter skips picking from the list.
            If ListView1.Items.Count = 1 Then   '只有一条记录时，直接添加选择信息到数据列表
                ListView1.Items(0).Selected = True
                Call Button0_Click(sender, e)
            ElseIf ListView1.Items.Count > 1 Then
                ' With several matches, focus moves to the list only if something was typed; with
                ' an empty box focus stays in TextBox1.
                If Trim(TextBox1.Text) <> "" Then
                    ListView1.Focus()
                End If
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.Down Then
            ListView1.Focus()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If m_blnIsFristRefresh <> True Then
            Call RefreshItemList()
        End If

    End Sub
    ''' <summary>
    ''' Opens the edit dialog for the first selected candidate and does nothing when no row is
    ''' selected.
    ''' </summary>
    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click    '添加选择
        If ListView1.SelectedItems.Count > 0 Then
            Call AddSelItemToList(ListView1.SelectedItems(0).Index)
        End If
    End Sub
    ''' <summary>
    ''' Fills ComboBox1 with the '&lt;所有类型&gt;' entry, then the type names of the current chain and
    ''' those with an empty Chain_No, sorted ascending. Rows with a null Item_Type are skipped.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo L0
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有类型>")
        ' Apostrophes in the chain number are doubled so the value stays inside its SQL string
        ' literal; the item queries below do the same.
        sqlstr = "SELECT Item_Type FROM TR_Item_Type WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='') Order By Item_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                Dim recordcount As Long
                Dim i As Long
                Dim loadstr As String

                recordcount = mds.Tables(0).Rows.Count
                If recordcount > 0 Then
                    ReDim m_ItemArry(recordcount)
                    recordcount = recordcount - 1
                    For i = 0 To recordcount
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) = False Then
                            loadstr = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                            ComboBox1.Items.Add(loadstr)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Showing '<所有类型>' makes RefreshItemList drop the type filter. An earlier error jumps to
        ' L0 and skips this step.
        ComboBox1.Text = "<所有类型>"
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the database using the type in ComboBox1 and the text in TextBox1.
    ''' It then reselects the row at the previously selected position.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo L0
        Dim prelistviewitem As ListViewItem
        Dim i As Long
        Dim recordcount As Long
        Dim l_intPreIndex As Integer

        Dim l_strTypeName As String

        l_strTypeName = Trim(ComboBox1.Text)
        If l_strTypeName = "<所有类型>" Then
            l_strTypeName = ""
        End If
        l_intPreIndex = 0
        ' Defaults to 0, so the first row is selected after a refresh when nothing was selected
        ' before.
        If ListView1.SelectedItems.Count > 0 Then
            l_intPreIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        sqlstr = "SELECT a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Spell,a.TypeListNo,b.Item_Type,a.Item_Spec"
        sqlstr = sqlstr & " FROM TR_Item_List a,TR_Item_Type b WHERE a.TypeListNo=b.ListNo"
        ' Only items with StockFlag=1 whose type belongs to the current chain or has an empty Chain_No are listed.
        sqlstr = sqlstr & " AND a.StockFlag=1 AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='')"
        ' An empty type adds no type condition, and that includes the '<所有类型>' entry, which was
        ' mapped to empty above.
        If l_strTypeName.Length > 0 Then
            sqlstr = sqlstr & " And b.Item_Type='" & Replace(l_strTypeName, "'", "''") & "'"
        End If
        ' Search text matches item numbers by prefix, names and Item_Spell anywhere, and
        ' Item_BarCode only exactly. For example, 'AB' finds item AB01 and any name containing AB,
        ' but it finds a barcode only if it is exactly AB.
        If Trim(TextBox1.Text).Length > 0 Then
            sqlstr = sqlstr & " And (a.Item_No Like '" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
            sqlstr = sqlstr & " Or a.Item_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
            sqlstr = sqlstr & " Or a.Item_Spell Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%'"
            sqlstr = sqlstr & " Or a.Item_BarCode ='" & Replace(Trim(TextBox1.Text), "'", "''") & "')"
        End If
        sqlstr = sqlstr & " Order By a.Item_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If IsNothing(mds) = False Then
            If mds.Tables.Count > 0 Then
                recordcount = mds.Tables(0).Rows.Count
                If recordcount > 0 Then
                    recordcount = recordcount - 1
                    For i = 0 To recordcount
                        ' Columns follow a fixed order that AddSelItemToList reads by index: 0
                        ' item number, 1 name, 2 unit, 3 type, 4 Item_Spell, with Item_Spec in
                        ' Tag. A missing value becomes a single space, except type and spec, which
                        ' become empty.
                        prelistviewitem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_No")) = False Then
                            prelistviewitem.Text = mds.Tables(0).Rows(i).Item("Item_No")
                        Else
                            prelistviewitem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            prelistviewitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            prelistviewitem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Unite")) = False Then
                            prelistviewitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Unite")))
                        Else
                            prelistviewitem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) = False Then
                            l_strTypeName = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            l_strTypeName = ""
                        End If
                        prelistviewitem.SubItems.Add(l_strTypeName)
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Spell")) = False Then
                            prelistviewitem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Spell")))
                        Else
                            prelistviewitem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Spec")) = False Then
                            prelistviewitem.Tag = Trim(mds.Tables(0).Rows(i).Item("Item_Spec"))
                        Else
                            prelistviewitem.Tag = ""
                        End If
                        ListView1.Items.Add(prelistviewitem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' The old selection is kept by position, not by item. If row 3 was selected and the new
        ' result has 5 rows, new row 3 is selected whatever item it holds; with 3 rows or fewer,
        ' nothing is selected.
        If ListView1.Items.Count > l_intPreIndex Then
            ListView1.Items(l_intPreIndex).Selected = True
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens frmStockItemSelEdit as a new entry for the candidate currently selected in ListView1
    ''' and appends a row to ListView2 when the dialog confirms.
    ''' </summary>
    Private Sub AddSelItemToList(ByVal p_intSelIndex As Integer)
        On Error GoTo L0
        If ListView1.SelectedItems.Count > 0 Then
            Dim l_ItemCount As Double
            Dim l_ItemPrice As Double
            Dim l_ItemTotle As Double

            Dim prelistviewitem As ListViewItem
            Dim pfrmStockItemSelEdit As frmStockItemSelEdit

            Dim l_dblListValue As Double

            pfrmStockItemSelEdit = New frmStockItemSelEdit
            l_dblListValue = Val(ListView1.SelectedItems(0).SubItems(4).Text)

            ' The dialog starts from quantity 1 and price 0 with new-entry flags, while stock name
            ' and bill type come from this form's fields.
            pfrmStockItemSelEdit.m_fltItemCount = 1
            pfrmStockItemSelEdit.m_strItemNo = Trim(ListView1.SelectedItems(0).Text)
            pfrmStockItemSelEdit.m_strItemName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
            pfrmStockItemSelEdit.m_strItemUnite = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
            pfrmStockItemSelEdit.m_strItemSpec = Trim(ListView1.SelectedItems(0).Tag)
            pfrmStockItemSelEdit.m_strItemPrice = 0
            pfrmStockItemSelEdit.m_blnItemFlag = True
            pfrmStockItemSelEdit.m_blnModifyFlag = False
            pfrmStockItemSelEdit.m_strStockName = Me.m_strStockName
            pfrmStockItemSelEdit.m_intBillTypeID = m_intBillTypeID
            pfrmStockItemSelEdit.m_blnNewItemFlag = True
            pfrmStockItemSelEdit.ShowDialog()
            ' Nothing is added when the dialog closes without setting its m_blnUpdateFlag.
            If pfrmStockItemSelEdit.m_blnUpdateFlag = True Then
                l_ItemCount = pfrmStockItemSelEdit.m_fltItemCount
                l_ItemPrice = CDbl(pfrmStockItemSelEdit.m_strItemPrice)
                ' Amount is quantity times price rounded to two places; for example, quantity 2.5
                ' at price 4.2 gives 10.5, shown as 10.50.
                l_ItemTotle = l_ItemCount * l_ItemPrice
                l_ItemTotle = Math.Round(l_ItemTotle, 2)
                ' ListView2 row layout, which RefreshSumTotle, Button4_Click and
                ' GetHaveSelItemCount read by index: 0 item number with spec in Tag, 1 name, 2
                ' unit, 3 price with two decimals, 4 quantity, 5 amount with two decimals, 6 type,
                ' 7 Item_Spell.
                prelistviewitem = New ListViewItem
                prelistviewitem.Text = Trim(ListView1.SelectedItems(0).Text)
                prelistviewitem.Tag = Trim(ListView1.SelectedItems(0).Tag)

                prelistviewitem.SubItems.Add(Trim(ListView1.SelectedItems(0).SubItems(1).Text))
                prelistviewitem.SubItems.Add(Trim(ListView1.SelectedItems(0).SubItems(2).Text))
                prelistviewitem.SubItems.Add(Trim(l_ItemPrice.ToString("F2")))
                ' The unrounded price is kept in the Tag so a later edit starts from the exact
                ' price; for example, 1.2345 shows as 1.23 while the Tag keeps 1.2345.
                prelistviewitem.SubItems(3).Tag = l_ItemPrice.ToString
                prelistviewitem.SubItems.Add(Trim(l_ItemCount.ToString))
                prelistviewitem.SubItems.Add(Trim(l_ItemTotle.ToString("F2")))
                prelistviewitem.SubItems.Add(ListView1.SelectedItems(0).SubItems(3).Text)
                prelistviewitem.SubItems.Add(ListView1.SelectedItems(0).SubItems(4).Text)
                ' The same item can be added more than once, and each addition becomes a separate
                ' row.
                ListView2.Items.Add(prelistviewitem)
                Call RefreshSumTotle()

                Me.m_blnIsFristRefresh = True
                ' Clearing TextBox1 does not rerun the search, so ListView1 keeps its previous
                ' results until Enter is pressed or the type changes.
                Me.TextBox1.Text = ""
                Me.TextBox1.Focus()
                Me.m_blnIsFristRefresh = False
            End If

            ' The dialog is disposed whether or not it confirmed, since a form shown with
            ' ShowDialog is not disposed when it closes.
            pfrmStockItemSelEdit.Dispose()
            pfrmStockItemSelEdit = Nothing
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Recomputes quantity and amount totals over every ListView2 row with Val, which reads the
    ''' leading number of each text. So '10.50' counts as 10.5, and text that is not numeric counts
    ''' as 0.
    ''' </summary>
    Private Sub RefreshSumTotle()
        On Error GoTo L0
        Dim l_sumCount As Double
        Dim l_sumTotle As Double
        Dim recordcount As Integer
        Dim i As Integer

        l_sumCount = 0
        l_sumTotle = 0
        ' The label is reset first, so if an error stops the loop it shows zeros rather than a
        ' stale total.
        Me.Label9.Text = "合计=> 数量:0    金额:0"
        recordcount = ListView2.Items.Count
        If recordcount > 0 Then
            recordcount = recordcount - 1
            For i = 0 To recordcount
                l_sumCount = l_sumCount + Val(ListView2.Items(i).SubItems(4).Text)
                l_sumTotle = l_sumTotle + Val(ListView2.Items(i).SubItems(5).Text)
            Next
        End If
        ' Totals use plain ToString, not two decimals: amounts 3.75 and 10.50 show as 14.25, but
        ' 1.25 and 2.25 show as 3.5.
        Me.Label9.Text = "合计=> 数量:" & Trim(l_sumCount.ToString) & "    金额:" & Trim(l_sumTotle.ToString)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button0_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Enter adds the selected candidate, Up on the first row returns to the search box, and Right
    ''' moves focus to the chosen list.
    ''' </summary>
    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Call Button0_Click(sender, e)
        ElseIf e.KeyCode = Windows.Forms.Keys.Up Then
            If ListView1.SelectedItems.Count > 0 Then
                If ListView1.SelectedItems(0).Index = 0 Then
                    TextBox1.Focus()
                End If
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.Right Then
            ListView2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Removes the first selected chosen row after a Yes/No prompt that names the item, then
    ''' recomputes the totals. With no selection it does nothing.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                If MsgBox("确实要删除 " & Trim(ListView2.SelectedItems(0).SubItems(1).Text) & " 的已选信息吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    ListView2.SelectedItems(0).Remove()
                    Call RefreshSumTotle()
                End If
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reopens the edit dialog in modify mode for the selected chosen row, seeded with its exact
    ''' price from the column 3 Tag and its quantity. On confirmation it rewrites only price,
    ''' quantity and amount.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo L0
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then
                Dim pfrmStockItemSelEdit As frmStockItemSelEdit
                Dim l_ItemCount As Double
                Dim l_ItemPrice As Double
                Dim l_ItemTotle As Double
                Dim l_intModifyIndex As Integer

                ' The index is captured before the modal dialog so the same row is updated
                ' afterwards.
                l_intModifyIndex = ListView2.SelectedItems(0).Index

                pfrmStockItemSelEdit = New frmStockItemSelEdit
                pfrmStockItemSelEdit.m_strItemNo = Trim(ListView2.SelectedItems(0).Text)
                pfrmStockItemSelEdit.m_strItemSpec = Trim(ListView2.SelectedItems(0).Tag)
                pfrmStockItemSelEdit.m_strItemName = Trim(ListView2.SelectedItems(0).SubItems(1).Text)
                pfrmStockItemSelEdit.m_strItemUnite = Trim(ListView2.SelectedItems(0).SubItems(2).Text)
                pfrmStockItemSelEdit.m_strItemPrice = Trim(ListView2.SelectedItems(0).SubItems(3).Tag)
                ' CDbl raises an error on quantity text that is not numeric; the handler then
                ' jumps to L0 and the dialog is never shown.
                pfrmStockItemSelEdit.m_fltItemCount = CDbl(Trim(ListView2.SelectedItems(0).SubItems(4).Text))

                pfrmStockItemSelEdit.m_blnItemFlag = True
                pfrmStockItemSelEdit.m_blnModifyFlag = True
                pfrmStockItemSelEdit.m_strStockName = Me.m_strStockName
                pfrmStockItemSelEdit.m_intBillTypeID = m_intBillTypeID
                pfrmStockItemSelEdit.m_blnNewItemFlag = True
                pfrmStockItemSelEdit.ShowDialog()
                If pfrmStockItemSelEdit.m_blnUpdateFlag = True Then
                    l_ItemCount = pfrmStockItemSelEdit.m_fltItemCount
                    l_ItemPrice = CDbl(pfrmStockItemSelEdit.m_strItemPrice)
                    l_ItemTotle = l_ItemCount * l_ItemPrice
                    l_ItemTotle = Math.Round(l_ItemTotle, 2)
                    '--------------更新数据行信息
                    ListView2.Items(l_intModifyIndex).SubItems(3).Text = Trim(l_ItemPrice.ToString("F2"))
                    ListView2.Items(l_intModifyIndex).SubItems(3).Tag = Trim(l_ItemPrice.ToString)
                    ListView2.Items(l_intModifyIndex).SubItems(4).Text = Trim(l_ItemCount.ToString)
                    ListView2.Items(l_intModifyIndex).SubItems(5).Text = Trim(l_ItemTotle.ToString("F2"))
                    Call RefreshSumTotle()
                End If

                pfrmStockItemSelEdit.Dispose()
                pfrmStockItemSelEdit = Nothing
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Double-click edits only while Button4 is enabled, so it follows the button's availability.
    ''' </summary>
    Private Sub ListView2_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        If Button4.Enabled = True Then
            Call Button4_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Returns the total quantity already chosen for one item number by summing every ListView2 row
    ''' whose column 0 text equals it exactly, since one item may fill several rows. For example,
    ''' rows of 2 and 3 give 5; an error returns 0.
    ''' </summary>
    Private Function GetHaveSelItemCount(ByVal p_strItemNo As String) As Double
        On Error GoTo L0
        Dim l_sumCount As Double
        Dim l_sumTotle As Double
        Dim recordcount As Integer
        Dim i As Integer

        l_sumCount = 0
        l_sumTotle = 0

        recordcount = ListView2.Items.Count
        If recordcount > 0 Then
            recordcount = recordcount - 1
            For i = 0 To recordcount
                If ListView2.Items(i).Text = p_strItemNo Then
                    l_sumCount = l_sumCount + Val(ListView2.Items(i).SubItems(4).Text)
                End If
            Next
        End If
        GetHaveSelItemCount = l_sumCount
        Exit Function
L0:
        Err.Clear()
        Return l_sumTotle
    End Function
    ''' <summary>
    ''' Sets m_blnIsKeyRetTye on the first tick after load; later ticks find it already True and
    ''' change nothing.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Me.m_blnIsKeyRetTye = False Then
            Me.m_blnIsKeyRetTye = True
        End If
    End Sub
    ''' <summary>
    ''' Runs once: it disables itself first and then moves focus to TextBox1.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error GoTo L0
        Timer2.Enabled = False
        TextBox1.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
