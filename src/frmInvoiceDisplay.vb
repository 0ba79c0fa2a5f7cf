' Lists the invoice records stored for one order number in the current chain, then appends a
' highlighted totals row. RefreshRoomCreditList rebuilds the list on load, on the refresh button,
' and after a successful edit or delete, and it also sets m_fltNewSumVal. Edit and delete read the
' record key from the selected row's Tag and BListNo from the Tag of column 1, both written by the
' refresh. A "0" key, as on the totals row, makes both actions stop early. m_blnUpdateFlag is
' cleared after the first load and set when an edit or delete changes data, so the caller can
' check it after the form closes.
Imports System.Windows.Forms
Public Class frmInvoiceDisplay
    '外部共有变量
    Public m_strOrderNo As String
    ''' <summary>
    ''' Becomes True only after the editor reports a change or a delete command succeeds; Load
    ''' resets it to False after the first fill.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean          '实时更新信息
    ''' <summary>
    ''' After a completed refresh this holds the sum of Inv_FactVal over the listed rows, or 0 when
    ''' the order has no records.
    ''' </summary>
    Public m_fltNewSumVal As Double            '实开金额汇总值
    Private Sub frmInvoiceDisplay_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Escape
                ' Escape goes through the close button's handler, so closing by key and by button
                ' behave the same.
                Call Button3_Click(sender, e)
        End Select
    End Sub
    Private Sub frmInvoiceDisplay_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Call RefreshRoomCreditList()
        ' Cleared after filling, so the initial load does not count as a change.
        m_blnUpdateFlag = False
    End Sub
    Private Sub RefreshRoomCreditList()      '显示财务开票明细信息
        ' Any error jumps to errHandle and is cleared silently, which leaves the list partly
        ' filled and m_fltNewSumVal at its previous value.
        On Error GoTo errHandle
        Dim datNewtime As Date
        Dim fltSumVal As Double
        Dim fltNewSum As Double
        Dim fltFactSum As Double
        Dim fltAddSum As Double
        Dim fltRateSum As Double
        Dim i As Integer
        Dim lvwItem As ListViewItem
        Dim intSel As Integer = 0
        Dim strType As String
        ' The selected index is saved before the list is cleared, so the same position can be
        ' selected again after the reload.
        If ListView1.SelectedItems.Count > 0 Then intSel = ListView1.SelectedItems(0).Index
        ' The delete button is enabled only when GetUserLimits grants the right keyed
        ' "men_bar496".
        If GetUserLimits("men_bar496") = True Then
            Button5.Enabled = True
        Else
            Button5.Enabled = False
        End If
        fltSumVal = 0                        '开票金额
        fltFactSum = 0                       '实开金额
        fltAddSum = 0                        '多开金额
        fltRateSum = 0
        ListView1.Items.Clear()
        ' Single quotes in the order and chain numbers are doubled so that each value stays inside
        ' its quoted SQL literal.
        sqlstr = "SELECT * FROM TR_RoomInvoice_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "'" & " AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim irow As Integer = mds.Tables(0).Rows.Count
                ' The detail rows and the totals row are added only when at least one record
                ' exists; an empty result leaves the list empty.
                If irow > 0 Then
                    irow = irow - 1
                    For i = 0 To irow
                        ' Each data row gets 13 columns: time, operator, order, room, name, type,
                        ' unit, invoice number, invoice amount, actual amount, extra amount, rate
                        ' and fee. Their subitem indices run from 1 to 12.
                        lvwItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            datNewtime = mds.Tables(0).Rows(i).Item("TradeTime")
                            lvwItem.Text = datNewtime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            lvwItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeMan")))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("OrderNo")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("OrderNo")))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("RoomNo")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("RoomNo")))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ManName")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("ManName")))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        ' Inv_Type 0 is shown as invoiced while staying, 1 as invoiced at checkout
                        ' and 2 as a supplementary invoice; null or any other value shows a single
                        ' space.
                        strType = " "
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Inv_Type")) = False Then
                            If mds.Tables(0).Rows(i).Item("Inv_Type") = 0 Then
                                strType = "在住开票"
                            ElseIf mds.Tables(0).Rows(i).Item("Inv_Type") = 1 Then
                                strType = "退房开票"
                            ElseIf mds.Tables(0).Rows(i).Item("Inv_Type") = 2 Then
                                strType = "补开发票"
                            End If
                        End If
                        lvwItem.SubItems.Add(strType)          '开票类型
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Inv_Name")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Inv_Name")))     '开票单位
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Inv_No")) = False Then
                            lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Inv_No"))) '发票号码
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If
                        ' A null amount shows a blank cell and adds nothing to its total.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Inv_SumVal")) = False Then    '开票金额
                            fltNewSum = mds.Tables(0).Rows(i).Item("Inv_SumVal")
                            fltSumVal = fltSumVal + fltNewSum
                            lvwItem.SubItems.Add(Trim(fltNewSum.ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Inv_FactVal")) = False Then    '实开金额
                            fltNewSum = mds.Tables(0).Rows(i).Item("Inv_FactVal")
                            fltFactSum = fltFactSum + fltNewSum
                            lvwItem.SubItems.Add(Trim(fltNewSum.ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Inv_AddVal")) = False Then    '多开金额
                            fltNewSum = mds.Tables(0).Rows(i).Item("Inv_AddVal")
                            fltAddSum = fltAddSum + fltNewSum
                            lvwItem.SubItems.Add(Trim(fltNewSum.ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        ' The rate gets a "%" suffix but is not summed, which is why its column in
                        ' the totals row stays blank.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Inv_Rate")) = False Then      '税点
                            fltNewSum = mds.Tables(0).Rows(i).Item("Inv_Rate")
                            lvwItem.SubItems.Add(Trim(fltNewSum.ToString) & "%")
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Inv_RateVal")) = False Then      '手续费
                            fltNewSum = mds.Tables(0).Rows(i).Item("Inv_RateVal")
                            fltRateSum = fltRateSum + fltNewSum
                            lvwItem.SubItems.Add(Trim(fltNewSum.ToString))
                        Else
                            lvwItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            ' ListNo identifies the record for the edit and delete actions; "0"
                            ' marks a row with no record behind it.
                            lvwItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)      '账单ListNo字段2
                        Else
                            lvwItem.Tag = "0"
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("BListNo")) = False Then
                            ' BListNo is stored on the Tag of column 1 and later passed to the
                            ' edit form.
                            lvwItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("BListNo").ToString)      '账单BListNo字段2 TradeMan
                        Else
                            lvwItem.SubItems(1).Tag = "0"
                        End If
                        ListView1.Items.Add(lvwItem)
                    Next i
                    ' The seven blank subitems align the sums under columns 8, 9, 10 and 12. For
                    ' example, two rows with Inv_SumVal 100 and 50.5 give 150.5 in column 8.
                    lvwItem = New ListViewItem
                    lvwItem.Text = "合计:"
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(Trim(fltSumVal.ToString))
                    lvwItem.SubItems.Add(Trim(fltFactSum.ToString)) '实开金额
                    lvwItem.SubItems.Add(Trim(fltAddSum.ToString))  '多开
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(Trim(fltRateSum.ToString))
                    ' A "0" Tag keeps the edit and delete actions from treating the totals row as
                    ' a record.
                    lvwItem.Tag = "0"
                    lvwItem.SubItems(1).Tag = "0"
                    lvwItem.UseItemStyleForSubItems = True
                    lvwItem.BackColor = Color.MistyRose
                    ListView1.Items.Add(lvwItem)
                End If
            End If
            mds.Clear()
        End If
        ' When no records come back, fltFactSum is still 0 here, so the published total becomes 0.
        m_fltNewSumVal = fltFactSum
        ' The saved position is selected again only if it still exists. For example, index 4
        ' against a reloaded list of 3 items leaves nothing selected.
        If ListView1.Items.Count > intSel Then
            ListView1.Items(intSel).Selected = True
        End If
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomCreditList()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If Button4.Enabled = True Then Call Button4_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Opens frmInvoiceEdit in edit mode for the selected record. It refreshes and raises
    ''' m_blnUpdateFlag only if the editor reports an update.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo errHandle
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        Dim strListNo As String = Trim(ListView1.SelectedItems(0).Tag)
        ' An empty Tag is treated as "0", so the totals row and rows without ListNo never open the
        ' editor.
        If Trim(strListNo) = "" Then strListNo = "0"
        If strListNo = "0" Then Exit Sub
        Dim frminvoiceedit As New frmInvoiceEdit
        frminvoiceedit.m_blnCanShowOrder = True
        frminvoiceedit.m_blnIsNewFlag = False
        frminvoiceedit.m_strBListNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
        frminvoiceedit.m_strListNo = strListNo
        ' The order number is taken from the row's displayed column 2, not from m_strOrderNo.
        frminvoiceedit.m_strOrderNo = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
        frminvoiceedit.ShowDialog()
        ' The editor's flag is read after ShowDialog returns and before Dispose, while the
        ' instance is still available.
        If frminvoiceedit.m_blnUpdateFlag = True Then
            Call RefreshRoomCreditList()
            m_blnUpdateFlag = True
        End If
        frminvoiceedit.Dispose()
        frminvoiceedit = Nothing
        Exit Sub
errHandle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Deletes the selected record by ListNo after the user confirms. It then refreshes the list,
    ''' updates the order's invoice state and raises the change flag.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo errHandle
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        ' Answering No leaves before anything is read or changed.
        If MsgBox("确实要删除选择的发票开票记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.No Then Exit Sub
        Dim strListNo As String = Trim(ListView1.SelectedItems(0).Tag)
        ' The order number is captured now because RefreshRoomCreditList clears the list before
        ' SetOrderInvoiceState needs it.
        Dim strOrderNo As String = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
        If Trim(strListNo) = "" Then strListNo = "0"
        If strListNo = "0" Then Exit Sub
        ' ListNo is placed unquoted in the DELETE text, so only numeric values go on to the
        ' command.
        If Not IsNumeric(strListNo) Then Exit Sub
        sqlstr = "DELETE FROM TR_RoomInvoice_List WHERE ListNo=" & strListNo
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' The log entry reads the order, room, invoice number (column 7) and actual amount
            ' (column 9) from the selected row. It must come before the refresh, which clears
            ' those rows.
            WriteUsedInform("开票资料:删除开票记录,单号:" & Trim(ListView1.SelectedItems(0).SubItems(2).Text) & ",房号:" & Trim(ListView1.SelectedItems(0).SubItems(3).Text) & ",发票号:" & Trim(ListView1.SelectedItems(0).SubItems(7).Text) & ",实开金额:" & Trim(ListView1.SelectedItems(0).SubItems(9).Text))
            Call RefreshRoomCreditList()
            Call SetOrderInvoiceState(strOrderNo)    '设置账单是否已经全额开票
            m_blnUpdateFlag = True
        End If
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the print settings dialog on ListView1. The subtitle carries the order number, the
    ''' print time and the current user's name.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errHandle
        Dim frmLVPSub As New frmListViewPrintSet
        frmLVPSub.m_objListView = ListView1
        frmLVPSub.m_strReportTitle = Me.Text
        frmLVPSub.m_strReportSubTitle = "开票记录表,账单号:" & Trim(m_strOrderNo) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmLVPSub.ShowDialog()
        ' When the dialog saved a column configuration, ReadReportConfigSub reapplies it, and its
        ' result decides whether the column headers are clickable.
        If frmLVPSub.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmLVPSub.Dispose()
        frmLVPSub = Nothing
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A double-click opens the editor only while Button4 is enabled, the same rule as pressing
    ''' Button4.
    ''' </summary>
    Private Sub ListView1_DoubleClick1(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Button4.Enabled = True Then Call Button4_Click(sender, e)
    End Sub
End Class
