' Maintains item types and the items under each type, with the types in the left list and the
' items of the selected type in the right list. The first load is deferred to a one-shot timer
' that fills both lists in order. After that, selecting a type is what drives the item list: each
' call to RefreshType clears and reselects a row, which raises the selection event and reloads the
' items. Type and item rows carry their database keys in their Tags. The add, edit and delete
' buttons open edit dialogs or run deletes, then reload whichever list changed.
Imports TRoomView.frmOrderFood
Public Class frmItemList

    ''' <summary>
    ''' Stays True until the timer has done the first full load, so the selection event does not
    ''' reload items while RefreshType is still filling the type list for the first time.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True

    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape closes the form through the same handler as the close button.
    ''' </summary>
    Private Sub frmItemList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then Buttonx5_Click(sender, e)
    End Sub

    Private Sub frmItemList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any error while sizing, such as a width computed from a very small client area, is
        ' cleared and the rest of the layout steps are skipped.
        On Error GoTo L0
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.ClientSize.Width - Me.GroupBox2.Left
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.GroupBox3.Height = Me.GroupBox2.Height

        ' ListView1 fills GroupBox2, with 2 pixels left on the right and 3 on the bottom.
        Me.ListView1.Width = Me.GroupBox2.Width - Me.ListView1.Left - 2
        Me.ListView1.Height = Me.GroupBox2.Height - Me.ListView1.Top - 3

        ' The type list follows the item list's height so both columns end at the same bottom
        ' edge.
        Me.ListView2.Height = Me.ListView1.Height
        Exit Sub
L0:
        Err.Clear()
    End Sub


    Private Sub frmItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlPublic.SetFormIcon(Me)
        ' Loading starts from the timer rather than here, so the form can appear before the remote
        ' queries run.
        Me.Timer1.Enabled = True
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is switched off first so the load runs only once.
        Me.Timer1.Enabled = False
        ' Types load first because RefreshItemList reads the type selected in ListView2; it is
        ' called explicitly here because the selection event is ignored while m_blnIsFristRefresh
        ' is True.
        Call RefreshType()
        Call RefreshItemList()
        m_blnIsFristRefresh = False
    End Sub

    ''' <summary>
    ''' Reloads the type list for the current chain and then reselects the row at the previously
    ''' selected index, which in turn triggers RefreshItemList through
    ''' ListView2_SelectedIndexChanged.
    ''' </summary>
    Private Sub RefreshType()
        On Error GoTo L0

        Dim objItemX As ListViewItem

        ' The wait indicator is closed on both the normal path and the error path.
        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        '显示编辑按钮
        If mdlPublic.GetUserLimits("men_bar453") = True Then
            Me.ButtonX1.Enabled = True
            Me.ButtonX2.Enabled = True
        Else
            Me.ButtonX1.Enabled = False
            Me.ButtonX2.Enabled = False
        End If

        ' The index, not the row, is remembered. After a delete, the same index then points at the
        ' next type. If the list has become shorter, no row is selected.
        Dim intSelIndex As Integer
        intSelIndex = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            intSelIndex = Me.ListView2.SelectedItems(0).Index
        End If

        ' Clearing fires SelectedIndexChanged with no selection, which the handler ignores.
        Me.ListView2.Items.Clear()

        ' Types belong to the current chain or are shared, meaning their Chain_No is empty or
        ' null. System types (SysFlag > 0) sort first.
        sqlstr = "SELECT * From TR_Item_Type WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='' Or Chain_No Is Null)"
        sqlstr &= " Order By SysFlag DESC,Item_Type ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim l As Long
                l = mds.Tables(0).Rows.Count
                If l > 0 Then
                    Dim i As Long
                    l = l - 1

                    For i = 0 To l
                        objItemX = New ListViewItem
                        ' A null type name shows as a single space so the row still has text.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            objItemX.Text = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            objItemX.Text = " "
                        End If

                        ' Sub-item 1 shows √ for a system type. RefreshItemList reads this mark to
                        ' decide which buttons to enable.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SysFlag")) Then
                            If mds.Tables(0).Rows(i).Item("SysFlag") > 0 Then
                                objItemX.SubItems.Add("√")
                            Else
                                objItemX.SubItems.Add("X")
                            End If

                        Else
                            objItemX.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DisGood")) Then
                            If mds.Tables(0).Rows(i).Item("DisGood") > 0 Then
                                objItemX.SubItems.Add("√")
                            Else
                                objItemX.SubItems.Add("X")
                            End If

                        Else
                            objItemX.SubItems.Add("X")
                        End If

                        ' The row Tag holds the type's ListNo as text, or "0" when null. It
                        ' becomes the TypeListNo filter for items.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            objItemX.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            objItemX.Tag = "0"
                        End If

                        ' Sub-item 1's Tag keeps the type's chain number.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) Then
                            objItemX.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("Chain_No"))
                        Else
                            objItemX.SubItems(1).Tag = ""
                        End If
                        Me.ListView2.Items.Add(objItemX)
                    Next
                End If
            End If
            ' The shared dataset is cleared after each use, so later queries start empty.
            mds.Clear()
        End If

        ' Example: with index 3 remembered and 3 rows left after a delete, nothing is selected.
        If Me.ListView2.Items.Count > intSelIndex Then
            Me.ListView2.Items(intSelIndex).Selected = True
        End If

        Me.UcWaiterFor1.CloseWaitFor()
        objItemX = Nothing

        Exit Sub
' Errors are swallowed silently; the list stays as far as it was filled.
L0:
        objItemX = Nothing
        Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads the items of the selected type, filtered by TextBox1, and sets the item buttons from
    ''' the type's system mark and the user's permissions.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo L0

        Dim objItemX As ListViewItem
        Dim i As Long
        Dim strHBType As String
        strHBType = ""
        ' With no type selected, strHBType stays empty. The list is then cleared and the query
        ' skipped, and the button states from the last selection are left as they were except for
        ' the permission checks below.
        If Me.ListView2.Items.Count > 0 AndAlso Me.ListView2.SelectedItems.Count > 0 Then
            strHBType = Trim(Me.ListView2.SelectedItems(0).Tag)
            '显示编辑按钮
            If Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text) = "√" Then
                ' On a system type only editing items is allowed: deleting the type, adding items
                ' and deleting items are all disabled.
                Me.ButtonX3.Enabled = False
                Me.ButtonT1.Enabled = False
                Me.ButtonT2.Enabled = True
                Me.ButtonT3.Enabled = False
            Else
                Me.ButtonX3.Enabled = True
                Me.ButtonT1.Enabled = True
                Me.ButtonT2.Enabled = True
                Me.ButtonT3.Enabled = True
            End If
        End If

        ' Permission checks can only disable buttons, never re-enable them, so they run after the
        ' type-based settings.
        If mdlPublic.GetUserLimits("men_bar454") = False Then
            Me.ButtonX3.Enabled = False
        End If
        If mdlPublic.GetUserLimits("men_bar455") = False Then
            Me.ButtonT1.Enabled = False
            Me.ButtonT2.Enabled = False
        End If
        If mdlPublic.GetUserLimits("men_bar456") = False Then
            Me.ButtonT3.Enabled = False
        End If

        Dim intSelIndex As Integer
        intSelIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSelIndex = Me.ListView1.SelectedItems(0).Index
        End If

        ' The list is cleared before the early exit below, so an empty type selection shows an
        ' empty item list.
        Me.ListView1.Items.Clear()

        If strHBType.Length < 1 Then Exit Sub

        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        '更新列表
        sqlstr = "Select * From TR_Item_List WHERE TypeListNo=" & strHBType

        ' The search text has its quotes doubled before it goes into the LIKE patterns.
        Dim strSearch As String
        strSearch = Trim(Me.TextBox1.Text)

        If strSearch.Length > 0 Then
            strSearch = Replace(strSearch, "'", "''")
            ' Item_No is matched by prefix and the other three fields by substring. Example: "ab"
            ' gives Item_No LIKE 'ab%' OR Item_Name LIKE '%ab%' OR Item_Spell LIKE '%ab%' OR
            ' Remarks LIKE '%ab%'.
            sqlstr &= " And (Item_No Like '" & strSearch & "%' OR Item_Name LIKE '%" & strSearch & "%' OR Item_Spell LIKE '%" & strSearch & "%' OR Remarks LIKE '%" & strSearch & "%')"
        End If
        sqlstr &= " Order By OrderNo,Item_No ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim l As Long
                l = mds.Tables(0).Rows.Count
                If l > 0 Then
                    l = l - 1

                    For i = 0 To l
                        objItemX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_No")) Then
                            objItemX.Text = Trim(mds.Tables(0).Rows(i).Item("Item_No"))
                        Else
                            objItemX.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            objItemX.SubItems.Add(mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            objItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Unite")) Then
                            objItemX.SubItems.Add(mds.Tables(0).Rows(i).Item("Item_Unite"))
                        Else
                            objItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Price")) Then
                            ' The price is shown through ToString, so it keeps the default number
                            ' format.
                            objItemX.SubItems.Add(mds.Tables(0).Rows(i).Item("Item_Price").ToString)
                        Else
                            objItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Spec")) Then
                            objItemX.SubItems.Add(mds.Tables(0).Rows(i).Item("Item_Spec"))
                        Else
                            objItemX.SubItems.Add(" ")
                        End If

                        ' Each flag column shows √ when its value is above zero, and X when it is
                        ' zero, negative or null.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Enabled")) Then
                            If mds.Tables(0).Rows(i).Item("Enabled") > 0 Then
                                objItemX.SubItems.Add("√")
                            Else
                                objItemX.SubItems.Add("X")
                            End If
                        Else
                            objItemX.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RoomBar")) Then
                            If mds.Tables(0).Rows(i).Item("RoomBar") > 0 Then
                                objItemX.SubItems.Add("√")
                            Else
                                objItemX.SubItems.Add("X")
                            End If
                        Else
                            objItemX.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("DisGood")) Then
                            If mds.Tables(0).Rows(i).Item("DisGood") > 0 Then
                                objItemX.SubItems.Add("√")
                            Else
                                objItemX.SubItems.Add("X")
                            End If
                        Else
                            objItemX.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("StockFlag")) Then
                            If mds.Tables(0).Rows(i).Item("StockFlag") > 0 Then
                                objItemX.SubItems.Add("√")
                            Else
                                objItemX.SubItems.Add("X")
                            End If
                        Else
                            objItemX.SubItems.Add("X")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Vip_Flag")) Then
                            If mds.Tables(0).Rows(i).Item("Vip_Flag") > 0 Then
                                objItemX.SubItems.Add("√")
                            Else
                                objItemX.SubItems.Add("X")
                            End If
                        Else
                            objItemX.SubItems.Add("X")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PriceFlag")) Then
                            If mds.Tables(0).Rows(i).Item("PriceFlag") > 0 Then
                                objItemX.SubItems.Add("√")
                            Else
                                objItemX.SubItems.Add("X")
                            End If
                        Else
                            objItemX.SubItems.Add("X")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            objItemX.SubItems.Add(mds.Tables(0).Rows(i).Item("Remarks"))
                        Else
                            objItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CGS_ItemNo")) Then
                            objItemX.SubItems.Add(mds.Tables(0).Rows(i).Item("CGS_ItemNo"))
                        Else
                            objItemX.SubItems.Add(" ")
                        End If


                        ' The row Tag holds the item's ListNo; ButtonT2 and ButtonT3 use it as the
                        ' key.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            objItemX.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            objItemX.Tag = "0"
                        End If

                        ' Sub-item 1's Tag keeps the parent type's key, which is passed to the
                        ' edit dialog.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TypeListNo")) Then
                            objItemX.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("TypeListNo").ToString)
                        Else
                            objItemX.SubItems(1).Tag = "0"
                        End If
                        Me.ListView1.Items.Add(objItemX)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the row at the old index, as RefreshType does.
        If Me.ListView1.Items.Count > intSelIndex Then
            Me.ListView1.Items(intSelIndex).Selected = True
        End If

        Me.UcWaiterFor1.CloseWaitFor()
        objItemX = Nothing

        Exit Sub
' Errors close the wait indicator and are cleared without a message.
L0:
        objItemX = Nothing
        Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads the types; the item list follows through the reselection.
    ''' </summary>
    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call RefreshType()

    End Sub

    ''' <summary>
    ''' Opens the type editor in add mode with empty keys, and reloads only if the dialog reports an
    ''' update.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim objForm As frmItemTypeEdit
        objForm = New frmItemTypeEdit
        objForm.m_strListNo = ""
        objForm.m_strTypeName = ""
        objForm.m_blnNewFlag = True
        objForm.ShowDialog()
        If objForm.m_blnUpdateFlag = True Then
            '更新成功,则刷新菜单列表
            Call RefreshType()
        End If
        objForm.Dispose()
        objForm = Nothing
    End Sub

    ''' <summary>
    ''' Opens the type editor on the selected type's name and ListNo.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click

        If Me.ListView2.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的房型信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        Dim objForm As frmItemTypeEdit
        objForm = New frmItemTypeEdit
        objForm.m_blnNewFlag = False
        objForm.m_strTypeName = Trim(Me.ListView2.SelectedItems(0).Text)
        objForm.m_strListNo = Trim(Me.ListView2.SelectedItems(0).Tag)

        objForm.ShowDialog()

        If objForm.m_blnUpdateFlag = True Then
            '更新成功,则刷新菜单列表
            Call RefreshType()
        End If
        objForm.Dispose()
        objForm = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the selected type, but only when no item of that type has a nonzero stock balance in
    ''' the selected chain.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo L0

        Dim strITemType As String
        Dim strListNo As String


        If Me.ListView2.SelectedItems.Count > 0 Then
            strITemType = Trim(Me.ListView2.SelectedItems(0).Text)
            strListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的项目类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' A type with a null name shows a single space, which trims to empty and is refused here.
        If Trim(strITemType) = "" Then
            MsgBox("请选择要删除的项目类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' The confirmation warns that the type's items are deleted along with it.
        If MsgBox("确实要删除选择的项目类型信息吗？" & vbCr & vbCr & "一旦删除,该类型下的所有项目信息将自动删除！请谨慎使用！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Dim strErrInform As String
        Dim l As Integer
        Dim i As Integer
        Dim blnIsEmploy As Boolean

        strErrInform = ""
        blnIsEmploy = False


        ' For each item of this type name, stock in minus stock out over all bills of the selected
        ' chain is summed and rounded. Only nonzero balances are kept, and at most 20 are listed.
        ' Example: in 10 and out 10 gives 0, so that item is left out.
        sqlstr = "SELECT TOP 20 t.Item_No,t.Item_Name,NowCount FROM ("
        sqlstr &= " select a.Item_No,a.Item_Name,Round(sum(Item_CountIn-Item_CountOut),0) AS NowCount"
        ' The match is on the type name stored in each bill line, not on the type's ListNo.
        sqlstr &= " from TR_Stock_Bill_Item a,TR_Stock_Bill b where a.Bill_No=b.Bill_No And a.Item_Type='" & Replace(strITemType, "'", "''") & _
        "' And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr &= "Group By a.Item_No,a.Item_Name) t WHERE t.NowCount<>0 Order By t.Item_No ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                l = mds.Tables(0).Rows.Count
                If l > 0 Then
                    Dim strITemNo, strItemName As String
                    Dim dblTmpNowCount As Long

                    For i = 0 To l - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_No")) Then
                            strITemNo = mds.Tables(0).Rows(i).Item("Item_No")
                        Else
                            ' A null item number or name shows as 0 in the message.
                            strITemNo = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            strItemName = mds.Tables(0).Rows(i).Item("Item_Name")
                        Else
                            strItemName = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("NowCount")) Then
                            ' NowCount goes into a Long, so any fraction is dropped by conversion.
                            dblTmpNowCount = mds.Tables(0).Rows(i).Item("NowCount")
                        Else
                            dblTmpNowCount = 0
                        End If
                        ' Each blocking item adds one line, "number | name, stock", to the
                        ' message.
                        strErrInform = strErrInform & strITemNo & " | " & strItemName & _
                        ", 当前库存数：" & Trim(dblTmpNowCount.ToString) & ControlChars.CrLf
                        blnIsEmploy = True
                    Next
                End If
            End If
        End If

        If blnIsEmploy = True Then
            MsgBox("该类型已经存在库存账目信息，不能删除！" & vbCrLf & strErrInform, MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' The ListNo taken from the row Tag is the delete key.
        sqlstr = "Delete From TR_Item_Type WHERE ListNo=" & Trim(strListNo)
        If RunCommSql(sqlstr, True, False, False) = True Then

            ' The reload reselects a row, which reloads the items for the newly selected type.
            Call RefreshType()
            ' When no row can be reselected, the selection event does not fire, so the item list
            ' is reloaded here to clear it.
            If Me.ListView2.SelectedItems.Count < 1 Then Call RefreshItemList()
            ' A successful delete is written to the usage log with its key and name.
            Call WriteUsedInform("删除项目类型:" & strListNo & "|" & strITemType)
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A double-click edits only when the edit button is enabled, so it obeys the same system-type
    ''' and permission rules.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.ButtonT2.Enabled = True Then
            ButtonT2_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim objForm As frmListViewPrintSet

        objForm = New frmListViewPrintSet
        ' The item list is printed as it is shown, including the current search filter.
        objForm.m_objListView = Me.ListView1
        objForm.m_strReportTitle = "消费项目信息"
        ' The subtitle records the chain, the operator and the print time.
        objForm.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & _
        ",操作员:" & Trim(main_ParamList.m_strUserName) & _
        ",打印时间:" & Now()
        objForm.ShowDialog()
        objForm.Dispose()
        objForm = Nothing
    End Sub

    ''' <summary>
    ''' A double-click on a type edits it only when the type edit button is enabled.
    ''' </summary>
    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        If Me.ButtonX2.Enabled = True Then
            ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' Selection changes are ignored during the first load. Clearing, which leaves no
        ' selection, is ignored as well.
        If m_blnIsFristRefresh = False Then
            If Me.ListView2.SelectedItems.Count > 0 Then
                Call RefreshItemList()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds an item under the selected type, whose ListNo comes from the row Tag.
    ''' </summary>
    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click

        Dim strHBType As String
        strHBType = ""

        If Me.ListView2.Items.Count > 0 AndAlso Me.ListView2.SelectedItems.Count > 0 Then
            ' A type whose ListNo was null has Tag "0", which is not empty, so it passes the
            ' check.
            strHBType = Trim(Me.ListView2.SelectedItems(0).Tag)
        End If

        If strHBType.Length < 1 Then
            MsgBox("请先选择要添加项目的类型！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        Dim objForm As frmItemListEdit
        objForm = New frmItemListEdit
        objForm.m_strListNo = ""
        objForm.m_strTypeListNo = strHBType
        objForm.m_blnNewFlag = True
        objForm.ShowDialog()
        ' The list reloads only when the dialog reports a saved change.
        If objForm.m_blnUpdateFlag = True Then
            '更新成功,则刷新菜单列表
            Call RefreshItemList()
        End If
        objForm.Dispose()
        objForm = Nothing
    End Sub


    ''' <summary>
    ''' Edits the selected item, passing its own key and its parent type's key.
    ''' </summary>
    Private Sub ButtonT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        If Me.ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的项目信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        Dim objForm As frmItemListEdit
        objForm = New frmItemListEdit
        objForm.m_blnNewFlag = False
        objForm.m_strTypeListNo = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Tag)
        objForm.m_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)

        objForm.ShowDialog()

        If objForm.m_blnUpdateFlag = True Then
            '更新成功,则刷新菜单列表
            Call RefreshItemList()
        End If
        objForm.Dispose()
        objForm = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the selected item, but only when its stock balance in the selected chain is zero.
    ''' </summary>
    Private Sub ButtonT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT3.Click

        On Error GoTo L0

        Dim strITem As String
        Dim strITemName As String
        Dim strListNo As String


        If Me.ListView1.SelectedItems.Count > 0 Then
            strITem = Trim(Me.ListView1.SelectedItems(0).Text)
            strITemName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
            strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的项目信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If Trim(strITem) = "" Then
            MsgBox("请选择要删除的项目信息！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的项目信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' The balance stays 0 when the item has no bills, because the SUM is then null, and the
        ' delete is then allowed.
        Dim dblTmpNowCount As Long
        dblTmpNowCount = 0

        ' The item is matched by item number within the selected chain's bills.
        sqlstr = "select round(sum(Item_CountIn-Item_CountOut),0)AS NowCount" & _
        " from TR_Stock_Bill_Item a,TR_Stock_Bill b where a.Bill_No=b.Bill_No And a.item_no='" & Replace(strITem, "'", "''") & _
        "' And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("NowCount")) Then
                        dblTmpNowCount = mds.Tables(0).Rows(0).Item("NowCount")
                    End If
                End If
            End If
        End If

        ' Any nonzero balance, positive or negative, blocks the delete.
        If dblTmpNowCount <> 0 Then
            MsgBox("该项目已经存在库存账目信息，不能删除！" & ControlChars.CrLf & _
            "当前库存数：" & Trim(dblTmpNowCount.ToString), MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        ' The item row is deleted by its ListNo.
        sqlstr = "Delete From TR_Item_List WHERE ListNo=" & Trim(strListNo)
        If RunCommSql(sqlstr, True, False, False) = True Then

            ' Reloading the types reselects a row, which reloads the item list through the
            ' selection event.
            Call RefreshType()
            Call WriteUsedInform("删除项目信息:" & strListNo & "," & strITem & "|" & strITemName)
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo L0
        If e.KeyCode = Keys.Enter Then
            ' Enter applies the search by reloading the types. The reselection then reloads the
            ' items with the new filter from TextBox1.
            Call RefreshType()
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
