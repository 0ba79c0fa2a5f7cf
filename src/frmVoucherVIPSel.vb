''' <summary>
''' Looks up a member's vouchers by member number, optionally filtered by state, and lets the user
''' copy activated, unexpired ones into a list view supplied by the calling form. The caller sets
''' m_strDefSubNo and m_ListView before showing the form. On load a non-empty number fills the list
''' at once from TR_Vouchers_Item. The list is refreshed again by Enter in the number box, the query
''' button, a filter change after loading, or an edit dialog that reports a change. Confirming
''' copies the checked rows into m_ListView, sets m_blnUpdateFlag and closes. Every handler clears
''' errors and stops, so a failure leaves the form as far as it got.
''' </summary>
Public Class frmVoucherVIPSel

    ''' <summary>
    ''' Set True only when confirming accepted at least one voucher; the caller reads it after the
    ''' form closes to know whether m_ListView changed.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Member number placed in TextBox1 on load; when it is non-blank the list loads without user
    ''' action.
    ''' </summary>
    Public m_strDefSubNo As String
    ''' <summary>
    ''' Caller-owned target list: confirmed vouchers are appended here, and its existing rows are
    ''' checked for duplicates. It must be assigned before confirming.
    ''' </summary>
    Public m_ListView As System.Windows.Forms.ListView
    ''' <summary>
    ''' Stays True while Load runs, so the filter change caused by setting ComboBox1.Text there does
    ''' not trigger a second query before Load's own refresh.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True

    Private Sub frmVoucherVIPSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_handle
        ' Escape acts as the close button and F1 as confirm, but only while the matching button is
        ' enabled.
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            If Button0.Enabled Then
                Button0_Click(sender, e)
            End If
        ElseIf e.KeyCode = Windows.Forms.Keys.F1 Then
            If MButton1.Enabled Then
                MButton1_Click(sender, e)
            End If
        End If
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    Private Sub frmVoucherVIPSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo err_handle
        SetFormIcon(Me)
        TextBox1.Text = Trim(m_strDefSubNo)

        ' The filter entries must match the Select Case texts in RefreshVoucherList: "<所有>" (all)
        ' adds no state condition, and the other five map in order to Item_State 0 through 4.
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("登记")
        ComboBox1.Items.Add("激活")
        ComboBox1.Items.Add("使用")
        ComboBox1.Items.Add("取消")
        ComboBox1.Items.Add("过期")
        ComboBox1.Text = "<所有>"

        If TextBox1.Text.Length > 0 Then RefreshVoucherList()
        ' Focus is moved to TextBox1 on the first timer tick rather than here, after the form has
        ' finished loading.
        Timer1.Enabled = True
        m_blnIsFristRef = False
        Exit Sub
err_handle:
        Err.Clear()
    End Sub
    '获取会员的现金券列表
    Private Sub RefreshVoucherList()
        On Error GoTo err_handle
        Dim intstr As String = ""
        Dim p_dtmDate As DateTime
        Dim p_dblDatas As Double
        Dim l_intIndex As Integer = 0
        ' The selected row index is remembered so the same position can be reselected after the
        ' reload. If the new list is shorter, for example index 5 against 3 rows, nothing is
        ' selected.
        If (ListView1.SelectedItems.Count > 0) Then l_intIndex = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()


        Dim lvi As ListViewItem
        Dim p_lngCount As Long
        Dim p_lngindex As Long
        Dim p_strSub_No As String
        p_strSub_No = Trim(TextBox1.Text)
        ' A blank member number leaves the list empty, because it was already cleared above.
        If p_strSub_No.Length = 0 Then Exit Sub

        ' Single quotes in the member number are doubled so the value stays inside the SQL string
        ' literal.
        sqlstr = "Select * From TR_Vouchers_Item Where Sub_No='" & Replace(p_strSub_No, "'", "''") & "'"
        intstr = Trim(ComboBox1.Text)

        ' Any filter text other than the five state names, including "<所有>", leaves the query
        ' unfiltered by state.
        Select Case intstr
            Case "登记"
                sqlstr = sqlstr & " AND Item_State=0"
            Case "激活"
                sqlstr = sqlstr & " AND Item_State=1"
            Case "使用"
                sqlstr = sqlstr & " AND Item_State=2"
            Case "取消"
                sqlstr = sqlstr & " AND Item_State=3"
            Case "过期"
                sqlstr = sqlstr & " AND Item_State=4"
        End Select
        ' Newest voucher numbers come first.
        sqlstr = sqlstr & " Order By Item_No DESC"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                p_lngCount = mds.Tables(0).Rows.Count
                If p_lngCount > 0 Then
                    ' The count becomes the last row index, so 3 rows loop from 0 to 2.
                    p_lngCount = p_lngCount - 1
                    For p_lngindex = 0 To p_lngCount
                        lvi = New ListViewItem

                        ' Null columns become a single space rather than being skipped, so every
                        ' row keeps eleven columns in fixed order. Later code relies on that
                        ' order: column 4 is the state text, 8 is the end date and 10 is the chain
                        ' number.
                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("Item_No")) = False Then
                            lvi.Text = Trim(mds.Tables(0).Rows(p_lngindex)("Item_No").ToString)
                        Else
                            lvi.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("Item_Type")) = False Then
                            lvi.SubItems.Add(Trim(mds.Tables(0).Rows(p_lngindex)("Item_Type").ToString))
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("Item_Value")) = False Then
                            p_dblDatas = mds.Tables(0).Rows(p_lngindex)("Item_Value")
                            lvi.SubItems.Add(Trim(p_dblDatas.ToString))
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("Item_Days")) = False Then
                            lvi.SubItems.Add(Trim(mds.Tables(0).Rows(p_lngindex)("Item_Days").ToString))
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        ' A null or unrecognised Item_State shows the registered text and keeps
                        ' the default back colour.
                        intstr = "登记"
                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("Item_State")) = False Then
                            Select Case mds.Tables(0).Rows(p_lngindex)("Item_State")
                                Case 0
                                    intstr = "登记"
                                    lvi.BackColor = Color.OldLace
                                Case 1
                                    intstr = "激活"
                                    lvi.BackColor = Color.White
                                Case 2
                                    intstr = "使用"
                                    lvi.BackColor = Color.Cyan
                                Case 3
                                    intstr = "取消"
                                    lvi.BackColor = Color.SeaShell
                                Case 4
                                    intstr = "过期"
                                    lvi.BackColor = Color.SeaShell
                            End Select
                        End If
                        lvi.SubItems.Add(intstr)

                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("TradeTime")) = False Then
                            p_dtmDate = mds.Tables(0).Rows(p_lngindex)("TradeTime")
                            lvi.SubItems.Add(p_dtmDate.ToString("yyyy-MM-dd"))
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("Sub_No")) = False Then
                            lvi.SubItems.Add(Trim(mds.Tables(0).Rows(p_lngindex)("Sub_No")))
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("StartTime")) = False Then
                            p_dtmDate = mds.Tables(0).Rows(p_lngindex)("StartTime")
                            ' A year of 1900 is treated as "no date" and shown blank, the same as
                            ' a null.
                            If p_dtmDate.Year = 1900 Then
                                lvi.SubItems.Add(" ")
                            Else
                                lvi.SubItems.Add(p_dtmDate.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("EndTime")) = False Then
                            p_dtmDate = mds.Tables(0).Rows(p_lngindex)("EndTime")
                            If p_dtmDate.Year = 1900 Then
                                lvi.SubItems.Add(" ")
                            Else
                                lvi.SubItems.Add(p_dtmDate.ToString("yyyy-MM-dd"))
                            End If
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("UsedTime")) = False Then
                            p_dtmDate = mds.Tables(0).Rows(p_lngindex)("UsedTime")
                            If p_dtmDate.Year = 1900 Then
                                lvi.SubItems.Add(" ")
                            Else
                                lvi.SubItems.Add(p_dtmDate.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(p_lngindex)("Chain_No")) = False Then
                            lvi.SubItems.Add(Trim(mds.Tables(0).Rows(p_lngindex)("Chain_No")))
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        ' The Tag holds ListNo, which Button4 passes to the edit form and MButton1
                        ' copies into m_ListView.
                        lvi.Tag = Trim(mds.Tables(0).Rows(p_lngindex)("ListNo").ToString)
                        lvi.UseItemStyleForSubItems = True
                        ListView1.Items.Add(lvi)
                    Next p_lngindex
                End If
            End If

            ' The loaded rows are cleared once copied into the list view.
            mds.Clear()
        End If

        If ListView1.Items.Count > l_intIndex Then
            ListView1.Items(l_intIndex).Selected = True
        End If

        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    '查询会员
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo err_handle
        If e.KeyCode = Windows.Forms.Keys.Enter Then RefreshVoucherList()
        Exit Sub
err_handle:
        Err.Clear()
    End Sub


    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        RefreshVoucherList()
    End Sub

    Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
        Me.Close()
    End Sub

    Private Sub MButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MButton1.Click
        On Error GoTo err_handle
        Dim p_dtmServerDate As DateTime = GetServerDate()
        Dim p_dtmCurDate As DateTime = p_dtmServerDate.Date
        Dim p_dtmUsedDate As DateTime

        Dim p_intCount As Integer = ListView1.Items.Count
        ' An empty list gets the same "please check a voucher" toast as a list with nothing usable
        ' checked.
        If p_intCount <= 0 Then
            ShowTostMessage(Me, "请勾选要使用的电子券！", 2000, True)
            Exit Sub
        End If

        Dim p_blnChecked As Boolean = False
        Dim p_intIndex As Integer
        Dim lvi1 As ListViewItem
        Dim p_strItemno As String

        For p_intIndex = 0 To p_intCount - 1
            If (ListView1.Items(p_intIndex).Checked) Then
                ' Column 8 holds the end date as a day only, and the current date is cut to
                ' midnight. They compare as whole days, so a voucher ending today can still be
                ' used, and one that ended yesterday cannot.
                p_dtmUsedDate = main_ParamList.StringToDate(ListView1.Items(p_intIndex).SubItems(8).Text)

                If p_dtmUsedDate < p_dtmCurDate Then
                    ' Expired vouchers are reported one by one. They are neither copied nor
                    ' counted as a valid selection.
                    MsgBox(Trim(ListView1.Items(p_intIndex).Text) & " 电子券已过期，不能继续使用！", MsgBoxStyle.Exclamation, "提示")
                Else
                    p_strItemno = Trim(ListView1.Items(p_intIndex).Text)

                    ' Vouchers already in m_ListView are not added again, but they still count as
                    ' selected, so reconfirming an existing voucher still closes the form with the
                    ' update flag set.
                    If Not JudgeByItemNo(p_strItemno) Then
                        lvi1 = New ListViewItem
                        lvi1.Text = Trim(ListView1.Items(p_intIndex).Text)
                        lvi1.SubItems.Add(Trim(ListView1.Items(p_intIndex).SubItems(1).Text))
                        lvi1.SubItems.Add(Trim(ListView1.Items(p_intIndex).SubItems(2).Text))
                        lvi1.SubItems.Add(Trim(ListView1.Items(p_intIndex).SubItems(3).Text))
                        lvi1.SubItems.Add(Trim(ListView1.Items(p_intIndex).SubItems(4).Text))
                        lvi1.SubItems.Add(Trim(ListView1.Items(p_intIndex).SubItems(5).Text))
                        lvi1.SubItems.Add(Trim(ListView1.Items(p_intIndex).SubItems(6).Text))
                        lvi1.SubItems.Add(Trim(ListView1.Items(p_intIndex).SubItems(7).Text))
                        lvi1.SubItems.Add(Trim(ListView1.Items(p_intIndex).SubItems(8).Text))
                        ' The copy skips column 9 (used time), so the target list gets ten
                        ' columns: 0 to 8, then the chain number.
                        lvi1.SubItems.Add(Trim(ListView1.Items(p_intIndex).SubItems(10).Text))
                        lvi1.Tag = Trim(ListView1.Items(p_intIndex).Tag)
                        m_ListView.Items.Add(lvi1)
                    End If

                    p_blnChecked = True
                End If
            End If
        Next p_intIndex

        ' When every checked voucher was expired, or none was checked, the form stays open and the
        ' flag stays False.
        If p_blnChecked = False Then
            ShowTostMessage(Me, "请勾选要使用的电子券！", 2000, True)
            Exit Sub
        End If

        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True when any row in m_ListView has trimmed text equal to the given voucher number.
    ''' The scan is linear and stops at the first match. An error while scanning returns False.
    ''' </summary>
    Private Function JudgeByItemNo(ByVal p_strItemNo As String) As Boolean
        On Error GoTo err_handle
        Dim p_blnFound As Boolean = False
        Dim p_intCount As Integer
        Dim p_intIndex As Integer
        p_intCount = m_ListView.Items.Count
        If p_intCount > 0 Then
            For p_intIndex = 0 To p_intCount - 1
                If Trim(m_ListView.Items(p_intIndex).Text) = p_strItemNo Then
                    Return True
                End If
            Next p_intIndex
        End If
        Return p_blnFound
err_handle:
        Err.Clear()
        Return p_blnFound
    End Function

    Private Sub ListView1_ItemChecked(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckedEventArgs) Handles ListView1.ItemChecked
        On Error GoTo err_handle
        ' Only rows in the activated state may stay checked; checking any other row is undone at
        ' once. This is what restricts MButton1 to activated vouchers.
        If Trim(e.Item.SubItems(4).Text) <> "激活" Then e.Item.Checked = False
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_handle
        ' Ignored while Load is still running; see m_blnIsFristRef.
        If m_blnIsFristRef = False Then RefreshVoucherList()
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_handle
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        ' Rows without a ListNo cannot be edited, so nothing happens for them.
        If Trim(ListView1.SelectedItems(0).Tag) = "" Then Exit Sub
        Dim frmVV As New frmVoucherEdit
        frmVV.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        frmVV.ShowDialog()
        ' The list reloads only if the edit form reports a change, and the reload keeps the
        ' selected position.
        If frmVV.m_blnUpdateFlag Then RefreshVoucherList()
        frmVV.Dispose()
        frmVV = Nothing
        Exit Sub
err_handle:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo err_handle
        ' Disabled on its first tick, so it acts once to focus the member number box.
        Timer1.Enabled = False
        If TextBox1.Enabled Then TextBox1.Focus()
        Exit Sub
err_handle:
        Err.Clear()
    End Sub
End Class
