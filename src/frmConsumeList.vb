' Lets the user pick one consumable item from a two-pane list and hands its details back through
' public fields. The left list (ListView2) is filled with item types for the current chain.
' Selecting a type, pressing Enter in the search box or clicking ButtonX1 reloads the right list
' (ListView1) with the matching enabled items. Confirming with Button1, F1, Enter or a
' double-click copies the selected row into the m_str/m_flt/m_bln fields, sets m_blnUpdateFlag and
' closes the form. Both refresh methods reuse the sqlstr and mds variables, which are not declared
' in this class.
Option Explicit On
Public Class frmConsumeList

    ''' <summary>
    ''' Set to True only when Button1_Click has copied a selected item into the fields below. The
    ''' Load handler does not reset it.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean '                       '更新标志
    ''' <summary>
    ''' When True, Button1, double-click and Enter do not pick an item, so the single-item fields
    ''' are left as Load set them.
    ''' </summary>
    Public m_blnIsMoreFlag As Boolean '                       '是否多选模式

    Public m_strItemNo As String
    Public m_strItemName As String '                       '项目名称
    Public m_strItemSpell As String '                       '项目拼音
    Public m_strItemUnite As String '                       '单位
    Public m_strItemType As String '                       '项目类型名称
    Public m_fltItemPrice As Double '                       '项目单价
    Public m_blnVIPFlag As Boolean '                       '会员优惠标志 0-不优惠 1-优惠
    Public m_blnStockFlag As Boolean '                       '是否要库存控制
    Public m_blnPriceFlag As Boolean   '                  '是否时价
    Public m_blnIsRoomBar As Boolean '                  '是否是 酒柜菜单 0不是1是

    ''' <summary>
    ''' Stays True until the Load handler's first RefreshType has finished. This stops ListView2's
    ''' selection event from loading items while the type list is still being built.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    Private Sub frmConsumeList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape closes the form and F1 confirms. Each acts only while its button is enabled, so a
        ' confirm already in progress cannot be started again.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmConsumeList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resets every returned field before the lists load, so a form closed without confirming
        ' returns empty strings, zero and False.
        m_strItemNo = ""
        m_strItemName = ""
        m_strItemSpell = ""
        m_strItemType = ""
        m_strItemUnite = ""
        m_fltItemPrice = 0
        m_blnVIPFlag = False
        m_blnStockFlag = False
        m_blnPriceFlag = False
        m_blnIsRoomBar = False
        Call RefreshType()

        m_blnIsFristRefresh = False

        ' Item 0 is always the "<所有类型>" entry, because RefreshType adds it before any database
        ' work. The refresh guard is already off at this point, so selecting it raises
        ' SelectedIndexChanged and loads items of all types.
        ListView2.Items(0).Selected = True

    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
        ' The item list reloads only when a type is actually selected. Clearing a selection also
        ' raises this event, but then no reload happens.
        If m_blnIsFristRefresh = False Then
            If ListView2.SelectedItems.Count > 0 Then
                Call RefreshItemList()
            End If
        End If

    End Sub

    '刷新项目类型
    Private Sub RefreshType()
        On Error GoTo err_Renamed
        Dim objItem As ListViewItem

        ' Each type item's Tag holds its ListNo as a string. The tag "0" means "all types" to
        ' RefreshItemList.
        ListView2.Items.Clear()

        objItem = New ListViewItem
        objItem.Text = "<所有类型>"
        objItem.Tag = "0"

        ListView2.Items.Add(objItem)

        ' Lists types that are not marked DisGood and belong either to the current chain or to no
        ' chain (a blank Chain_No).
        sqlstr = "SELECT Item_Type,ListNo From TR_Item_Type WHERE DisGood=0 And (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' Or Chain_No='')"
        sqlstr = sqlstr & " Order By Item_Type ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim i, MaxRowCount As Long
                MaxRowCount = mds.Tables(0).Rows.Count
                If MaxRowCount > 0 Then
                    For i = 0 To MaxRowCount - 1
                        objItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) = False Then
                            objItem.Text = Trim(CStr(mds.Tables(0).Rows(i)("Item_Type")))
                        Else
                            objItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("ListNo")) = False Then
                            ' A type with a null ListNo gets the tag "0", so selecting it behaves
                            ' exactly like "<所有类型>".
                            objItem.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            objItem.Tag = "0"
                        End If
                        ListView2.Items.Add(objItem)
                    Next i
                End If
            End If
            ' Only the rows are cleared. The DataSet object is kept in the shared variable and
            ' replaced by the next query.
            mds.Clear()
        End If
        objItem = Nothing
        Exit Sub
' Errors are reported; whatever rows were added before the failure stay in the list.
err_Renamed:
        objItem = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    '刷新项目列表
    Private Sub RefreshItemList()
        On Error GoTo err_Renamed
        Dim objItem As ListViewItem
        Dim i As Long
        Dim j As Long
        Dim MaxRowCount As Long
        Dim TempItem As Integer
        Dim TextTemp As String
        Dim doubleTemp As Double

        ' TextTemp takes the selected type's Tag. With no type selected it stays empty, and the
        ' item list is then cleared and left empty.
        TextTemp = ""
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then TextTemp = Trim(CStr(ListView2.SelectedItems(0).Tag))
        End If

        ' Saves the index of the selected row before the list is cleared, so the same row position
        ' can be selected again after the reload.
        TempItem = 0
        If ListView1.SelectedItems.Count > 0 Then
            TempItem = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        If TextTemp.Length < 1 Then Exit Sub

        ' Tag "0" selects all enabled items whose type belongs to the current chain or to no
        ' chain. Any other tag is put into the SQL unquoted and compared as a number with
        ' b.ListNo.
        If TextTemp = "" Or TextTemp = "0" Then
            sqlstr = "Select a.ListNo,a.Item_No,a.Item_Name,a.Item_Spell,b.Item_Type,a.Item_Unite,a.Item_Price,a.StockFlag,a.Vip_Flag,a.PriceFlag,a.RoomBar From TR_Item_List a,TR_Item_Type b"
            sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo AND a.Enabled=1 AND a.DisGood=0 AND (b.Chain_No='' OR b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "')"
        Else
            sqlstr = "Select a.ListNo,a.Item_No,a.Item_Name,a.Item_Spell,b.Item_Type,a.Item_Unite,a.Item_Price,a.StockFlag,a.Vip_Flag,a.PriceFlag,a.RoomBar From TR_Item_List a,TR_Item_Type b"
            sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo AND a.Enabled=1 AND a.DisGood=0 AND b.ListNo = " & TextTemp
        End If

        If Trim(TextBoxX1.Text).Length > 0 Then
            ' The search text is doubled on single quotes and matched in four ways: as a prefix of
            ' Item_No, anywhere in Item_Name or Item_Spell, or exactly against Item_BarCode. For
            ' example, "ab" matches Item_No 'ab01', any name containing 'ab', and only the barcode
            ' 'ab'.
            sqlstr = sqlstr & " AND (a.Item_No LIKE '" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%' OR a.Item_Name LIKE '%" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%' OR a.Item_Spell LIKE '%"
            sqlstr = sqlstr & Replace(Trim(TextBoxX1.Text), "'", "''") & "%' OR a.Item_BarCode='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "')"
        End If

        sqlstr = sqlstr & " Order By OrderNo,a.Item_No ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                MaxRowCount = mds.Tables(0).Rows.Count
                If MaxRowCount > 0 Then
                    For i = 0 To MaxRowCount - 1
                        ' Visible columns are Text=name, 1=unit, 2=price, 3=stock, 4=VIP and
                        ' 5=type. Hidden values are stored in Tags: the row Tag is ListNo,
                        ' SubItems(1).Tag is Item_No, SubItems(2).Tag is the spelling,
                        ' SubItems(3).Tag is the price flag and SubItems(4).Tag is the room-bar
                        ' flag. Button1_Click reads them by these positions.
                        objItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                            objItem.Text = Trim(CStr(mds.Tables(0).Rows(i)("Item_Name")))
                        Else
                            objItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Unite")) = False Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i)("Item_Unite"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Price")) = False Then
                            ' The price is shown through Double.ToString. Button1_Click later
                            ' parses this same text back into m_fltItemPrice.
                            doubleTemp = CDbl(mds.Tables(0).Rows(i)("Item_Price"))
                            objItem.SubItems.Add(doubleTemp.ToString)
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("StockFlag")) = False Then
                            ' Shows √ for any flag value above 0. A null, zero or negative value
                            ' shows X.
                            If mds.Tables(0).Rows(i)("StockFlag") > 0 Then
                                objItem.SubItems.Add("√")
                            Else
                                objItem.SubItems.Add("X")
                            End If
                        Else
                            objItem.SubItems.Add("X")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Vip_Flag")) = False Then
                            If mds.Tables(0).Rows(i)("Vip_Flag") > 0 Then
                                objItem.SubItems.Add("√")
                            Else
                                objItem.SubItems.Add("X")
                            End If
                        Else
                            objItem.SubItems.Add("X")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) = False Then
                            objItem.SubItems.Add(mds.Tables(0).Rows(i)("Item_Type"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("ListNo")) = False Then
                            objItem.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            objItem.Tag = "0"
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Item_No")) = False Then
                            ' The SubItems(3) and (4) Tags below are set only after five subitems
                            ' have been added above, so these indexes exist.
                            objItem.SubItems(1).Tag = Trim(CStr(mds.Tables(0).Rows(i)("Item_No")))
                        Else
                            objItem.SubItems(1).Tag = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Spell")) = False Then
                            objItem.SubItems(2).Tag = Trim(CStr(mds.Tables(0).Rows(i)("Item_Spell")))
                        Else
                            objItem.SubItems(2).Tag = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("PriceFlag")) = False Then
                            If mds.Tables(0).Rows(i)("PriceFlag") > 0 Then
                                objItem.SubItems(3).Tag = "√"
                            Else
                                objItem.SubItems(3).Tag = "X"
                            End If
                        Else
                            objItem.SubItems(3).Tag = "X"
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("RoomBar")) = False Then
                            If mds.Tables(0).Rows(i)("RoomBar") > 0 Then
                                objItem.SubItems(4).Tag = "√"
                            Else
                                objItem.SubItems(4).Tag = "X"
                            End If
                        Else
                            objItem.SubItems(4).Tag = "X"
                        End If
                        ListView1.Items.Add(objItem)
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' Restores the earlier selection by position, not by item. If row 5 was selected and the
        ' new list has only 3 rows, no row is selected.
        If ListView1.Items.Count > TempItem Then
            ListView1.Items(TempItem).Selected = True
        End If

        objItem = Nothing
        Exit Sub
' Errors are reported; the list may be partly filled and the previous selection is not restored.
err_Renamed:
        objItem = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Down Then
            ListView1.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the query. Down moves focus into the results without
            ' searching.
            Call RefreshItemList()
        End If
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Not m_blnIsMoreFlag Then Button1_Click(sender, e)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Up Then
            If ListView1.SelectedItems.Count > 0 Then
                ' Up on the first row, or with no row selected, returns focus to the search box.
                ' Left jumps to the type list.
                If ListView1.SelectedItems(0).Index = 0 Then TextBoxX1.Focus()
            Else
                TextBoxX1.Focus()
            End If
        ElseIf e.KeyCode = Keys.Left Then
            ListView2.Focus()
        ElseIf e.KeyCode = Keys.Enter Then
            If m_blnIsMoreFlag = False Then Button1_Click(sender, e)
        End If
    End Sub

    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyCode = Keys.Right Then
            ListView1.Focus()
        End If
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshItemList()
        TextBoxX1.Focus()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc

        ' Disables the button while an item is being copied, so a second Enter, F1 or double-click
        ' cannot run this handler again. It is re-enabled on every path except a successful pick,
        ' which closes the form.
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False

        ' Nothing is copied in multi-select mode or when no row is selected. The button is then
        ' simply re-enabled and the form stays open.
        If m_blnIsMoreFlag = False Then
            If ListView1.Items.Count > 0 Then
                If ListView1.SelectedItems.Count > 0 Then
                    ' Item number and spelling come from the hidden Tags. Unit, price and type
                    ' come from the visible column text.
                    m_strItemNo = Trim(CStr(ListView1.SelectedItems(0).SubItems(1).Tag))

                    m_strItemName = Trim(ListView1.SelectedItems(0).Text)
                    m_strItemSpell = Trim(CStr(ListView1.SelectedItems(0).SubItems(2).Tag))
                    m_strItemType = Trim(ListView1.SelectedItems(0).SubItems(5).Text)
                    m_strItemUnite = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                    m_fltItemPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(2).Text)

                    ' Stock and VIP flags are read from the visible √/X text. Any value other than
                    ' "X" counts as True.
                    If Trim(ListView1.SelectedItems(0).SubItems(3).Text) = "X" Then
                        m_blnStockFlag = False
                    Else
                        m_blnStockFlag = True
                    End If

                    If Trim(ListView1.SelectedItems(0).SubItems(4).Text) = "X" Then
                        m_blnVIPFlag = False
                    Else
                        m_blnVIPFlag = True
                    End If

                    ' Price and room-bar flags are read from the √/X values stored in the hidden
                    ' Tags of columns 3 and 4.
                    If Trim(CStr(ListView1.SelectedItems(0).SubItems(3).Tag)) = "X" Then
                        m_blnPriceFlag = False
                    Else
                        m_blnPriceFlag = True
                    End If

                    If Trim(CStr(ListView1.SelectedItems(0).SubItems(4).Tag)) = "X" Then
                        m_blnIsRoomBar = False
                    Else
                        m_blnIsRoomBar = True
                    End If
                    ' The update flag is set only after every field has been filled. The form then
                    ' closes without re-enabling the button.
                    m_blnUpdateFlag = True
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        Button1.Enabled = True
        Exit Sub
' Any error while copying is dropped without a message. The button is re-enabled, the form stays
' open, and m_blnUpdateFlag is not set by this call.
errProc:
        Button1.Enabled = True
        Err.Clear()
    End Sub

End Class
