' Maintains a two-level catalogue: ListView2 lists the item types from CGS_Item_Type, and
' ListView1 lists the items in CGS_Item_List that belong to the selected type. Loading is deferred
' to the first Timer1 tick, which fills the types and then the items. After that, each change of
' type selection reloads the item list. Add and edit buttons open frmCGSItemType or frmCGSItemEdit
' as modal dialogs, pass keys through their public fields, and reload only when the dialog sets
' m_blnUpdateFlag. Each row keeps its database ListNo in ListViewItem.Tag, and item rows also keep
' their TypeListNo in SubItems(1).Tag, so edits and deletes read their keys from the rows rather
' than re-querying.
Imports HotelRoomT6.mdlPublic
Imports HotelRoomT6.mdlDataBase
Imports DevComponents.DotNetBar
Public Class frmCGSItemList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Stays True until the first Timer1 tick finishes. RefreshType selects a row, and that
    ''' selection would otherwise make ListView2_SelectedIndexChanged load the items before
    ''' Timer1_Tick calls RefreshItemList itself.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True '第一次刷新
    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape goes through the close button's handler, so both paths close the form the same way.
    ''' </summary>
    Private Sub frmCGSItemList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Buttonx5_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Stretches the group boxes to the right and bottom edges of the client area from their fixed
    ''' Left/Top, then fits ListView1 inside GroupBox2 with a 2-pixel right and 3-pixel bottom
    ''' margin. Any error is discarded, so resizing never raises.
    ''' </summary>
    Private Sub frmCGSItemList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo Err

        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = Me.ClientSize.Width - GroupBox2.Left
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        GroupBox3.Height = GroupBox2.Height

        Me.ListView1.Width = GroupBox2.Width - Me.ListView1.Left - 2
        Me.ListView1.Height = GroupBox2.Height - Me.ListView1.Top - 3
        Me.ListView2.Height = Me.ListView1.Height
        Exit Sub
Err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Only the timer is started here, so the database queries run after the form has been shown,
    ''' on the first tick.
    ''' </summary>
    Private Sub frmCGSItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mdlPublic.SetFormIcon(Me)
        Me.Timer1.Enabled = True
    End Sub


    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabling first makes the timer one-shot. Types must load before items, because
        ' RefreshItemList takes its filter from the selected ListView2 row.
        Me.Timer1.Enabled = False
        Call RefreshType()
        Call RefreshItemList()

        m_blnIsFristRefresh = False
    End Sub

    ''' <summary>
    ''' Rebuilds ListView2 from CGS_Item_Type and enables or disables the add and edit type buttons
    ''' from the GetUserLimits result. Selection is restored by position, not by key. For example,
    ''' if row 3 was selected and the reload returns only 2 rows, no row is selected afterwards.
    ''' </summary>
    Private Sub RefreshType()
        On Error GoTo Err

        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        If GetUserLimits("men_bar453") = True Then
            Me.ButtonX1.Enabled = True
            Me.ButtonX2.Enabled = True
        Else
            Me.ButtonX1.Enabled = False
            Me.ButtonX2.Enabled = False
        End If
        Dim mli As ListViewItem
        Dim lngRecord As Long
        Dim lngRecordCount As Long
        Dim lngIndex As Integer = 0
        ' The index is captured before Clear, because Clear drops the selection.
        If Me.ListView2.SelectedItems.Count > 0 Then
            lngIndex = Me.ListView2.SelectedItems(0).Index
        End If
        Me.ListView2.Items.Clear()

        sqlstr = "SELECT * From CGS_Item_Type Order By Item_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRecordCount = (mds.Tables(0).Rows.Count)
                If lngRecordCount > 0 Then
                    ' Converts the row count into a last index for the inclusive For loop; 5 rows
                    ' gives 0 To 4.
                    lngRecordCount = lngRecordCount - 1
                    For lngRecord = 0 To lngRecordCount
                        mli = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("Item_Type")) Then
                            mli.Text = Trim(mds.Tables(0).Rows(lngRecord)("Item_Type"))
                        Else
                            ' A NULL column is shown as a single space, so the row still has text
                            ' in that position.
                            mli.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("Remarks")) Then
                            mli.SubItems.Add(Trim(mds.Tables(0).Rows(lngRecord)("Remarks")))
                        Else
                            mli.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("ListNo")) Then
                            ' Tag holds the type's ListNo as a string, or "0" when NULL.
                            ' RefreshItemList, ButtonX2, ButtonX3 and ButtonT1 read their key from
                            ' here.
                            mli.Tag = Trim(mds.Tables(0).Rows(lngRecord)("ListNo").ToString)
                        Else
                            mli.Tag = "0"
                        End If

                        Me.ListView2.Items.Add(mli)
                    Next
                End If
            End If
            ' Empties the shared dataset so the rows are not kept until the next query reuses mds.
            mds.Clear()
        End If

        ' Reselecting raises ListView2_SelectedIndexChanged. Once the first refresh is over, that
        ' reloads ListView1, so a type refresh also refreshes the items whenever a row is
        ' reselected.
        If Me.ListView2.Items.Count > lngIndex Then
            Me.ListView2.Items(lngIndex).Selected = True
        End If

        Me.UcWaiterFor1.CloseWaitFor()
        mli = Nothing
        Exit Sub
' On any error the wait indicator is closed and the error is dropped. Rows added before the
' failure stay in the list.
Err:
        mli = Nothing
        Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 with the items of the selected type. The list is cleared before the
    ''' guards, so with no selected type, or a Tag that is not a whole number, ListView1 is left
    ''' empty and no query runs.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo Err

        Dim mli As ListViewItem
        Dim lngRecord As Long
        Dim lngRecordCount As Long
        Dim strTypeListNo As String = ""
        Dim lngTypeListNo As Long
        Dim strImage As String

        If Me.ListView2.Items.Count > 0 AndAlso Me.ListView2.SelectedItems.Count > 0 Then
            strTypeListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
        End If
        Dim lngIndex As Integer = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            lngIndex = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()

        If strTypeListNo.Length < 1 Then Exit Sub
        ' Only a Tag that parses as a Long reaches the query text below, which embeds
        ' strTypeListNo directly.
        If Not Long.TryParse(strTypeListNo, lngTypeListNo) Then Exit Sub

        Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        sqlstr = "Select * From CGS_Item_List WHERE TypeListNo=" & strTypeListNo & " Order By ItemNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRecordCount = (mds.Tables(0).Rows.Count)
                If lngRecordCount > 0 Then
                    lngRecordCount = lngRecordCount - 1
                    For lngRecord = 0 To lngRecordCount
                        mli = New ListViewItem
                        ' The subitem order sets the columns: ItemNo, ItemName, ItemUnite,
                        ' ItemPrice, ItemSpec, BarCode, the Enabled mark, the wxmall mark,
                        ' wximage, wxitemtype, Remarks. ButtonT3 reads SubItems(1), the name
                        ' column, so inserting a column earlier would change what it reads.
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("ItemNo")) Then
                            mli.Text = Trim(mds.Tables(0).Rows(lngRecord)("ItemNo"))
                        Else
                            mli.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("ItemName")) Then
                            mli.SubItems.Add(mds.Tables(0).Rows(lngRecord)("ItemName"))
                        Else
                            mli.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("ItemUnite")) Then
                            mli.SubItems.Add(mds.Tables(0).Rows(lngRecord)("ItemUnite"))
                        Else
                            mli.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("ItemPrice")) Then
                            mli.SubItems.Add(mds.Tables(0).Rows(lngRecord)("ItemPrice").ToString)
                        Else
                            mli.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("ItemSpec")) Then
                            mli.SubItems.Add(mds.Tables(0).Rows(lngRecord)("ItemSpec"))
                        Else
                            mli.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("BarCode")) Then
                            mli.SubItems.Add(mds.Tables(0).Rows(lngRecord)("BarCode"))
                        Else
                            mli.SubItems.Add(" ")
                        End If

                        ' Shows "√" only when Enabled is non-NULL and greater than 0; NULL, 0 or
                        ' negative values show "X". The wxmall mark below follows the same rule.
                        strImage = "X"
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("Enabled")) AndAlso mds.Tables(0).Rows(lngRecord)("Enabled") > 0 Then
                            strImage = "√"
                        End If
                        mli.SubItems.Add(strImage)

                        strImage = "X"
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("wxmall")) AndAlso mds.Tables(0).Rows(lngRecord)("wxmall") > 0 Then
                            strImage = "√"
                        End If
                        mli.SubItems.Add(strImage)

                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("wximage")) Then
                            mli.SubItems.Add(mds.Tables(0).Rows(lngRecord)("wximage"))
                        Else
                            mli.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("wxitemtype")) Then
                            mli.SubItems.Add(mds.Tables(0).Rows(lngRecord)("wxitemtype"))
                        Else
                            mli.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("Remarks")) Then
                            mli.SubItems.Add(mds.Tables(0).Rows(lngRecord)("Remarks"))
                        Else
                            mli.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("ListNo")) Then
                            ' Tag keeps the item's own ListNo for editing and deleting, or "0"
                            ' when NULL.
                            mli.Tag = Trim(mds.Tables(0).Rows(lngRecord)("ListNo").ToString)
                        Else
                            mli.Tag = "0"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngRecord)("TypeListNo")) Then
                            ' The item's TypeListNo is stored on the name subitem, so ButtonT2 can
                            ' pass the type without looking at ListView2.
                            mli.SubItems(1).Tag = Trim(mds.Tables(0).Rows(lngRecord)("TypeListNo").ToString)
                        Else
                            mli.SubItems(1).Tag = "0"
                        End If

                        Me.ListView1.Items.Add(mli)

                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Restores the previous selection by position, with the same shrinking-list behaviour as
        ' in RefreshType.
        If Me.ListView1.Items.Count > lngIndex Then
            Me.ListView1.Items(lngIndex).Selected = True
        End If


        Me.UcWaiterFor1.CloseWaitFor()
        mli = Nothing
        Exit Sub
Err:
        mli = Nothing
        Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads only the types; the items follow through the selection-change handler when a row is
    ''' reselected.
    ''' </summary>
    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call RefreshType()
    End Sub


    ''' <summary>
    ''' An empty ListNo and type name together with m_blnNewFlag = True put frmCGSItemType into
    ''' create mode.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim frm As New frmCGSItemType

        frm.m_strListNo = ""
        frm.m_strTypeName = ""
        frm.m_blnNewFlag = True
        frm.ShowDialog()

        ' The dialog sets m_blnUpdateFlag only when it saved something, so a cancelled dialog
        ' causes no reload.
        If frm.m_blnUpdateFlag Then
            Call RefreshType()
        End If

        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        If Me.ListView2.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的房型信息！", vbInformation, "提示")
            Exit Sub
        End If

        Dim frm As New frmCGSItemType
        frm.m_blnNewFlag = False
        frm.m_strTypeName = Trim(Me.ListView2.SelectedItems(0).Text)
        ' The key comes from the Tag that RefreshType filled, so it may be "0" for a row whose
        ' ListNo was NULL.
        frm.m_strListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then
            Call RefreshType()
        End If

        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click

        On Error GoTo Err
        Dim strDeleteTypeName As String
        Dim strDeleteTypeNo As String
        Dim lngDeleteTypeNo As Long

        ' Deletes the selected type after confirmation. The name is required non-blank and the Tag
        ' must parse as a Long; otherwise the handler returns, without a message in the Tag case.
        If Me.ListView2.SelectedItems.Count > 0 Then
            strDeleteTypeName = Trim(Me.ListView2.SelectedItems(0).Text)
            strDeleteTypeNo = Trim(Me.ListView2.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的项目类型！", vbInformation, "提示")
            Exit Sub
        End If
        If Trim(strDeleteTypeName) = "" Then
            MsgBox("请选择要删除的项目类型！", vbInformation, "提示")
            Exit Sub
        End If
        If Not Long.TryParse(Trim(strDeleteTypeNo), lngDeleteTypeNo) Then Exit Sub


        If MsgBox("确实要删除选择的项目类型信息吗？" & vbCr & vbCr & "一旦删除,该类型下的所有项目信息将自动删除！请谨慎使用！", vbQuestion + vbYesNo, "提示") <> vbYes Then Exit Sub

        sqlstr = "Delete From CGS_Item_Type WHERE ListNo=" & Trim(strDeleteTypeNo)
        If RunCommSql(sqlstr, True, False, False) Then
            Call RefreshType()
            ' If RefreshType could not reselect a row (for example, the deleted type was the last
            ' one), no selection change fires. ListView1 would still show the deleted type's
            ' items, so RefreshItemList runs here and clears it.
            If Me.ListView2.SelectedItems.Count < 1 Then Call RefreshItemList()
            ' The audit entry records the deleted key and name, joined by "|".
            WriteUsedInform("删除配送项目类型:" & strDeleteTypeNo & "|" & strDeleteTypeName)
        End If
        Exit Sub
' Unlike the refresh routines, errors here are shown to the user before being cleared.
Err:
        MsgBox(Err.Description, vbExclamation, "错误")
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Double-clicking an item opens the edit dialog only while its button is enabled, so the same
    ''' rule governs both paths.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.ButtonT2.Enabled Then
            Call ButtonT2_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim frm As New frmListViewPrintSet
        frm.m_objListView = Me.ListView1
        frm.m_strReportTitle = "配送项目信息"
        ' The subtitle combines the current branch number and name, the operator, and the print
        ' time taken from Now at the moment of the click.
        frm.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Double-clicking a type follows the same gate, since ButtonX2 is enabled only when
    ''' RefreshType's permission check passed.
    ''' </summary>
    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        If Me.ButtonX2.Enabled Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub


    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' Reloads items only after the first load, and only when a row is selected. The deselect
        ' event that fires during Clear therefore does nothing.
        If Not m_blnIsFristRefresh Then
            If Me.ListView2.SelectedItems.Count > 0 Then
                Call RefreshItemList()
            End If
        End If
    End Sub


    ''' <summary>
    ''' A new item needs a selected type; that type's ListNo becomes the dialog's m_strTypeListNo
    ''' and the list it reloads.
    ''' </summary>
    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        Dim frm As frmCGSItemEdit
        Dim strTypeListNo As String = ""
        If Me.ListView2.Items.Count > 0 AndAlso Me.ListView2.SelectedItems.Count > 0 Then
            strTypeListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
        End If
        If strTypeListNo.Length < 1 Then
            MsgBox("请先选择要添加项目的类型！", vbExclamation, "提示")
            Exit Sub
        End If

        frm = New frmCGSItemEdit
        frm.m_strListNo = ""
        frm.m_strTypeListNo = strTypeListNo
        frm.m_blnNewFlag = True
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then
            Call RefreshItemList()
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub ButtonT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        If Me.ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的项目信息！", vbInformation, "提示")
            Exit Sub
        End If
        Dim frm As New frmCGSItemEdit
        frm.m_blnNewFlag = False
        ' The type comes from the row's own SubItems(1).Tag, not from the current ListView2
        ' selection.
        frm.m_strTypeListNo = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Tag)

        frm.m_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then
            Call RefreshItemList()
        End If

        frm.Dispose()
        frm = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the selected item after checking that its name is non-blank, its Tag parses as a
    ''' Long, and the user confirms.
    ''' </summary>
    Private Sub ButtonT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT3.Click

        On Error GoTo Err
        Dim strDeleteName As String
        Dim strDeleteCode As String
        Dim strDeleteListNo As String
        Dim lngDeleteListNo As Long

        If Me.ListView1.SelectedItems.Count > 0 Then
            strDeleteName = Trim(Me.ListView1.SelectedItems(0).Text)
            strDeleteCode = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
            strDeleteListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的项目信息！", vbInformation, "提示")
            Exit Sub
        End If
        If Trim(strDeleteName) = "" Then
            MsgBox("请选择要删除的项目信息！", vbInformation, "提示")
            Exit Sub
        End If
        If Not Long.TryParse(Trim(strDeleteListNo), lngDeleteListNo) Then Exit Sub


        If MsgBox("确实要删除选择的项目信息吗？", vbQuestion + vbYesNo, "提示") <> vbYes Then Exit Sub

        sqlstr = "Delete From CGS_Item_List WHERE ListNo=" & Trim(strDeleteListNo)
        If RunCommSql(sqlstr, True, False, False) Then
            ' Refreshes the types rather than the items directly. The items reload only if a type
            ' row is reselected and raises the selection-change handler.
            Call RefreshType()
            ' The audit entry records the key, then the ItemNo text and name, separated by "," and
            ' "|".
            WriteUsedInform("删除配送项目信息:" & strDeleteListNo & "," & strDeleteName & "|" & strDeleteCode)
        End If
        Exit Sub
Err:
        MsgBox(Err.Description, vbExclamation, "错误")
        Err.Clear()

    End Sub
End Class
