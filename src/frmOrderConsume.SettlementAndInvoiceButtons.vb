' These are the settlement, printing, room-split, transfer, invoice, credit and remark buttons of
' the order consumption form, plus the checkbox links between its list views. Each button handler
' copies the current order number, customer and VIP fields from form state into a modal child
' form. After the child form closes, the handler reads that form's update flag to decide whether
' to refresh this view or switch to a new order number. Several handlers disable their button on
' entry and enable it again on every exit path, including the On Error path, so a repeated click
' cannot open a second dialog. The list views treat their last row as a "合计:" totals row, which is
' why most loops stop at Count - 2.
Imports System.Data.SqlClient
Imports DevComponents.Editors
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports System.Math
Imports System.Runtime.InteropServices

Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm


    ''' <summary>
    ''' Prints the receipt for the whole order: the room list number is fixed at "0" and no item
    ''' filter is set, unlike ButtonR6, which passes one chosen room. Any runtime error is cleared
    ''' and the click simply ends.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo JSA0
        Dim l_frmReckonPrint As New frmConsumePrint
        l_frmReckonPrint.m_strOrderNo = Trim(m_strOrderNo)
        l_frmReckonPrint.m_blnNoAllItemFlag = False
        l_frmReckonPrint.m_strNoAllCListNo = ""
        l_frmReckonPrint.m_strBListNo = "0"
        l_frmReckonPrint.m_strHangNo = Trim(m_strCustomNo)
        l_frmReckonPrint.m_strHangName = Trim(m_strCustomName)
        l_frmReckonPrint.m_strVIPSubNo = Trim(m_strVIPSubNo)
        l_frmReckonPrint.m_strVIPSubName = Trim(m_strVIPSubName)
        l_frmReckonPrint.m_fltVIPValue = m_fltVIPValue
        l_frmReckonPrint.m_fltVIPIntegral = m_fltVIPIntegral
        ' Only a Tag of exactly "1" turns on auto-print; Trim turns a Nothing or other Tag into
        ' text first, so any other value leaves printing manual.
        If Trim(Button3.Tag) = "1" Then
            l_frmReckonPrint.m_blnAutoPrintFlag = True
        Else
            l_frmReckonPrint.m_blnAutoPrintFlag = False
        End If
        l_frmReckonPrint.ShowDialog()
        l_frmReckonPrint.Dispose()
        l_frmReckonPrint = Nothing
        ' The Tag is cleared after the dialog closes, so a later ordinary click on Button3 does
        ' not auto-print again.
        Button3.Tag = ""
        Exit Sub
JSA0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Prints the voucher for one selected room of the order. An empty row text is treated as "主单"
    ''' and an empty Tag as "0"; both mean no specific room, so the user is asked to pick a room
    ''' instead.
    ''' </summary>
    Private Sub ButtonR6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR6.Click
        On Error GoTo JSA0
        Dim l_strRoomNo As String
        Dim l_strBListNo As String
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                l_strRoomNo = Trim(ListView1.SelectedItems(0).Text)
                l_strBListNo = Trim(ListView1.SelectedItems(0).Tag)
                If l_strRoomNo = "" Then
                    l_strRoomNo = "主单"
                End If
                If l_strBListNo = "" Then
                    l_strBListNo = "0"
                End If
                ' Example: a selected row with text "8201" and Tag "15" passes this check, and
                ' "15" goes to the print form as its room list number; a "主单" row or a row with
                ' Tag "0" is refused.
                If l_strBListNo = "0" Or l_strRoomNo = "主单" Then
                    ShowTostMessage(Me, "请选择要打印凭证的房间！", 2000, True)
                    Exit Sub
                End If
                Dim l_frmReckonPrint As New frmConsumePrint
                l_frmReckonPrint.m_strOrderNo = Trim(m_strOrderNo)
                l_frmReckonPrint.m_blnNoAllItemFlag = False
                l_frmReckonPrint.m_strNoAllCListNo = ""
                l_frmReckonPrint.m_strBListNo = Trim(l_strBListNo)
                l_frmReckonPrint.m_strHangNo = Trim(m_strCustomNo)
                l_frmReckonPrint.m_strHangName = Trim(m_strCustomName)
                l_frmReckonPrint.m_strVIPSubNo = Trim(m_strVIPSubNo)
                l_frmReckonPrint.m_strVIPSubName = Trim(m_strVIPSubName)
                l_frmReckonPrint.m_fltVIPValue = m_fltVIPValue
                l_frmReckonPrint.m_fltVIPIntegral = m_fltVIPIntegral
                l_frmReckonPrint.ShowDialog()
                l_frmReckonPrint.Dispose()
                l_frmReckonPrint = Nothing
            End If
        End If
        Exit Sub
JSA0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reverses a settled order, and only acts when the status label LabelA2 reads "完成". For an
    ''' order settled on the server's current day, either men_bar375 or men_bar374 is enough. For an
    ''' older order, only men_bar374 is accepted.
    ''' </summary>
    Private Sub ButtonF1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF1.Click
        On Error GoTo JSA0
        If ButtonF1.Enabled = False Then
            Return
        End If
        ButtonF1.Enabled = False
        If Trim(LabelA2.Text) = "完成" Then
            Dim l_blnAuth As Boolean = False
            Dim l_blnShowForm As Boolean = False
            ' The two times are compared by .Date only, so the time of day never affects which
            ' permission rule applies.
            If m_datReckonTime.Date = m_datServerTime.Date Then
                If GetUserLimits("men_bar375") = True Then  '旧单据的经理单号验证
                    l_blnAuth = True
                ElseIf GetUserLimits("men_bar374") = True Then  '挂单经理单号验证
                    l_blnAuth = True
                End If
                ' l_blnShowForm only chooses which denial message is shown. Example: an order
                ' settled yesterday, with a user who holds only men_bar375, gives l_blnAuth False
                ' and l_blnShowForm False, so the message about cross-day bills appears.
                l_blnShowForm = True
            Else
                If GetUserLimits("men_bar374") = True Then     '挂单经理单号验证
                    l_blnAuth = True
                End If
            End If
            If l_blnAuth = True Then
                Dim l_frmUpdate As New frmOrderReckonBack
                l_frmUpdate.m_strOrderNo = Trim(m_strOrderNo)
                l_frmUpdate.m_strCustomName = Trim(CType(LabelA3.Tag, String))
                l_frmUpdate.ShowDialog()
                If l_frmUpdate.m_blnUpdateFlag = True Then
                    ' The order information is reloaded before the status check and the refreshes
                    ' below, so they see the reversed order rather than the settled one.
                    InitOrderInform() '初始化主单原天数,减少精度久刷新一次,避免计算出错
                    ' This check runs after InitOrderInform, so it sees whatever status that call
                    ' leaves in LabelA2; a status of "入住" clears m_blnCanDoWithFlag.
                    If Trim(LabelA2.Text) = "入住" Then
                        m_blnCanDoWithFlag = False
                    End If
                    RefreshButtonEnabled()
                    RefershConsumeMain()
                    m_blnUpdateFlag = True
                End If
                l_frmUpdate.Dispose()
                l_frmUpdate = Nothing
            Else
                If l_blnShowForm Then
                    MsgBox("对不起,您没有操作结账返单的权限！", MsgBoxStyle.Exclamation, "结账返单——提示")
                Else
                    MsgBox("对不起,您没有操作隔天账单结账返单的权限！", MsgBoxStyle.Exclamation, "结账返单——提示")
                End If
                ButtonF1.Enabled = True
                Exit Sub
            End If
        End If
        ButtonF1.Enabled = True
        Exit Sub
JSA0:
        ButtonF1.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Settles only the checked items of ListViewT1, and only while the first tab (index 0) is
    ''' selected. The checked rows' Tags are joined into a comma list for frmOrderItemReckon. If
    ''' that form produces a new order, this form switches to the new order number.
    ''' </summary>
    Private Sub ButtonB10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB10.Click
        On Error GoTo JSA0
        If SuperTabControl1.SelectedTabIndex > 0 Then
            Exit Sub
        End If
        If ListViewT1.Items.Count = 0 Then
            ShowTostMessage(Me, "请选择要部分结账的项目,在需要结账的项目前勾选 √", 2000, True)
            Exit Sub
        End If
        If ButtonB10.Enabled = False Then
            Exit Sub
        End If
        ButtonB10.Enabled = False
        Dim l_strCListNo As String = ""
        ' The last row is the totals row, so the loop stops one row short of Count - 1.
        Dim l_intCount As Integer = ListViewT1.Items.Count - 2
        For i As Integer = 0 To l_intCount
            If ListViewT1.Items(i).Checked = True Then
                l_strCListNo = l_strCListNo & "," & Trim(ListViewT1.Items(i).Tag)
            End If
        Next
        ' The list is built with a leading comma, so a length under 2 means no row was checked.
        If l_strCListNo.Length < 2 Then
            ShowTostMessage(Me, "请选择要部分结账的项目,在需要结账的项目前勾选 √", 2000, True)
            ButtonB10.Enabled = True
            ButtonB10.Focus()
            Exit Sub
        End If
        ' Mid from position 2 drops the leading comma. Example: checked Tags 12 and 15 build
        ' ",12,15", which becomes "12,15".
        l_strCListNo = Mid(l_strCListNo, 2)
        Dim l_frmReckon As frmOrderItemReckon
        Dim l_blnShowNewOrder As Boolean = False
        l_frmReckon = New frmOrderItemReckon
        l_frmReckon.m_strCBListNos = l_strCListNo
        l_frmReckon.m_strOrderNo = Trim(m_strOrderNo)
        l_frmReckon.m_strVIPSubNo = Trim(m_strVIPSubNo)
        l_frmReckon.m_strVIPSubName = Trim(m_strVIPSubName)
        l_frmReckon.m_strCustomNo = Trim(m_strCustomNo)
        l_frmReckon.m_strCustomName = Trim(m_strCustomName)
        l_frmReckon.m_fltVIPValue = m_fltVIPValue
        l_frmReckon.m_fltVIPIntegral = m_fltVIPIntegral
        l_frmReckon.ShowDialog()
        If l_frmReckon.m_blnUpdateFlag = True Then
            ' When the settlement split off a new order, the form takes the new order number and
            ' resets the room list number to "0". Timer1 is enabled only after the child form is
            ' disposed, so the new order loads after this handler has finished.
            If l_frmReckon.m_blnOnlyReckon = False Then '只有更新金额的情况下
                m_strOrderNo = Trim(l_frmReckon.m_strNewOrderNo)
                m_strBListNo = "0"
                m_blnCanDoWithFlag = False
                l_blnShowNewOrder = True '如果还有其他操作的时候再显示新单
            Else
                ' When only amounts were settled, the current order is refreshed in place, except
                ' while m_blnIsFristRefresh is True.
                If m_blnIsFristRefresh = False Then
                    RefershConsumeMain()
                End If
            End If
        End If
        l_frmReckon.Dispose()
        l_frmReckon = Nothing
        If l_blnShowNewOrder = True Then '需要显示新单
            Timer1.Enabled = True
        End If
        ButtonB10.Enabled = True
        ButtonB10.Focus()
        Exit Sub
JSA0:
        ButtonB10.Enabled = True
        ButtonB10.Focus()
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Splits checked rooms out of a linked-room order into a new order. It is refused for orders
    ''' whose status is "完成" or "取消", and for users without men_bar378.
    ''' </summary>
    Private Sub ButtonR4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonR4.Click
        On Error GoTo JSA0
        If Trim(LabelA2.Text) = "完成" Or Trim(LabelA2.Text) = "取消" Then
            Exit Sub
        End If
        If ButtonR4.Enabled = False Then
            Exit Sub
        End If
        ButtonR4.Enabled = False
        If GetUserLimits("men_bar378") = False Then '判断是否有使用联房拆分的权限
            ShowTostMessage(Me, "对不起,您没有使用 拆分联房 的权限！", 2000, True)
            ButtonR4.Enabled = True
            Exit Sub
        End If
        Dim l_intCount As Integer
        Dim l_strRoomNos As String = ""
        Dim l_intRoomCount As Integer = 0
        l_intCount = ListView1.Items.Count
        ' ListView1's last row is excluded from the scan, so an order with a single row has no
        ' rooms that can be split.
        If l_intCount > 1 Then '判断订单内的房间是否大于1,如果等于1表示是单房单,不能拆分
            For i As Integer = 0 To l_intCount - 2  '要在订单内选择部分房进行拆分
                If ListView1.Items(i).Checked = True Then
                    l_strRoomNos = l_strRoomNos & "," & Trim(ListView1.Items(i).Tag)
                    l_intRoomCount += 1
                End If
            Next
        End If
        If l_intRoomCount = 0 Then  '未选择要拆分的房间
            ShowTostMessage(Me, "请选择要拆分出去的房间,房号前勾选！", 2000, True)
            ButtonR4.Enabled = True
            Exit Sub
        End If
        ' Checking every room except the last row is refused. Example: 4 rows make 3 selectable
        ' rooms; checking all 3 is rejected, while checking one room with Tag 7 passes ",7".
        If l_intRoomCount = l_intCount - 1 Then
            ShowTostMessage(Me, "不能将所有房间都拆分关联房,请选择部分要拆分出的房号！", 3000, True)
            ButtonR4.Enabled = True
            Exit Sub
        End If
        If l_strRoomNos.Length > 1 Then
            Dim l_blnShowNewOrder As Boolean = False
            Dim l_frmSplit As New frmOrderSplit
            ' Unlike ButtonB10, the room list keeps its leading comma when it is handed to
            ' frmOrderSplit.
            l_frmSplit.m_strBListNoTemp = l_strRoomNos
            l_frmSplit.m_strOldOrderNo = Trim(m_strOrderNo)
            l_frmSplit.ShowDialog()
            If l_frmSplit.m_blnUpdateFlag = True Then
                ' On success the form moves to the new order the split created, the same way
                ' ButtonB10 does, and Timer1 then loads it.
                m_strOrderNo = Trim(l_frmSplit.m_strNewOrderNo)
                m_strBListNo = "0"
                m_blnCanDoWithFlag = False
                l_blnShowNewOrder = True '需要显示新单
            End If
            l_frmSplit.Dispose()
            l_frmSplit = Nothing
            If l_blnShowNewOrder = True Then '需要显示新单
                Timer1.Enabled = True
            End If
        End If
        ButtonR4.Enabled = True
        Exit Sub
JSA0:
        ButtonR4.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the transfer-settlement setup for this order. The room list number passed comes from
    ''' the selected row, and it falls back to the first row of ListView1.
    ''' </summary>
    Private Sub ButtonF2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF2.Click
        On Error GoTo JSA0
        If ButtonF2.Enabled = False Then
            Exit Sub
        End If
        ButtonF2.Enabled = False
        Dim l_strBListNo As String = "0"
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then '将选中的房间资料传入
                ' A "主单" row, a row with an empty Tag, or no selection leaves the value at "0",
                ' and that value is then replaced by the first row's Tag. Example: with nothing
                ' selected, the first row's Tag is used.
                If Trim(ListView1.SelectedItems(0).Text) <> "主单" Then
                    l_strBListNo = Trim(ListView1.SelectedItems(0).Tag)
                    If Trim(l_strBListNo) = "" Then
                        l_strBListNo = "0"
                    End If
                End If
            End If
            If l_strBListNo = "0" Then  '如果获的将选中的房间没有指定房号,使用第一间客房的资料
                l_strBListNo = Trim(ListView1.Items(0).Tag)
            End If
        End If
        Dim l_frmSet As New frmConsumePayForSet '设置转结对象
        l_frmSet.m_strOrderNo = Trim(m_strOrderNo)  '要选中的主单单号
        l_frmSet.m_strDefHangNo = Trim(m_strCustomNo)
        l_frmSet.m_strDefSubNo = Trim(m_strVIPSubNo)
        l_frmSet.m_strBListNo = l_strBListNo '使用选中的房间编号作为方差编号,实际转结对象的单号由用户在转结窗体中设置
        l_frmSet.ShowDialog()
        If l_frmSet.m_blnUpdateFlag = True Then '更新了资料 !!
            RefershConsumeMain()
        End If
        l_frmSet.Dispose()
        l_frmSet = Nothing
        ButtonF2.Enabled = True
        Exit Sub
JSA0:
        ButtonF2.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Checking or unchecking a row here sets the same state on every ListViewT5 row whose Tag
    ''' equals this row's text. The "合计:" totals row is ignored.
    ''' </summary>
    Private Sub ListViewT4_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListViewT4.ItemChecked
        On Error GoTo JSA0
        Dim l_strFalg As String = Trim(e.Item.Text)
        If l_strFalg = "合计:" Then
            Exit Sub
        End If
        Dim l_intCount As Integer
        Dim l_strClientNo As String
        l_intCount = ListViewT5.Items.Count
        ' ListViewT5's last row is its totals row, so matching stops at Count - 2.
        If l_intCount > 1 Then 'l_intCount=1是合计行
            For i As Integer = 0 To l_intCount - 2
                l_strClientNo = Trim(ListViewT5.Items(i).Tag)
                If l_strClientNo = l_strFalg Then
                    ' Changing Checked in code raises ListViewT5's ItemChecked when the value
                    ' changes, so the change carries on into ListViewT1 through the handler below.
                    ListViewT5.Items(i).Checked = e.Item.Checked
                End If
            Next
        End If
        Exit Sub
JSA0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Carries a check change from ListViewT5 to every ListViewT1 row whose third column
    ''' (SubItems(2)) equals this row's text. The last row of ListViewT1 is skipped as its totals
    ''' row.
    ''' </summary>
    Private Sub ListViewT5_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListViewT5.ItemChecked
        On Error GoTo JSA0
        Dim l_strFalg As String = Trim(e.Item.Text)
        If l_strFalg = "合计:" Then
            Exit Sub
        End If
        Dim l_intCount As Integer
        Dim l_strFalg2 As String
        l_intCount = ListViewT1.Items.Count
        If l_intCount > 1 Then '合计行不算
            For i As Integer = 0 To l_intCount - 2
                l_strFalg2 = Trim(ListViewT1.Items(i).SubItems(2).Text)
                If l_strFalg2 = l_strFalg Then
                    ListViewT1.Items(i).Checked = e.Item.Checked
                End If
            Next
        End If
        Exit Sub
JSA0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' On tab 1, checked ListViewT2 items are printed as an item-filtered bill. With nothing
    ''' checked, a selected summary row opens its partial-settlement item list instead. On tab 0,
    ''' checked ListViewT1 items are printed and there is no fallback. Focus returns to the active
    ''' list afterwards.
    ''' </summary>
    Private Sub ButtonB9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonB9.Click
        On Error GoTo JSA0
        If SuperTabControl1.SelectedTabIndex = 1 Then  '明细,打印清单账
            If ListViewT2.Items.Count > 0 Then
                Dim l_strListNo As String = GetSelConsumeListNos(1)
                If l_strListNo.Length > 0 Then  '如果有选中要打印的项目,就打印,如果没有选中的项目,打印点击的那一行
                    Dim l_frmReckonPrint As New frmConsumePrint
                    l_frmReckonPrint.m_strOrderNo = Trim(m_strOrderNo)
                    l_frmReckonPrint.m_strBListNo = "0"
                    ' m_blnNoAllItemFlag together with m_strNoAllCListNo limits the printout to
                    ' the checked item numbers, and m_blnShowHadReckonFlag is set on both tabs.
                    l_frmReckonPrint.m_blnNoAllItemFlag = True
                    l_frmReckonPrint.m_strNoAllCListNo = Trim(l_strListNo)
                    l_frmReckonPrint.m_strHangNo = Trim(m_strCustomNo)
                    l_frmReckonPrint.m_strHangName = Trim(m_strCustomName)
                    l_frmReckonPrint.m_strVIPSubNo = Trim(m_strVIPSubNo)
                    l_frmReckonPrint.m_strVIPSubName = Trim(m_strVIPSubName)
                    l_frmReckonPrint.m_fltVIPValue = m_fltVIPValue
                    l_frmReckonPrint.m_fltVIPIntegral = m_fltVIPIntegral
                    l_frmReckonPrint.m_blnShowHadReckonFlag = True
                    l_frmReckonPrint.ShowDialog()
                    l_frmReckonPrint.Dispose()
                    l_frmReckonPrint = Nothing
                Else
                    If ListViewT2.SelectedItems.Count > 0 Then
                        If Trim(ListViewT2.SelectedItems(0).Text) = "合计:" Then
                            Return
                        End If
                        ' Clicking the totals row ends here, before its SubItems(3).Tag is read.
                        Dim l_strOrderNo As String = Trim(CType(ListViewT2.SelectedItems(0).SubItems(3).Tag, String)) '获取单号
                        '为消费总项时,存放的是该部分结账的单号,如果是明细项时,存放对应的账单项目列表号
                        If l_strOrderNo.Length > 10 Then '未点击的是明细,而是消费总项
                            ' A Tag longer than 10 characters is treated as a partial-settlement
                            ' order number, as the comment above explains. Shorter values are item
                            ' list numbers, and for those nothing is opened.
                            Dim l_frmBillList As New frmConsumeBillItemList
                            l_frmBillList.m_intBillType = 0 '查看部分结账项目
                            l_frmBillList.m_strOrderNo = Trim(l_strOrderNo)
                            l_frmBillList.m_strRemarks = "部分结账账单:"
                            l_frmBillList.ShowDialog()
                            l_frmBillList.Dispose()
                            l_frmBillList = Nothing
                        End If
                    End If
                End If
            End If
            ListViewT2.Focus()
        ElseIf SuperTabControl1.SelectedTabIndex = 0 Then  '明细,打印清单账
            If ListViewT1.Items.Count > 0 Then
                Dim l_strListNo As String = GetSelConsumeListNos(0)
                If l_strListNo.Length > 0 Then  '如果有选中要打印的项目,就打印,如果没有选中的项目,打印点击的那一行
                    Dim l_frmReckonPrint As New frmConsumePrint
                    l_frmReckonPrint.m_strOrderNo = Trim(m_strOrderNo)
                    l_frmReckonPrint.m_strBListNo = "0"
                    l_frmReckonPrint.m_blnNoAllItemFlag = True
                    l_frmReckonPrint.m_strNoAllCListNo = Trim(l_strListNo)
                    l_frmReckonPrint.m_strHangNo = Trim(m_strCustomNo)
                    l_frmReckonPrint.m_strHangName = Trim(m_strCustomName)
                    l_frmReckonPrint.m_strVIPSubNo = Trim(m_strVIPSubNo)
                    l_frmReckonPrint.m_strVIPSubName = Trim(m_strVIPSubName)
                    l_frmReckonPrint.m_fltVIPValue = m_fltVIPValue
                    l_frmReckonPrint.m_fltVIPIntegral = m_fltVIPIntegral
                    l_frmReckonPrint.m_blnShowHadReckonFlag = True
                    l_frmReckonPrint.ShowDialog()
                    l_frmReckonPrint.Dispose()
                    l_frmReckonPrint = Nothing
                End If
            End If
            ListViewT1.Focus()
        End If
        Exit Sub
JSA0:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' 获取选的消费项目列表号
    ''' </summary>
    ''' <param name="p_intViewID">1=ListViewT2,0=ListViewT1</param>
    ''' <returns>CONSUME_INFORM.ListNo</returns>
    ''' <remarks></remarks>
    Private Function GetSelConsumeListNos(ByVal p_intViewID As Integer) As String
        ' Returns the Tags of the checked rows as a comma list, with the totals row always
        ' excluded. Example: checked Tags 3 and 9 return "3,9". Any value of p_intViewID other
        ' than 1 reads ListViewT1.
        On Error GoTo JSA0
        ' The result is set to "" first, so nothing checked, a list with only the totals row, or
        ' an error all return an empty string. Callers test Length > 0 on that.
        GetSelConsumeListNos = ""
        Dim l_intCount As Integer
        Dim l_strListNo As String = ""
        If p_intViewID = 1 Then
            l_intCount = ListViewT2.Items.Count - 2
            If l_intCount >= 0 Then '最后一行是合计行
                For i As Integer = 0 To l_intCount
                    If ListViewT2.Items(i).Checked = True Then
                        l_strListNo = l_strListNo & "," & Trim(ListViewT2.Items(i).Tag)
                    End If
                Next
            End If
        Else
            l_intCount = ListViewT1.Items.Count - 2
            If l_intCount >= 0 Then '最后一行是合计行
                For i As Integer = 0 To l_intCount
                    If ListViewT1.Items(i).Checked = True Then
                        l_strListNo = l_strListNo & "," & Trim(ListViewT1.Items(i).Tag)
                    End If
                Next
            End If
        End If
        If l_strListNo.Length > 0 Then
            ' Removes the leading comma that the loop adds before every entry.
            l_strListNo = Mid(l_strListNo, 2)
            Return l_strListNo
        End If
        Exit Function
JSA0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Opens the room credit display for this order, passing the customer type from LabelA4. A
    ''' changed credit total is written to TextBoxA2, and the consumption view is refreshed only
    ''' when the child form reports that consumption changed.
    ''' </summary>
    Private Sub ButtonT3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT3.Click
        On Error GoTo JSA0
        Dim l_blnAutoReckon As Boolean = False
        Dim l_frm2 As New frmRoomCreditDisplay
        l_frm2.m_strOrderNo = Trim(m_strOrderNo)
        l_frm2.m_strCustomType = Trim(LabelA4.Text)
        l_frm2.ShowDialog()
        If l_frm2.m_blnUpdateFlag = True Then
            TextBoxA2.Text = Trim(l_frm2.m_fltNewSumVal.ToString)
            '更新了赊款金额
            If l_frm2.m_blnUpdateConsume = True Then
                m_blnUpdateFlag = True
                RefershConsumeMain()
            End If
        End If
        ' The auto-settle request is read before the child form is disposed. It is acted on only
        ' after disposal, so the settlement dialog does not stack on top of the credit dialog.
        If l_frm2.m_blnAutoReckonFlag = True Then
            l_blnAutoReckon = True
        End If
        l_frm2.Dispose()
        l_frm2 = Nothing
        If l_blnAutoReckon = True Then
            ' Button2_Click runs only when Button2 is enabled and visible, the same state a user
            ' would need to click it.
            If Button2.Enabled = True And Button2.Visible = True Then
                Button2_Click(sender, e)
            End If
        End If
        Exit Sub
JSA0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Creates a new invoice for this order. A temporary order always uses room list number "0";
    ''' otherwise a row in ListView1 must be selected, or nothing happens.
    ''' </summary>
    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        On Error GoTo JSA0
        Dim l_strBListNo As String
        Dim l_strCustomName As String
        If m_blnIsTemparyFlag = True Then
            l_strBListNo = "0"
            l_strCustomName = "主单"
        Else
            If ListView1.Items.Count = 0 Then
                Exit Sub
            End If
            If ListView1.SelectedItems.Count = 0 Then
                Exit Sub
            End If
            l_strBListNo = Trim(ListView1.SelectedItems(0).Tag)
            l_strCustomName = Trim(ListView1.SelectedItems(0).Text)
        End If
        Dim l_frm As New frmInvoiceEdit
        l_frm.m_blnCanShowOrder = False
        ' m_blnIsNewFlag True with list number "0" opens the invoice form for a new entry, and
        ' m_blnCanShowOrder is turned off.
        l_frm.m_blnIsNewFlag = True
        l_frm.m_strBListNo = Trim(l_strBListNo)
        l_frm.m_strListNo = "0"
        l_frm.m_strOrderNo = Trim(m_strOrderNo)
        l_frm.ShowDialog()
        If l_frm.m_blnUpdateFlag = True Then
            ' After a saved invoice, GetOrderVIPAndOther is called with 2 to reload related order
            ' data.
            GetOrderVIPAndOther(2)
        End If
        l_frm.Dispose()
        l_frm = Nothing
        Exit Sub
JSA0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Shows the invoices of this order and, if they changed, writes the new invoice total into
    ''' TextBoxA1.
    ''' </summary>
    Private Sub ButtonT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        On Error GoTo JSA0
        Dim l_frmDis As New frmInvoiceDisplay
        l_frmDis.m_strOrderNo = Trim(m_strOrderNo)
        l_frmDis.ShowDialog()
        If l_frmDis.m_blnUpdateFlag = True Then
            TextBoxA1.Text = Trim(l_frmDis.m_fltNewSumVal.ToString)
        End If
        l_frmDis.Dispose()
        l_frmDis = Nothing
        Exit Sub
JSA0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Saves the remarks text only when it differs from m_strOldRemarks. Single quotes are doubled
    ''' so the text stays inside the SQL string literal.
    ''' </summary>
    Private Sub ButtonF3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF3.Click
        On Error GoTo JSA0
        Dim l_strNewRemarks As String = Trim(TextBoxA3.Text)
        If l_strNewRemarks <> m_strOldRemarks Then
            sqlstr = "UPDATE TR_Order_Inform SET Remarks='" & Replace(l_strNewRemarks, "'", "''") & "' WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
            If RunCommSql(sqlstr, True, False, False) Then
                ' The log entry records both the old and the new remarks as "old=>new" before the
                ' baseline is replaced.
                WriteUsedInform("结账补单:备注," & m_strOldRemarks & "=>" & l_strNewRemarks)
                ' Moving the baseline means a second click without edits does nothing. If
                ' RunCommSql fails, the baseline stays, so a later click tries the save again.
                m_strOldRemarks = l_strNewRemarks
                m_blnUpdateFlag = True
                ShowTostMessage(Me, "已成功保存备注信息！", 2000, True)
            End If
        End If
        Exit Sub
JSA0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds reminder text for checked-in rooms ("入住" in column 5) that have a non-empty reminder
    ''' in column 9, and shows it in the ItemPaneTX pane. An index of -1 scans every row except the
    ''' last, or only the checked rows when p_blnIsAllRoom is False; any other index reads that
    ''' single row.
    ''' </summary>
    Private Sub ShowTastInform(ByVal p_intRowIndex As Integer, Optional ByVal p_blnIsAllRoom As Boolean = True)
        On Error GoTo JSA0
        Dim l_strTX As String = ""
        Dim l_intCount As Integer = 0
        If p_intRowIndex = -1 Then '以tag显示综合的提示将内容放在TAG中
            If ListView1.Items.Count > 1 Then  '第一行是完成后要显示的
                Dim l_intCount2 As Integer = ListView1.Items.Count - 2
                For i As Integer = 0 To l_intCount2
                    If p_blnIsAllRoom = True Or (p_blnIsAllRoom = False And ListView1.Items(i).Checked = True) Then
                        If Trim(ListView1.Items(i).SubItems(5).Text) = "入住" And Trim(ListView1.Items(i).SubItems(9).Text).Length > 0 Then '提醒不为出空
                            ' Example: two checked-in rooms with reminders give two lines, each
                            ' one "客房 <room> 提醒:<text>" ending in a newline.
                            l_strTX = l_strTX & "客房 " & Trim(ListView1.Items(i).Text) & " 提醒:" & Trim(ListView1.Items(i).SubItems(9).Text) & vbNewLine
                            l_intCount += 1
                        End If
                    End If
                Next
            End If
        Else
            If Trim(ListView1.Items(p_intRowIndex).SubItems(5).Text) = "入住" And Trim(ListView1.Items(p_intRowIndex).SubItems(9).Text).Length > 0 Then
                l_strTX = "客房 " & Trim(ListView1.Items(p_intRowIndex).Text) & " 提醒:" & Trim(ListView1.Items(p_intRowIndex).SubItems(9).Text) & vbNewLine
                l_intCount = 1
            End If
        End If
        ' When no reminder is found the pane is left as it was, so an earlier message stays until
        ' ButtonTX hides it.
        If l_strTX.Length > 0 Then
            LabelTX.Text = l_strTX
            ItemPaneTX.Height = 71
            ItemPaneTX.Top = 2
            PanelTX.Width = ItemPaneTX.Width - 5
            ItemPaneTX.Visible = True
        End If
        Exit Sub
JSA0:
        Err.Clear()
    End Sub
    Private Sub ButtonTX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTX.Click
        ItemPaneTX.Visible = False
    End Sub

    ''' <summary>
    ''' Returns True when ListView1 has at most one row. With more rows, it returns True only if
    ''' some row other than "主单" has a status other than "退房". This loop, unlike the others,
    ''' includes the last row.
    ''' </summary>
    Private Function JudgeHaveLeaveRoom() As Boolean
        On Error GoTo JSA0
        JudgeHaveLeaveRoom = False
        If ListView1.Items.Count > 1 Then '表示不是单房单
            Dim l_blnHaveLeaveRoom As Boolean = False
            For i As Integer = 0 To ListView1.Items.Count - 1
                ' Example: rows "主单", room A "退房" and room B "入住" stop at room B and return True;
                ' if every room shows "退房", the result stays False.
                If Trim(ListView1.Items(i).Text) <> "主单" AndAlso Trim(ListView1.Items(i).SubItems(5).Text) <> "退房" Then '有未退房的客房
                    l_blnHaveLeaveRoom = True
                    Exit For
                End If
            Next
            If l_blnHaveLeaveRoom = True Then
                Return True
            End If
        Else
            Return True
        End If
        Exit Function
JSA0:
        Err.Clear()
    End Function


    ''' <summary>
    ''' Acts as a one-shot trigger for Button2_Click. The timer disables itself first, so the
    ''' handler runs once each time the timer is enabled.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        On Error GoTo JSA0
        Timer2.Enabled = False
        Button2_Click(sender, e)
        Exit Sub
JSA0:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' After a Yes answer, the stored procedure TR_CancelOrderNoBack runs with the order number and
    ''' the current user name to undo the cancelled state. On success the form records the change
    ''' and closes.
    ''' </summary>
    Private Sub ButtonF5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonF5.Click
        On Error GoTo JSA0
        If MsgBox("确实要撤销该单据的已取消状态吗？撤销后单据将更改为离未结账状态！", MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            sqlstr = "EXECUTE TR_CancelOrderNoBack '" & Replace(Trim(m_strOrderNo), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "'"
            If RunCommSql(sqlstr, True, False, False) Then
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
JSA0:
        Err.Clear()
    End Sub

End Class
