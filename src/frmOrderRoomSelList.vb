Imports DevComponents.DotNetBar
''' <summary>
''' A picker dialog that lists order rooms and order-level rows for the current chain from the
''' database, and hands the chosen row back through its public fields. Load clears those fields and
''' fills the list. Button2, Enter, F1 or a double-click copies the selected row into the fields,
''' sets m_blnUpdateFlag and closes. Escape or Button1 closes without setting the flag, so the
''' caller should read the fields only when m_blnUpdateFlag is True. m_blnOnlySitedFlag must be set
''' before the form loads, because the first refresh reads it to choose the query.
''' </summary>
Public Class frmOrderRoomSelList

    ''' <summary>
    ''' Becomes True only in Button2_Click after a row is copied out. Load sets it back to False
    ''' after the first refresh.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strSelOrderNo As String
    Public m_strSelRoomNo As String
    ''' <summary>
    ''' Holds the selected row's ListNo, taken from the item Tag. It stays "0" when nothing is
    ''' chosen, and order-level rows also carry ListNo 0.
    ''' </summary>
    Public m_strSelBListNo As String
    Public m_strSelCustomName As String

    ''' <summary>
    ''' When True, the refresh lists only room rows with bill state 2 and leaves out the UNION of
    ''' order-level rows.
    ''' </summary>
    Public m_blnOnlySitedFlag As Boolean

    ''' <summary>
    ''' Closing here leaves m_blnUpdateFlag False, so the caller treats it as a cancel.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' An empty list makes the button do nothing. The Enabled check and the disable just after
        ' it stop a second keyboard or double-click call from copying the row twice while the form
        ' closes.
        If ListView1.Items.Count > 0 Then
            If Button2.Enabled = False Then
                Exit Sub
            End If
            Button2.Enabled = False
            If ListView1.SelectedItems.Count > 0 Then
                m_strSelOrderNo = Trim(ListView1.SelectedItems(0).Text)
                ' Subitem 1 is the room column and subitem 2 the name column, following the order
                ' in which RefreshOrderRoomList adds subitems.
                m_strSelRoomNo = Trim(ListView1.SelectedItems(0).SubItems.Item(1).Text)
                m_strSelCustomName = Trim(ListView1.SelectedItems(0).SubItems.Item(2).Text)
                m_strSelBListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
                m_blnUpdateFlag = True
                Me.Close()
            Else
                ' Re-enabled only when nothing was selected. After a successful pick the form
                ' closes with the button still disabled.
                Button2.Enabled = True
            End If
        End If

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call RefreshOrderRoomList()
    End Sub

    Private Sub frmOrderRoomSelList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
On Error GoTo ErrorHand
        ' Escape acts as cancel. F1 acts as confirm, but only while Button2 is enabled.
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        Else
            If e.KeyCode = Keys.F1 Then
                If Button2.Enabled Then
                    Call Button2_Click(sender, e)
                End If

            End If
        End If

        Exit Sub
' Any error in the key handling is cleared and ignored.
ErrorHand:
        Err.Clear()

    End Sub

    Private Sub frmOrderRoomSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
On Error GoTo ErrorHand

        TextBox1.Text = ""
        m_strSelOrderNo = ""
        m_strSelRoomNo = ""
        m_strSelCustomName = ""
        ' "0" matches the Tag default given to rows whose ListNo is null.
        m_strSelBListNo = "0"

        Call RefreshOrderRoomList()

        m_blnUpdateFlag = False
        Exit Sub
ErrorHand:
        Err.Clear()

    End Sub

    Private Sub RefreshOrderRoomList()
On Error GoTo ErrorHand

        Dim PreSelIndex As Integer
        Dim i, j As Integer
        Dim strTemp As String
        Dim dateTemp As DateTime

        ' The current selection index is remembered so the same position is reselected after the
        ' reload. It defaults to 0, so the first row is selected on the first load.
        PreSelIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            PreSelIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        Dim aListItem As ListViewItem
        Dim RowNo As Integer
        Dim strSelect As String
        Dim blnMRID As Integer

        ' Each single quote is doubled so the typed text stays inside the SQL string literals it
        ' is spliced into.
        strSelect = Replace(Trim(TextBox1.Text), "'", "''")

        If m_blnOnlySitedFlag Then
            sqlstr = "SELECT 1 AS MRID,a.Order_No AS OrderNo,a.Room_No AS RoomNo,a.ListNo,a.Man_Name,b.Custom_Type,a.SelectRoomTime,a.Room_BillState,b.SelRoomState"
            sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.TempFlag=0 AND (b.Order_State=0 OR b.Order_State=1)"
            sqlstr = sqlstr & " AND (a.Room_BillState=2) AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            ' The search text must equal the order number, room number or customer type exactly,
            ' but may match any part of the guest name.
            If Len(strSelect) > 0 Then
                sqlstr = sqlstr & " AND (a.Order_No='" & strSelect & "' OR a.Room_No='" & strSelect & "' OR a.Man_Name LIKE '%" & strSelect & "%' OR b.Custom_Type='" & strSelect & "')"
            End If

        Else
            sqlstr = "SELECT 1 AS MRID,a.Order_No AS OrderNo,a.Room_No AS RoomNo,a.ListNo,a.Man_Name,b.Custom_Type,a.SelectRoomTime,a.Room_BillState,b.SelRoomState"
            sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.TempFlag=0 AND (b.Order_State=0 OR b.Order_State=1)"
            ' Unlike the branch above, rows with bill state 3 are also kept.
            sqlstr = sqlstr & " AND (a.Room_BillState=2 OR a.Room_BillState=3) AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            If Len(strSelect) > 0 Then
                sqlstr = sqlstr & " AND (a.Order_No='" & strSelect & "' OR a.Room_No='" & strSelect & "' OR a.Man_Name LIKE '%" & strSelect & "%' OR b.Custom_Type='" & strSelect & "')"
            End If

            ' The UNION adds one row per order with TempFlag=1. These rows get MRID 2, a fixed
            ' room label and ListNo 0. This half of the query has no Chain_No condition.
            sqlstr = sqlstr & " UNION SELECT 2 AS MRID,Order_No AS OrderNo,'主单' AS RoomNo,0 AS ListNo,Custom_Name AS Man_Name,Custom_Type,CheckInTime AS SelectRoomTime,0 AS Room_BillState,SelRoomState"
            sqlstr = sqlstr & " FROM TR_Order_Inform b WHERE TempFlag=1 AND (Order_State=0 OR Order_State=1)"
            If Len(strSelect) > 0 Then
                sqlstr = sqlstr & " AND (Order_No='" & strSelect & "' OR Custom_Name LIKE '%" & strSelect & "%' OR Custom_Type='" & strSelect & "')"
            End If

        End If
        ' Sorting by MRID puts all room rows (1) before all order-level rows (2), then sorts by
        ' order and room number.
        sqlstr = sqlstr & " ORDER BY MRID,OrderNo,RoomNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                RowNo = mds.Tables(0).Rows.Count
                If RowNo > 0 Then
                    ' Converts the row count into the last index for the For loop. For example, 4
                    ' rows give i from 0 to 3.
                    RowNo = RowNo - 1
                    For i = 0 To RowNo
                        aListItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MRID")) Then
                            blnMRID = CInt(mds.Tables(0).Rows(i).Item("MRID"))
                        Else
                            blnMRID = 0
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("OrderNo")) Then
                            aListItem.Text = Trim(CType(mds.Tables(0).Rows(i).Item("OrderNo"), String))
                        Else
                            ' A null value becomes a single space, so every column still gets a
                            ' subitem and the subitem indices stay fixed.
                            aListItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RoomNo")) Then
                            aListItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(i).Item("RoomNo"), String)))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Man_Name")) Then
                            aListItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(i).Item("Man_Name"), String)))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) Then
                            aListItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(i).Item("Custom_Type"), String)))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelectRoomTime")) Then
                            dateTemp = CDate(mds.Tables(0).Rows(i).Item("SelectRoomTime"))
                            aListItem.SubItems.Add(dateTemp.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            aListItem.SubItems.Add(" ")
                        End If

                        ' strSelect is reused here as the text for a status column. This is safe
                        ' to do because the query has already been built.
                        strSelect = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_BillState")) Then
                            ' Bill state 2 and 3 map to their labels and any other value shows
                            ' "---". Order-level rows always carry 0, so they show "---".
                            Select Case mds.Tables(0).Rows(i).Item("Room_BillState")
                                Case 2
                                    strSelect = "入住"
                                Case 3
                                    strSelect = "退房"
                                Case Else
                                    strSelect = "---"
                            End Select
                        End If
                        aListItem.SubItems.Add(strSelect)
                        strSelect = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SelRoomState")) Then
                            ' SelRoomState values other than 0, 1 and 2 leave the column as a
                            ' single space.
                            Select Case mds.Tables(0).Rows(i).Item("SelRoomState")
                                Case 0
                                    strSelect = "未选房"
                                Case 1
                                    strSelect = "已选房"
                                Case 2
                                    strSelect = "已离店"
                            End Select
                        End If
                        aListItem.SubItems.Add(strSelect)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            aListItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            aListItem.Tag = "0"
                        End If

                        ' Subitem 5 is the bill-state column (text, room, name, type, time, bill
                        ' state). Room rows not in state 2 take PictureB2's colour, and all
                        ' order-level rows take PictureB3's colour. UseItemStyleForSubItems
                        ' spreads that colour across the whole row.
                        If blnMRID = 1 Then
                            If Trim(aListItem.SubItems.Item(5).Text) <> "入住" Then
                                aListItem.BackColor = PictureB2.BackColor
                                aListItem.UseItemStyleForSubItems = True
                            End If
                        ElseIf blnMRID = 2 Then
                            aListItem.BackColor = PictureB3.BackColor
                            aListItem.UseItemStyleForSubItems = True
                        End If
                        ListView1.Items.Add(aListItem)
                    Next
                End If
            End If
            ' The shared dataset is emptied after each fill so the next query starts clean.
            mds.Clear()
        End If

        ' The old index is reselected only if it still exists. For example, a previous index of 5
        ' with 3 rows now listed leaves nothing selected.
        If ListView1.Items.Count > PreSelIndex Then
            ListView1.Items(PreSelIndex).Selected = True
        End If

        Exit Sub
' Errors are swallowed here, which can leave the list only partly filled.
ErrorHand:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown

        ' Enter reruns the search with the current text. Down moves focus into the list, but only
        ' when it has rows.
        If e.KeyCode = Keys.Enter Then
            Call RefreshOrderRoomList()
        ElseIf e.KeyCode = Keys.Down Then
            If ListView1.Items.Count > 0 Then
                ListView1.Focus()
            End If
        End If

    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click confirms through the same guarded path as Button2.
        If Button2.Enabled Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button2.Enabled Then
                Call Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Up Then
            ' Pressing Up on the first row sends focus back to the search box, which pairs with
            ' Down in TextBox1_KeyDown.
            If ListView1.SelectedItems.Count > 0 AndAlso ListView1.SelectedItems(0).Index = 0 Then
                TextBox1.Focus()
            End If
        End If
    End Sub

End Class
