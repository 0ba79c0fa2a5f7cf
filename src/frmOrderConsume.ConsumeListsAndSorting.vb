' Builds the consumption lists for one order from a DataSet of consumption rows, and handles the
' buttons and selections that cause a rebuild. RefreshConsumeList filters the form-level mds into
' one of four ListViews by a view number. RefreshConsumeListYJZ first reloads mds with its own
' query, narrowed by the account selected in ListView1 and the day selected in ListViewD, and
' always fills ListViewT2 with rows banded by MBillNo. Both store row keys in Tag values, append a
' cyan total row when any row is shown, and reselect the row index that was selected before the
' reload. The click handlers record a choice and call RefershConsumeMain unless
' m_blnIsFristRefresh is True.
Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Rebuilds one ListView from the rows already in mds; it runs no query. p_intViewType picks
    ''' the list and the filter: 0 fills ListViewT0 with every row, 1 fills ListViewT1 with rows
    ''' whose CheckOk is not above zero, 2 fills ListViewT2 with rows whose CheckOk is above zero,
    ''' and 3 fills ListViewT3 with rows whose CheckOk is not above zero and whose PayFor_Value is
    ''' nonzero. Any other number returns before the list is touched.
    ''' </summary>
    Private Sub RefreshConsumeList(ByVal p_intViewType As Integer)
        ' Any runtime error jumps to err_, which clears it and leaves the list as far as it had
        ' been filled, with no total row and no reselection.
        On Error GoTo err_

        Dim j As Integer
        Dim p_dtmStartTime As Date
        Dim p_blnShow As Boolean
        Dim p_blnIsReal As Boolean

        ' Running sums over the shown rows only. Rows removed by the view filter add nothing, so
        ' the total row always matches what is listed.
        Dim p_dblItemFee As Double 'Total fee Of Item
        Dim p_dblHostFee As Double 'Total fee of host

        ' Holds PayFor_Value for the filter of view 3 only. It is reset to zero for each row, so a
        ' NULL PayFor_Value counts as zero and hides that row in view 3.
        Dim p_dblTotalValue As Double 'Uniform variable storage amount
        Dim p_dblTotalHostValue As Double

        Dim p_lstTemp As ListView
        Dim p_intSelIndex As Integer
        Dim lvwItem As ListViewItem
        Dim K As Integer
        Dim p_strBillNo As String

        p_dblItemFee = 0 : p_dblHostFee = 0

        Select Case p_intViewType
            Case 0
                p_lstTemp = ListViewT0
            Case 1
                p_lstTemp = ListViewT1
            Case 2
                p_lstTemp = ListViewT2
            Case 3
                p_lstTemp = ListViewT3
            Case Else
                Exit Sub
        End Select
        ' The selected index is saved before Clear so the same position can be reselected after
        ' the rebuild. It is a position, not a row key, so after the data changes it may land on a
        ' different row or on the total row.
        p_intSelIndex = 0
        If p_lstTemp.SelectedItems.Count > 0 Then
            p_intSelIndex = p_lstTemp.SelectedItems(0).Index
        End If
        p_lstTemp.Items.Clear()

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                K = mds.Tables(0).Rows.Count
                If K > 0 Then
                    K = K - 1
                    For J = 0 To K
                        p_blnIsReal = False : p_dblTotalValue = 0

                        ' CheckOk above zero marks the row as confirmed. A NULL CheckOk counts as
                        ' not confirmed, so such a row appears in views 1 and 3 but not in view 2.
                        If Not IsDBNull(mds.Tables(0).Rows(J).Item("CheckOk")) Then
                            If mds.Tables(0).Rows(J).Item("CheckOk") > 0 Then
                                p_blnIsReal = True
                            End If
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(J).Item("PayFor_Value")) Then
                            p_dblTotalValue = mds.Tables(0).Rows(J).Item("PayFor_Value")
                        End If

                        p_blnShow = True
                        If p_intViewType = 1 Then
                            If p_blnIsReal Then
                                p_blnShow = False
                            End If
                        ElseIf p_intViewType = 2 Then
                            If p_blnIsReal = False Then
                                p_blnShow = False
                            End If
                        ElseIf p_intViewType = 3 Then
                            If p_blnIsReal Then
                                p_blnShow = False
                            End If
                            If p_dblTotalValue = 0 Then
                                p_blnShow = False
                            End If
                        End If

                        If p_blnShow Then
                            lvwItem = New ListViewItem

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("TradeTime")) Then
                                p_dtmStartTime = mds.Tables(0).Rows(J).Item("TradeTime")
                                ' Mid from position 3 drops the first two digits of the year. The
                                ' cell text becomes a yy-MM-dd HH:mm:ss string, and a NULL time
                                ' shows as a single space.
                                lvwItem.Text = Mid(p_dtmStartTime.ToString("yyyy-MM-dd HH:mm:ss"), 3)
                            Else
                                lvwItem.Text = " "
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Room_No")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Room_No")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_Name")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Name")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            ' Column 3 shows Item_Value and adds it to the item total. A zero
                            ' value is still summed but is shown as a blank cell.
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_Value")) Then
                                p_dblTotalHostValue = mds.Tables(0).Rows(J).Item("Item_Value")
                                p_dblItemFee = p_dblItemFee + p_dblTotalHostValue

                                If p_dblTotalHostValue = 0 Then
                                    lvwItem.SubItems.Add(" ")
                                Else
                                    lvwItem.SubItems.Add(Trim(p_dblTotalHostValue.ToString))
                                End If
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            ' Column 4 shows PayFor_Value and adds it to the payment total.
                            ' p_dblTotalHostValue is reused here and then decides whether column 5
                            ' is filled.
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("PayFor_Value")) Then
                                p_dblTotalHostValue = mds.Tables(0).Rows(J).Item("PayFor_Value")
                                p_dblHostFee = p_dblHostFee + p_dblTotalHostValue

                                If p_dblTotalHostValue = 0 Then
                                    lvwItem.SubItems.Add(" ")
                                Else
                                    lvwItem.SubItems.Add(Trim(p_dblTotalHostValue.ToString))
                                End If
                            Else
                                ' The reset matters because p_dblTotalHostValue still holds this
                                ' row's Item_Value. Without it, a row with a NULL payment but a
                                ' nonzero item value would show its PayFor_Type.
                                p_dblTotalHostValue = 0
                                lvwItem.SubItems.Add(" ")
                            End If
                            ' The payment type in column 5 is shown only when the payment is
                            ' nonzero. This keeps charge-only rows from showing a type that
                            ' belongs to no payment.
                            If p_dblTotalHostValue = 0 Then
                                lvwItem.SubItems.Add(" ")
                            Else
                                If Not IsDBNull(mds.Tables(0).Rows(J).Item("PayFor_Type")) Then
                                    lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("PayFor_Type")))
                                Else
                                    lvwItem.SubItems.Add(" ")
                                End If
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_State")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_State")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("TradeUser")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("TradeUser")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            ' p_strBillNo is reused here as the text of the VIP column. The column
                            ' shows "√" when VIP_Flag is above zero, and "X" when the flag is
                            ' zero, negative or NULL.
                            p_strBillNo = "X"
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("VIP_Flag")) Then
                                If mds.Tables(0).Rows(J).Item("VIP_Flag") > 0 Then
                                    p_strBillNo = "√"
                                End If
                            End If
                            lvwItem.SubItems.Add(p_strBillNo)

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Remarks")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Remarks")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            ' Row keys kept in Tag values for later handlers: the item gets
                            ' ListNo, with "0" when it is NULL. SubItems 1 to 4 get Item_Type,
                            ' StrikeListNo, MBillNo and RoomBar, with an empty string when NULL.
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("ListNo")) Then
                                lvwItem.Tag = Trim(mds.Tables(0).Rows(J).Item("ListNo").ToString)
                            Else
                                lvwItem.Tag = "0"
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_Type")) Then
                                lvwItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(J).Item("Item_Type"))
                            Else
                                lvwItem.SubItems(1).Tag = ""
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("StrikeListNo")) Then
                                p_strBillNo = Trim(mds.Tables(0).Rows(J).Item("StrikeListNo").ToString)
                            Else
                                p_strBillNo = ""
                            End If
                            lvwItem.SubItems(2).Tag = p_strBillNo

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("MBillNo")) Then
                                lvwItem.SubItems(3).Tag = Trim(mds.Tables(0).Rows(J).Item("MBillNo"))
                            Else
                                lvwItem.SubItems(3).Tag = ""
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("RoomBar")) Then
                                lvwItem.SubItems(4).Tag = Trim(mds.Tables(0).Rows(J).Item("RoomBar"))
                            Else
                                lvwItem.SubItems(4).Tag = ""
                            End If

                            ' A trimmed StrikeListNo longer than one character paints the whole
                            ' row DarkKhaki. A single-character value such as "0" counts as not
                            ' struck; then only columns 3 and 4 turn cyan, which needs
                            ' UseItemStyleForSubItems set to False.
                            If Trim(lvwItem.SubItems(2).Tag).Length > 1 Then
                                lvwItem.BackColor = Color.DarkKhaki
                                lvwItem.UseItemStyleForSubItems = True
                            Else
                                lvwItem.SubItems(3).BackColor = Color.Cyan
                                lvwItem.SubItems(4).BackColor = Color.Cyan
                                lvwItem.UseItemStyleForSubItems = False
                            End If

                            p_lstTemp.Items.Add(lvwItem)
                        End If
                    Next J
                End If
                ' The total row is added only when at least one data row was shown. Its cells are
                ' "合计:", two blanks, the item total, the payment total, the label "客账余额" and
                ' payment minus items, each rounded to 2 places. For example, items 100 and 50.5
                ' against a payment of 200 give 150.5, 200 and 49.5.
                If p_lstTemp.Items.Count > 0 Then
                    lvwItem = New ListViewItem
                    lvwItem.Text = "合计:"
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(Trim((Math.Round(p_dblItemFee, 2).ToString)))
                    lvwItem.SubItems.Add(Trim((Math.Round(p_dblHostFee, 2).ToString)))
                    lvwItem.SubItems.Add("客账余额")
                    lvwItem.SubItems.Add(Trim((Math.Round(p_dblHostFee - p_dblItemFee, 2).ToString)))
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.BackColor = Color.Cyan
                    lvwItem.UseItemStyleForSubItems = True
                    p_lstTemp.Items.Add(lvwItem)
                End If

            End If
        End If
        ' Restores the saved position only if it still exists. When the list shrank below it,
        ' nothing is selected.
        If p_lstTemp.Items.Count > p_intSelIndex Then
            p_lstTemp.Items(p_intSelIndex).Selected = True
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub
    '  客账查询（以主账户为主）
    Private Sub RefreshConsumeListYJZ()
        ' Errors are handled as in RefreshConsumeList: the error is cleared, and ListViewT2 keeps
        ' whatever was added before the failure.
        On Error GoTo err_

        Dim j As Integer
        Dim p_strMAccountNo As String
        Dim p_dtmStartTime As Date
        Dim p_blnShow As Boolean
        Dim p_blnIsReal As Boolean

        Dim p_dblItemFee As Double  'Total fee Of Item
        Dim p_dblHostFee As Double  'Total fee of host

        Dim p_dblTotalValue As Double 'Uniform variable storage amount
        Dim p_dblTotalHostValue As Double

        Dim p_lstTemp As ListView
        Dim p_intSelIndex As Integer
        Dim lvwItem As ListViewItem
        Dim K As Integer
        Dim p_strBillNo As String
        Dim p_strLastBillNo As String
        Dim p_clrBack As System.Drawing.Color
        Dim p_strSelAccountNo As String

        ' The account filter key is the Tag of the row selected in ListView1. It falls back to "0"
        ' when nothing is selected or the Tag is empty or not numeric, because the value is put
        ' into the SQL text unquoted after BListNo=.
        p_strSelAccountNo = "0"
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                p_strSelAccountNo = Trim(ListView1.SelectedItems(0).Tag)
            End If
        End If
        If p_strSelAccountNo.Length = 0 Then p_strSelAccountNo = "0"
        If Not IsNumeric(p_strSelAccountNo) Then p_strSelAccountNo = "0"

        Dim p_strSelDate As String
        p_strSelDate = ""
        ' A day filter is read only while ToolDay is visible and a ListViewD row is selected. The
        ' "所有日期" entry is turned into an empty string, which means no day limit.
        If ToolDay.Visible = True Then
            If ListViewD.Items.Count > 0 Then
                If ListViewD.SelectedItems.Count > 0 Then
                    p_strSelDate = Trim(ListViewD.SelectedItems(0).Text)
                End If
            End If
        End If
        If p_strSelDate = "所有日期" Then p_strSelDate = ""

        ' The query loads only rows of m_strOrderNo with CheckOk above zero. Quotes in the order
        ' number and date are doubled before they are joined into the SQL text.
        sqlstr = "SELECT ListNo,TradeTime,TradeUser,Item_Name,Item_Value,PayFor_Value,PayFor_Type,Item_State,Room_No,Remarks,VIP_Flag,CheckOk,Item_Type"
        sqlstr = sqlstr & ",StrikeListNo,MBillNo,RoomBar FROM TR_Consume_List WHERE Order_No='" & Replace(m_strOrderNo, "'", "''") & "' And CheckOk>0"
        ' A date text of at least 10 characters, such as a yyyy-MM-dd value, adds a range from the
        ' start of that day to 23:59:59 on it. Shorter text adds no date condition.
        If p_strSelDate.Length > 9 Then
            sqlstr = sqlstr & " And TradeTime>='" & Replace(p_strSelDate, "'", "''") & "' And TradeTime<='" & Replace(p_strSelDate, "'", "''") & " 23:59:59'"
        End If

        If CheckBox1.Checked Then
            sqlstr = sqlstr & " AND BListNo=" & p_strSelAccountNo
        End If
        ' Sorting by MBillNo first puts rows of the same bill next to each other, which the color
        ' banding below needs. Within one bill, rows run in time order.
        sqlstr = sqlstr & " ORDER BY MBillNo,TradeTime ASC"

        ' The result replaces the form-level mds. Any later RefreshConsumeList call reads this
        ' narrowed set until mds is loaded again.
        mds = GetDateSet(sqlstr, True, False)

        ' This method always fills ListViewT2, with the same columns, Tag layout and total row as
        ' view 2 of RefreshConsumeList.
        p_lstTemp = ListViewT2
        p_intSelIndex = 0
        If p_lstTemp.SelectedItems.Count > 0 Then
            p_intSelIndex = p_lstTemp.SelectedItems(0).Index
        End If
        p_lstTemp.Items.Clear()

        ' Banding state: the row color switches between White and WhiteSmoke each time MBillNo
        ' changes. It starts at White with no previous bill.
        p_strLastBillNo = ""
        p_clrBack = Color.White

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                K = mds.Tables(0).Rows.Count
                If K > 0 Then
                    K = K - 1
                    For J = 0 To K
                        p_blnIsReal = False : p_dblTotalValue = 0

                        If Not IsDBNull(mds.Tables(0).Rows(J).Item("CheckOk")) Then
                            If mds.Tables(0).Rows(J).Item("CheckOk") > 0 Then
                                p_blnIsReal = True
                            End If
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(J).Item("PayFor_Value")) Then
                            p_dblTotalValue = mds.Tables(0).Rows(J).Item("PayFor_Value")
                        End If

                        p_blnShow = True
                        ' Keeps only rows with CheckOk above zero, the same rule that the query
                        ' applies.
                        If p_blnIsReal = False Then
                            p_blnShow = False
                        End If

                        If p_blnShow Then
                            lvwItem = New ListViewItem

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("TradeTime")) Then
                                p_dtmStartTime = mds.Tables(0).Rows(J).Item("TradeTime")
                                lvwItem.Text = Mid(p_dtmStartTime.ToString("yyyy-MM-dd HH:mm:ss"), 3)
                            Else
                                lvwItem.Text = " "
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Room_No")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Room_No")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_Name")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Name")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_Value")) Then
                                p_dblTotalHostValue = mds.Tables(0).Rows(J).Item("Item_Value")
                                p_dblItemFee = p_dblItemFee + p_dblTotalHostValue

                                If p_dblTotalHostValue = 0 Then
                                    lvwItem.SubItems.Add(" ")
                                Else
                                    lvwItem.SubItems.Add(Trim(p_dblTotalHostValue.ToString))
                                End If
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("PayFor_Value")) Then
                                p_dblTotalHostValue = mds.Tables(0).Rows(J).Item("PayFor_Value")
                                p_dblHostFee = p_dblHostFee + p_dblTotalHostValue

                                If p_dblTotalHostValue = 0 Then
                                    lvwItem.SubItems.Add(" ")
                                Else
                                    lvwItem.SubItems.Add(Trim(p_dblTotalHostValue.ToString))
                                End If
                            Else
                                p_dblTotalHostValue = 0
                                lvwItem.SubItems.Add(" ")
                            End If
                            If p_dblTotalHostValue = 0 Then
                                lvwItem.SubItems.Add(" ")
                            Else
                                If Not IsDBNull(mds.Tables(0).Rows(J).Item("PayFor_Type")) Then
                                    lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("PayFor_Type")))
                                Else
                                    lvwItem.SubItems.Add(" ")
                                End If
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_State")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_State")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("TradeUser")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("TradeUser")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            p_strBillNo = "X"
                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("VIP_Flag")) Then
                                If mds.Tables(0).Rows(J).Item("VIP_Flag") > 0 Then
                                    p_strBillNo = "√"
                                End If
                            End If
                            lvwItem.SubItems.Add(p_strBillNo)

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Remarks")) Then
                                lvwItem.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Remarks")))
                            Else
                                lvwItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("ListNo")) Then
                                lvwItem.Tag = Trim(mds.Tables(0).Rows(J).Item("ListNo").ToString)
                            Else
                                lvwItem.Tag = "0"
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("Item_Type")) Then
                                lvwItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(J).Item("Item_Type"))
                            Else
                                lvwItem.SubItems(1).Tag = ""
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("StrikeListNo")) Then
                                p_strBillNo = Trim(mds.Tables(0).Rows(J).Item("StrikeListNo").ToString)
                            Else
                                p_strBillNo = ""
                            End If
                            lvwItem.SubItems(2).Tag = p_strBillNo

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("MBillNo")) Then
                                p_strBillNo = Trim(mds.Tables(0).Rows(J).Item("MBillNo"))
                                lvwItem.SubItems(3).Tag = p_strBillNo
                            Else
                                p_strBillNo = ""
                                lvwItem.SubItems(3).Tag = ""
                            End If

                            ' A change of bill flips the color only when the previous bill number
                            ' was not empty. For bills A, A, B, C the colors are White, White,
                            ' WhiteSmoke, White. Rows with an empty MBillNo, then bill B, stay
                            ' White, because the change away from an empty number does not flip.
                            If p_strLastBillNo <> p_strBillNo Then
                                If p_strLastBillNo.Length > 0 Then
                                    If p_clrBack = Color.White Then
                                        p_clrBack = Color.WhiteSmoke
                                    Else
                                        p_clrBack = Color.White
                                    End If
                                End If
                                p_strLastBillNo = p_strBillNo
                            End If
                            lvwItem.BackColor = p_clrBack
                            lvwItem.UseItemStyleForSubItems = True

                            If Not IsDBNull(mds.Tables(0).Rows(J).Item("RoomBar")) Then
                                lvwItem.SubItems(4).Tag = Trim(mds.Tables(0).Rows(J).Item("RoomBar"))
                            Else
                                lvwItem.SubItems(4).Tag = ""
                            End If

                            ' A struck row, meaning a trimmed StrikeListNo longer than one
                            ' character, keeps its band color but turns columns 2 to 4 DarkKhaki.
                            ' Per-cell colors apply only after UseItemStyleForSubItems is set to
                            ' False.
                            If Trim(lvwItem.SubItems(2).Tag).Length > 1 Then
                                lvwItem.SubItems(1).BackColor = p_clrBack
                                lvwItem.SubItems(2).BackColor = Color.DarkKhaki
                                lvwItem.SubItems(3).BackColor = Color.DarkKhaki
                                lvwItem.SubItems(4).BackColor = Color.DarkKhaki
                                lvwItem.SubItems(5).BackColor = p_clrBack
                                lvwItem.SubItems(6).BackColor = p_clrBack
                                lvwItem.SubItems(7).BackColor = p_clrBack
                                lvwItem.SubItems(8).BackColor = p_clrBack
                                lvwItem.SubItems(9).BackColor = p_clrBack
                                lvwItem.UseItemStyleForSubItems = False
                            End If

                            p_lstTemp.Items.Add(lvwItem)
                        End If
                    Next J
                End If
                If p_lstTemp.Items.Count > 0 Then
                    lvwItem = New ListViewItem
                    lvwItem.Text = "合计:"
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(Trim((Math.Round(p_dblItemFee, 2).ToString)))
                    lvwItem.SubItems.Add(Trim((Math.Round(p_dblHostFee, 2).ToString)))
                    lvwItem.SubItems.Add("客账余额")
                    lvwItem.SubItems.Add(Trim((Math.Round(p_dblHostFee - p_dblItemFee, 2).ToString)))
                    lvwItem.SubItems.Add(" ")
                    lvwItem.SubItems.Add(" ")
                    lvwItem.BackColor = Color.Cyan
                    lvwItem.UseItemStyleForSubItems = True
                    p_lstTemp.Items.Add(lvwItem)
                End If
            End If
        End If
        ' Same reselection by saved position as in RefreshConsumeList.
        If p_lstTemp.Items.Count > p_intSelIndex Then
            p_lstTemp.Items(p_intSelIndex).Selected = True
        End If

        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub CheckBox1_Click(sender As Object, e As EventArgs) Handles CheckBox1.Click
        ' While m_blnIsFristRefresh is True, toggling the account filter changes only the check
        ' state and no reload runs.
        If m_blnIsFristRefresh = False Then
            RefershConsumeMain()
        End If
    End Sub

    Private Sub ButtonItem3_Click(sender As Object, e As EventArgs) Handles ButtonItem3.Click
        ' Opens the dropdown of ButtonItem3, whose sub-items ButtonSub1 to ButtonSub5 follow.
        ButtonItem3.Expanded = True
    End Sub

    Private Sub ButtonSub1_Click(sender As Object, e As EventArgs) Handles ButtonSub1.Click
        ' Each sub-button stores its choice, "0" to "4", in ButtonItem3.Tag before calling
        ' RefershConsumeMain. The Tag is set even while m_blnIsFristRefresh blocks the reload.
        ButtonItem3.Tag = "0"
        If m_blnIsFristRefresh = False Then
            RefershConsumeMain()
        End If
    End Sub

    Private Sub ButtonSub2_Click(sender As Object, e As EventArgs) Handles ButtonSub2.Click
        ButtonItem3.Tag = "1"
        If m_blnIsFristRefresh = False Then
            RefershConsumeMain()
        End If
    End Sub

    Private Sub ButtonSub3_Click(sender As Object, e As EventArgs) Handles ButtonSub3.Click
        ButtonItem3.Tag = "2"
        If m_blnIsFristRefresh = False Then
            RefershConsumeMain()
        End If
    End Sub

    Private Sub ButtonSub4_Click(sender As Object, e As EventArgs) Handles ButtonSub4.Click
        ButtonItem3.Tag = "3"
        If m_blnIsFristRefresh = False Then
            RefershConsumeMain()
        End If
    End Sub

    Private Sub ButtonSub5_Click(sender As Object, e As EventArgs) Handles ButtonSub5.Click
        ButtonItem3.Tag = "4"
        If m_blnIsFristRefresh = False Then
            RefershConsumeMain()
        End If
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        On Error GoTo err_
        ' Column 5 of the selected ListView1 row decides which button shows. When it reads "退房",
        ' ButtonR5 replaces ButtonR1; any other text shows ButtonR1 instead.
        If ListView1.SelectedItems.Count > 0 Then
            If Trim(ListView1.SelectedItems(0).SubItems(5).Text) = "退房" Then
                ButtonR1.Visible = False
                ButtonR5.Visible = True
            Else
                ButtonR1.Visible = True
                ButtonR5.Visible = False
            End If
        End If

        ' A reload follows a selection only when CheckBox1 is checked, because only then does the
        ' query depend on the account selected in ListView1.
        If m_blnIsFristRefresh Then Exit Sub
        If CheckBox1.Checked = False Then Exit Sub
        If ListView1.SelectedItems.Count > 0 Then
            RefershConsumeMain()
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ButtonSelA_Click(sender As Object, e As EventArgs) Handles ButtonSelA.Click
        On Error GoTo OuputPassword_Error
        Dim p_lstData As ListView
        Dim p_intIndex As Integer

        ' Tab indexes map to lists in this order: 0 to ListViewT1, 1 to ListViewT2, 2 to
        ' ListViewT5, 3 to ListViewT3 and 4 to ListViewT0. Any other index does nothing.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                p_lstData = ListViewT1
            Case 1
                p_lstData = ListViewT2
            Case 2
                p_lstData = ListViewT5
            Case 3
                p_lstData = ListViewT3
            Case 4
                p_lstData = ListViewT0
            Case Else
                Exit Sub
        End Select

        If p_lstData.Items.Count > 0 Then
            ' Stops before the last row, which the refresh methods fill with the total row. With
            ' only one row in the list, the loop runs from 0 to -1 and checks nothing.
            For p_intIndex = 0 To p_lstData.Items.Count - 2
                If p_lstData.Items(p_intIndex).Checked = False Then
                    p_lstData.Items(p_intIndex).Checked = True
                End If
            Next
        End If

        Exit Sub
OuputPassword_Error:
        Err.Clear()
    End Sub

End Class
