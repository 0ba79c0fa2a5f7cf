''' <summary>
''' Lists voucher types from TR_Vouchers_Type in ListView1 and lets the user add, edit, delete and
''' print them. The list can be narrowed to one chain picked in ComboBox1. RefreshVIPType builds
''' every row: the item Tag holds ListNo, the subitems hold value, days, web mark, remarks, chain
''' and time range, and the value and days subitems also carry Time1 and Time2 in their Tags.
''' Button4_Click reads those same positions back to fill the edit dialog, so the column order is
''' shared between the two methods. After the add or edit dialog closes, the list reloads only when
''' the dialog sets m_blnUpdateFlag.
''' </summary>
Public Class frmVoucherType
    Private m_strSelItemType As String
    ''' <summary>
    ''' Stays True until Load has finished, so filling the combo box at startup does not trigger an
    ''' extra reload through ComboBox1_SelectedIndexChanged.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub frmVoucherType_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape takes the same path as the close button.
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmVoucherType_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)
        ' The chain list must be filled before RefreshVIPType reads ComboBox1.Text, and the flag
        ' is cleared only after the first load.
        Call RefreshFormChainList(Me.ComboBox1, True)
        Call RefreshVIPType()
        Me.m_blnIsFristRef = False
    End Sub

    Private Sub ReSizeForm()
        With Me
            ' Fixed pixel offsets keep the group boxes and list inside the form's borders as the
            ' form resizes.
            Me.GroupBox1.Width = .Width - 7

            Me.GroupBox2.Width = Me.GroupBox1.Width
            Me.GroupBox2.Height = .Height - Me.GroupBox2.Top - 27

            Me.ListView1.Width = Me.GroupBox2.Width - 4
            Me.ListView1.Height = Me.GroupBox2.Height - 10
        End With
    End Sub

    Private Sub frmVoucherType_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub RefreshVIPType()
        On Error GoTo ErrH
        Dim lngRecCount As Long
        Dim intListIndex As Integer
        Dim i As Long
        Dim itmX As ListViewItem
        Dim curItemValue As Double
        Dim dtmItemValue As Date
        Dim strItemValue As String
        Dim strSelChainNo As String

        ' An empty chain number means no filter, and every type is loaded.
        strSelChainNo = GetChainNoFromCombox(Me.ComboBox1.Text)
        Call Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务器,请稍后...", 0L)

        ' The selected row index is remembered so the same position can be reselected after the
        ' reload; with no selection the first row is chosen.
        intListIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intListIndex = Me.ListView1.SelectedItems.Item(0).Index
        End If
        Me.ListView1.Items.Clear()

        If strSelChainNo = "" Then
            sqlstr = "SELECT * FROM TR_Vouchers_Type Order By Item_Type ASC"
        Else
            ' Shows the chosen chain's types plus types whose Chain_No is empty, which apply to
            ' all chains; single quotes are doubled for the SQL literal.
            sqlstr = "SELECT * FROM TR_Vouchers_Type Where (Chain_No='" & Replace(Trim(strSelChainNo), "'", "''") & "' Or Chain_No='')" & _
                " Order By Item_Type ASC"
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngRecCount = mds.Tables(0).Rows.Count
                If lngRecCount > 0 Then
                    lngRecCount = lngRecCount - 1
                    For i = 0 To lngRecCount
                        itmX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            itmX.Text = mds.Tables(0).Rows(i).Item("Item_Type").ToString
                        Else
                            itmX.Text = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) Then
                            curItemValue = CDbl(mds.Tables(0).Rows(i).Item("Item_Value"))
                            itmX.SubItems.Add(Trim(curItemValue.ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Days")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Days").ToString))
                        Else
                            itmX.SubItems.Add("0")
                        End If
                        ' The web column shows a check mark only when IsWeb is greater than zero;
                        ' a null or zero value shows "X", and Button4_Click tests for the check
                        ' mark.
                        strItemValue = "X"
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("IsWeb")) Then
                            If mds.Tables(0).Rows(i).Item("IsWeb") > 0 Then
                                strItemValue = "√"
                            End If
                        End If
                        itmX.SubItems.Add(strItemValue)
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks").ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) Then
                            strItemValue = Trim(mds.Tables(0).Rows(i).Item("Chain_No"))
                        Else
                            strItemValue = ""
                        End If
                        ' An empty chain is displayed as "所有", and Button4_Click passes this
                        ' displayed text on as m_strSelChainNo.
                        If Trim(strItemValue) = "" Then
                            strItemValue = "所有"
                        End If
                        itmX.SubItems.Add(strItemValue)

                        '//时段设置
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Time1")) Then
                            ' A null Time1 falls back to 1900-01-01, which formats as "00:00".
                            dtmItemValue = mds.Tables(0).Rows(i).Item("Time1")
                        Else
                            dtmItemValue = CDate("1900-01-01")
                        End If
                        strItemValue = dtmItemValue.ToString("HH:mm")
                        ' The times live in the Tags of the value and days subitems, not in
                        ' visible columns, for Button4_Click to read.
                        itmX.SubItems(1).Tag = dtmItemValue.ToString("HH:mm")

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Time2")) Then
                            dtmItemValue = mds.Tables(0).Rows(i).Item("Time2")
                        Else
                            dtmItemValue = CDate("1900-01-01")
                        End If
                        itmX.SubItems(2).Tag = dtmItemValue.ToString("HH:mm")

                        ' For example, Time1 09:00 and Time2 17:30 give "09:00至17:30".
                        strItemValue = strItemValue & "至" & dtmItemValue.ToString("HH:mm")
                        itmX.SubItems.Add(strItemValue)

                        ' ListNo is the row's key for both editing and deleting.
                        itmX.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Me.ListView1.Items.Add(itmX)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Reselection happens only if the old index still exists; if row 5 was selected and only 3
        ' rows come back, nothing is selected.
        If Me.ListView1.Items.Count > intListIndex Then
            Me.ListView1.Items.Item(intListIndex).Selected = True
        End If
        Call Me.UcWaiterFor1.CloseWaitFor()
        Exit Sub
' Any error closes the waiting indicator and is discarded; rows added before the error stay in the
' list.
ErrH:
        Call Me.UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the edit dialog in new mode with blank defaults and ListNo "0".
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim fOrderDish As frmVoucherTypeEdit
        fOrderDish = New frmVoucherTypeEdit
        fOrderDish.m_blnNewFlag = True
        fOrderDish.m_strListNo = "0"
        fOrderDish.m_strItemType = ""
        fOrderDish.m_strRemarks = ""
        fOrderDish.m_intItemDays = 0
        fOrderDish.m_fltItemValue = 0
        fOrderDish.m_blnIsWebFlag = False
        fOrderDish.ShowDialog()
        If fOrderDish.m_blnUpdateFlag Then
            Call RefreshVIPType()
        End If
        fOrderDish.Dispose()
        fOrderDish = Nothing
    End Sub

    ''' <summary>
    ''' Passes the selected row's fields to the edit dialog by subitem position. Days and value are
    ''' parsed with Val from the displayed text.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim fOrderDish As frmVoucherTypeEdit
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的抵用券类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If

        fOrderDish = New frmVoucherTypeEdit
        fOrderDish.m_blnNewFlag = False
        fOrderDish.m_strListNo = Trim(ListView1.SelectedItems.Item(0).Tag)
        fOrderDish.m_strItemType = Trim(ListView1.SelectedItems.Item(0).Text)
        fOrderDish.m_strRemarks = Trim(ListView1.SelectedItems.Item(0).SubItems(4).Text)
        fOrderDish.m_intItemDays = Val(ListView1.SelectedItems.Item(0).SubItems(2).Text)
        fOrderDish.m_fltItemValue = Val(ListView1.SelectedItems.Item(0).SubItems(1).Text)
        fOrderDish.m_strSelChainNo = Trim(ListView1.SelectedItems.Item(0).SubItems(5).Text)
        fOrderDish.m_strTime1 = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Tag)
        fOrderDish.m_strTime2 = Trim(ListView1.SelectedItems.Item(0).SubItems(2).Tag)
        If Trim(ListView1.SelectedItems.Item(0).SubItems(3).Text) = "√" Then
            fOrderDish.m_blnIsWebFlag = True
        Else
            fOrderDish.m_blnIsWebFlag = False
        End If

        fOrderDish.ShowDialog()
        If fOrderDish.m_blnUpdateFlag Then
            Call RefreshVIPType()
        End If
        fOrderDish.Dispose()
        fOrderDish = Nothing
    End Sub

    ''' <summary>
    ''' Deletes the selected type by the ListNo in its Tag after the user confirms.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim strVipType As String

        On Error GoTo ErrH
        If ListView1.SelectedItems.Count > 0 Then
            strVipType = Trim(ListView1.SelectedItems.Item(0).Tag)
        Else
            MsgBox("请选择要删除的抵用券类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If Trim(strVipType) = "" Then
            MsgBox("请选择要删除的抵用券类型！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        If MsgBox("确实要删除选择的抵用券类型吗？" + vbCr + vbCr + "一旦删除,该类型相关的信息将自动删除,请谨慎使用！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        ' ListNo is placed in the SQL without quotes, so this depends on the Tag holding a numeric
        ' value.
        sqlstr = "Delete TR_Vouchers_Type Where ListNo=" & Trim(strVipType)
        ' The list reloads and the deletion is logged only when RunCommSql reports success.
        If RunCommSql(sqlstr, True, False, False) Then
            Call RefreshVIPType()
            Call WriteUsedInform("删除抵用券类型:" & Trim(strVipType))
        End If
        Exit Sub
ErrH:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click edits only while the edit button is enabled.
        If Me.Button4.Enabled = True Then
            Call Button4_Click(sender, e)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim frpt As frmListViewPrintSet
        frpt = New frmListViewPrintSet
        ' The print dialog gets the ListView itself, so it prints the rows as currently filtered
        ' by chain, and the subtitle shows the time of printing.
        frpt.m_objListView = Me.ListView1
        frpt.m_strReportTitle = "抵用券类型信息"
        frpt.m_strReportSubTitle = "打印时间:" & Now
        frpt.ShowDialog()
        frpt.Dispose()
        frpt = Nothing
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' The flag skips the reload that happens while Load is still filling the combo box.
        If Me.m_blnIsFristRef = False Then
            Me.RefreshVIPType()
        End If
    End Sub

End Class
