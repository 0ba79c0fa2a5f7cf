' Searches the current chain's guest room-list records by name, ID number or phone, and lets the
' operator open the matching booking or check-in for editing. Text typed into TextBoxX1, or an ID
' number returned by frmManIDReader, goes to ButtonX1_Click. That method builds a SQL query in the
' shared sqlstr, loads it into the shared mds through GetDateSet, and fills ListView2 with one row
' per record. Each row keeps the record's ListNo in its Tag and a state label in its seventh
' column. ButtonX4_Click, also reached by double-clicking the list, reads those columns back by
' position and picks the edit screen from the label, so the column order written by the search and
' read by the edit must stay in step.
Imports System.Data.SqlClient


Public Class frmOrderFindMan


    Private Sub frmOrderFindMan_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the form and F1 starts the ID reader, each only while its button is
        ' enabled, so a disabled action cannot be reached from the keyboard. Any error is cleared
        ' and the key is ignored.
        On Error GoTo ErrorHandler
        If e.KeyCode = Keys.Escape Then 'Escape键
            If ButtonX3.Enabled Then
                ButtonX3_Click(sender, e)
            End If

        ElseIf e.KeyCode = Keys.F1 Then
            If ButtonX2.Enabled Then
                ButtonX2_Click(sender, e)
            End If

        End If

ExitSub:
        Exit Sub
ErrorHandler:
        Err.Clear()
        Resume ExitSub
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Shows frmManIDReader modally. Only when the reader sets m_blnUpdateFlag is its m_strManIDNo
    ''' copied into the search box and a search run, so closing the reader without a result leaves
    ''' the box unchanged.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrorHandler

        Dim blnResult As Boolean
        Dim dlg As frmManIDReader
        blnResult = False

        dlg = New frmManIDReader
        dlg.ShowDialog(Me)
        If dlg.m_blnUpdateFlag Then
            TextBoxX1.Text = dlg.m_strManIDNo
            Call ButtonX1_Click(sender, e)
        End If

        dlg.Dispose()
        dlg = Nothing

ExitSub:
        Exit Sub
ErrorHandler:
        Err.Clear()
        Resume ExitSub
    End Sub

    ''' <summary>
    ''' Fills ListView2 with at most 30 matching room-list rows, newest ListNo first. On any error
    ''' the error is cleared and the sub exits, leaving whatever rows were already added.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Dim strFind As String
        Dim dTime As Date
        Dim nState As Integer
        Dim lngCount As Long, lngI As Long
        Dim item As ListViewItem
        On Error GoTo ErrorHandler
        strFind = Trim(TextBoxX1.Text)

        '最少输入2个字符
        If strFind.Length < 2 Then Exit Sub
        ' Single quotes are doubled because the text is joined into a SQL string literal; the
        ' chain number below gets the same treatment.
        strFind = Replace(strFind, "'", "''")
        ' The list is cleared only after the length check, so an entry shorter than two characters
        ' keeps the previous results on screen.
        ListView2.Items.Clear()
        sqlstr = "SELECT TOP 30 a.ListNo,a.Man_Name,a.Man_Sex,a.Man_NameA,a.Man_NameB,a.Order_No,a.Room_No," _
                & "a.Room_BillState,a.SelectRoomTime,a.Cancel_Date"
        ' Joins each room-list row to its order, limited to the current chain and excluding orders
        ' whose Order_State is 2.
        sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No And b.Chain_No='" _
                & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And b.Order_State<>2"

        ' Name and ID columns match the text anywhere, while the phone columns below match only as
        ' a prefix: entering 138 finds a phone that starts with 138, but a name or ID containing
        ' 138 at any position.
        sqlstr = sqlstr & " And (a.Man_Name LIKE '%" & strFind _
                & "%' OR a.Man_NameA LIKE '%" & strFind _
                & "%' OR a.Man_NameB LIKE '%" & strFind _
                & "%' OR a.Man_IDNo LIKE '%" & strFind _
                & "%' OR a.Man_IDNoA LIKE '%" & strFind _
                & "%' OR a.Man_IDNoB LIKE '%" & strFind _
                & "%'"

        sqlstr = sqlstr & " OR a.Man_TelNo LIKE '" & strFind _
                & "%' OR a.Man_TelNoA LIKE '" & strFind _
                & "%' OR a.Man_TelNoB LIKE '" & strFind _
                & "%') ORDER BY a.ListNo DESC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' Count becomes the last index so the loop covers rows 0 to Count-1.
                    lngCount = lngCount - 1
                    For lngI = 0 To lngCount
                        ' Columns are added in a fixed order: name, sex, name A, name B, order
                        ' number, room number, state label, select-room time, cancel date.
                        ' ButtonX4_Click reads indexes 4, 5 and 6 of this order. Null fields
                        ' become a single space so every row keeps all columns.
                        item = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Man_Name")) Then
                            strFind = Trim(mds.Tables(0).Rows(lngI).Item("Man_Name"))
                            ' Names are passed through CreateGuestInformPSW with mode 0 before
                            ' display, and only the returned value is shown.
                            strFind = main_ParamList.CreateGuestInformPSW(0, strFind)
                            item.Text = strFind
                        Else
                            item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Man_Sex")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Man_Sex")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Man_NameA")) Then
                            strFind = Trim(mds.Tables(0).Rows(lngI).Item("Man_NameA"))
                            strFind = main_ParamList.CreateGuestInformPSW(0, strFind)
                            item.SubItems.Add(strFind)
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Man_NameB")) Then
                            strFind = Trim(mds.Tables(0).Rows(lngI).Item("Man_NameB"))
                            strFind = main_ParamList.CreateGuestInformPSW(0, strFind)
                            item.SubItems.Add(strFind)
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Order_No")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Order_No")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_No")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(lngI).Item("Room_No")))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Room_BillState")) Then
                            ' A null state is treated as 0.
                            nState = mds.Tables(0).Rows(lngI).Item("Room_BillState")
                        Else
                            nState = 0
                        End If
                        ' States 0 and 1 both show the booking label, 2 the check-in label, 3
                        ' check-out, 4 cancelled, and anything else a blank. ButtonX4_Click
                        ' compares against these exact strings.
                        Select Case nState
                            Case 0
                                strFind = "预订"
                            Case 1
                                strFind = "预订"
                            Case 2
                                strFind = "入住"
                            Case 3
                                strFind = "退房"
                            Case 4
                                strFind = "取消"
                            Case Else
                                strFind = " "
                        End Select
                        item.SubItems.Add(strFind)

                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("SelectRoomTime")) Then
                            dTime = mds.Tables(0).Rows(lngI).Item("SelectRoomTime")
                            item.SubItems.Add(dTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("Cancel_Date")) Then
                            dTime = mds.Tables(0).Rows(lngI).Item("Cancel_Date")
                            item.SubItems.Add(dTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        ' The Tag carries ListNo as text, or "0" when it is null, and is passed on
                        ' as the list number when a check-in is opened.
                        If Not IsDBNull(mds.Tables(0).Rows(lngI).Item("ListNo")) Then
                            item.Tag = Trim(mds.Tables(0).Rows(lngI).Item("ListNo").ToString)
                        Else
                            item.Tag = "0"
                        End If
                        ' With UseItemStyleForSubItems the whole row takes the item's colours. For
                        ' example, a Room_BillState of 3 shows the check-out label on a Linen
                        ' background, and 4 gives white text on red.
                        If nState = 2 Then
                            item.BackColor = Color.WhiteSmoke
                            item.UseItemStyleForSubItems = True
                        ElseIf nState = 3 Then
                            item.BackColor = Color.Linen
                            item.UseItemStyleForSubItems = True
                        ElseIf nState = 4 Then
                            item.BackColor = Color.Red
                            item.ForeColor = Color.White
                            item.UseItemStyleForSubItems = True
                        End If
                        ListView2.Items.Add(item)
                    Next
                End If
            End If
            ' The shared dataset's tables are emptied once their rows have been copied into the
            ' list.
            mds.Clear()
        End If

        item = Nothing

ExitSub:
        Exit Sub
ErrorHandler:
        item = Nothing
        Err.Clear()
        Resume ExitSub

    End Sub

    ''' <summary>
    ''' Opens the selected row for editing based on its state label. A checked-in row goes to
    ''' ShowCheckInEdit with its order number, ListNo and room; a booked row opens frmBookEdit for
    ''' the existing order; any other state only shows a short message. Nothing happens when no row
    ''' is selected.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        Dim strOrderNo As String
        Dim strRoomNo As String
        Dim strStateInfo As String
        Dim listno As String = "0"
        Dim blnResult As Boolean
        Dim dlgBook As frmBookEdit
        On Error GoTo ErrorHandler
        If ListView2.Items.Count > 0 Then
            If ListView2.SelectedItems.Count > 0 Then

                ' Indexes 4, 5 and 6 are the order number, room number and state label, as written
                ' by ButtonX1_Click.
                strOrderNo = Trim(ListView2.SelectedItems(0).SubItems(4).Text)
                strRoomNo = Trim(ListView2.SelectedItems(0).SubItems(5).Text)
                strStateInfo = Trim(ListView2.SelectedItems(0).SubItems(6).Text)
                listno = Trim(ListView2.SelectedItems(0).Tag)

                If strStateInfo = "入住" Then

                    ShowCheckInEdit(strOrderNo, listno, strRoomNo, False, "", False, False, Nothing, False)
                ElseIf strStateInfo = "预订" Then

                    dlgBook = New frmBookEdit("", "", "", "", "")
                    ' The dialog gets m_blnNewFlag False, an empty default room and the order
                    ' number. Its m_blnUpdateFlag is read before it is disposed.
                    dlgBook.m_blnNewFlag = False
                    dlgBook.m_strDefRoomNo = ""
                    dlgBook.m_strOrderNo = strOrderNo
                    dlgBook.ShowDialog(Me)
                    blnResult = dlgBook.m_blnUpdateFlag
                    dlgBook.Dispose()
                    dlgBook = Nothing
                Else
                    ' The message is the prefix followed by the row's label, for example the
                    ' check-out or cancelled text.
                    Call ShowTostMessage(Me, "房间已 " & strStateInfo, 1000, True)
                End If

            End If
        End If

ExitSub:
        Exit Sub
ErrorHandler:

        Err.Clear()
        Resume ExitSub
    End Sub

    Private Sub ListView2_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.DoubleClick
        ' Double-clicking a row does the same as the edit button.
        ButtonX4_Click(sender, e)
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same search as ButtonX1, including its
            ' two-character minimum.
            Call ButtonX1_Click(sender, e)
        End If
    End Sub

    Private Sub ListView2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView2.SelectedIndexChanged
    End Sub
End Class
