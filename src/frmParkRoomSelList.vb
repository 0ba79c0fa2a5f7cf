' Shows a pick list of ordered rooms for the current chain and returns the row the user picks
' through public fields. Load resets those fields, reads the server date and fills the list.
' Refresh queries the order tables, filtered by the search box, and rebuilds the ListView. The
' confirm path copies the selected row into the fields, sets m_blnUpdateFlag and closes the form,
' so a caller should read the fields only when that flag is True.
Option Strict Off
Option Explicit On

Imports System.Windows.Forms

Public Class frmParkRoomSelList

    ''' <summary>
    ''' Set to True only by a confirmed pick in Button2_Click and reset to False at the end of Load,
    ''' so closing by Escape or Button1 leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strSelOrderNo As String
    Public m_strSelRoomNo As String
    ''' <summary>
    ''' Holds the row's ListNo taken from the item Tag, or "0" when that column was null or nothing
    ''' was picked.
    ''' </summary>
    Public m_strSelBListNo As String
    Public m_strSelCustomName As String
    ''' <summary>
    ''' Date read once at load and used as the cutoff for settled orders in every refresh.
    ''' </summary>
    Dim m_datServerTime As Date

    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        ' With an empty list nothing happens and the button stays enabled.
        If ListView1.Items.Count > 0 Then
            ' Guards against a second trigger (double-click, Enter or F1) while a pick is already
            ' being handled.
            If Button2.Enabled = False Then Exit Sub
            Button2.Enabled = False
            If ListView1.SelectedItems.Count > 0 Then
                m_strSelOrderNo = Trim(ListView1.SelectedItems.Item(0).Text)
                m_strSelRoomNo = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)
                ' SubItems(2) holds Man_Name, because the refresh adds room number, then name,
                ' then custom type.
                m_strSelCustomName = Trim(ListView1.SelectedItems.Item(0).SubItems(2).Text)
                m_strSelBListNo = Trim(ListView1.SelectedItems.Item(0).Tag)

                m_blnUpdateFlag = True
                Me.Close()
            Else
                ' Re-enabled only when nothing is selected, so the user can select a row and try
                ' again.
                Button2.Enabled = True
            End If
        End If
    End Sub
    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        RefreshOrderRoomList()
    End Sub
    Private Sub frmParkRoomSelList_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Dim KeyCode As Short = eventArgs.KeyCode

        ' KeyData keeps modifier flags above the low 16 bits, so dividing by &H10000 moves them
        ' down.
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        On Error GoTo errHandle
        If KeyCode = System.Windows.Forms.Keys.Escape Then
            Button1_Click(eventSender, eventArgs)
        ElseIf KeyCode = System.Windows.Forms.Keys.F1 Then
            ' Only when Button2 is enabled, matching the guard inside Button2_Click.
            If Button2.Enabled Then Button2_Click(eventSender, eventArgs)
        End If

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub frmParkRoomSelList_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        On Error GoTo errHandle

        TextBox1.Text = ""
        m_strSelOrderNo = ""
        m_strSelRoomNo = ""
        m_strSelCustomName = ""
        ' "0" matches the Tag used for rows whose ListNo is null.
        m_strSelBListNo = "0"

        m_datServerTime = GetServerDate()
        RefreshOrderRoomList()

        ' Set after the refresh, so the flag starts False whether or not the list loaded.
        m_blnUpdateFlag = False

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub RefreshOrderRoomList()
        On Error GoTo errHandle

        Dim i, intCount, rs As Integer
        Dim strFindStr, strRowState As String
        Dim datTempDate As Date
        Dim CurListItem As ListViewItem
        Dim MRNo As Integer
        Dim intCurSelRow As Integer

        ' Defaulting to 0 selects the first row when nothing was selected before the refresh.
        intCurSelRow = 0
        If ListView1.SelectedItems.Count > 0 Then
            intCurSelRow = ListView1.SelectedItems.Item(0).Index
        End If
        '清空已有列表
        ListView1.Items.Clear()

        strFindStr = Trim(TextBox1.Text)

        sqlstr = "SELECT 1 AS MRID,a.Order_No AS OrderNo,a.Room_No AS RoomNo,a.ListNo,a.Man_Name,b.Custom_Type,a.SelectRoomTime,a.Room_BillState,b.SelRoomState"
        ' A row qualifies in one of two ways: its order state is below 2 and its room bill state
        ' is 2 or 3, or its order state is 3, its bill state is 3 and ReckonTime is later than the
        ' server date loaded at startup.
        sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.TempFlag=0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'" &
            " AND(b.Order_State<2 AND (a.Room_BillState=2 or a.Room_BillState=3) OR (b.Order_State=3 And a.Room_BillState=3 And b.ReckonTime>'" & m_datServerTime.ToString("yyyy-MM-dd") & "'))"


        If strFindStr.Length > 0 Then
            ' Quotes are doubled so the text can sit inside SQL string literals.
            strFindStr = strFindStr.Replace("'", "''")
            ' The search text must equal the order number, room number or custom type exactly, but
            ' only needs to appear somewhere inside the person's name.
            sqlstr = sqlstr & " AND (a.Order_No='" & strFindStr & "'" &
                            " OR a.Room_No='" & strFindStr & "' OR a.Man_Name LIKE '%" & strFindStr & "%'" &
                            " OR b.Custom_Type='" & strFindStr & "')"
        End If
        sqlstr = sqlstr & " ORDER BY MRID,OrderNo,RoomNo ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' Turned into the last row index for the zero-based loop.
                    intCount = intCount - 1

                    For rs = 0 To intCount
                        CurListItem = New System.Windows.Forms.ListViewItem

                        ' MRID is a constant 1 in the query, so MRNo is 1 for every returned row.
                        If IsDBNull(mds.Tables(0).Rows(rs)("MRID")) = False Then MRNo = mds.Tables(0).Rows(rs)("MRID") Else MRNo = 0

                        If IsDBNull(mds.Tables(0).Rows(rs)("OrderNo")) = False Then CurListItem.Text = Trim(mds.Tables(0).Rows(rs)("OrderNo")) Else CurListItem.Text = " "

                        If IsDBNull(mds.Tables(0).Rows(rs)("RoomNo")) = False Then CurListItem.SubItems.Add(Trim(mds.Tables(0).Rows(rs)("RoomNo"))) Else CurListItem.SubItems.Add(" ")
                        If IsDBNull(mds.Tables(0).Rows(rs)("Man_Name")) = False Then CurListItem.SubItems.Add(Trim(mds.Tables(0).Rows(rs)("Man_Name"))) Else CurListItem.SubItems.Add(" ")

                        If IsDBNull(mds.Tables(0).Rows(rs)("Custom_Type")) = False Then CurListItem.SubItems.Add(Trim(mds.Tables(0).Rows(rs)("Custom_Type"))) Else CurListItem.SubItems.Add(" ")

                        If IsDBNull(mds.Tables(0).Rows(rs)("SelectRoomTime")) = False Then
                            datTempDate = mds.Tables(0).Rows(rs)("SelectRoomTime")
                            CurListItem.SubItems.Add(datTempDate.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            CurListItem.SubItems.Add(" ")
                        End If

                        ' strFindStr is reused here to hold the bill-state label, because the
                        ' search text is no longer needed.
                        strFindStr = " "
                        If IsDBNull(mds.Tables(0).Rows(rs)("Room_BillState")) = False Then
                            Select Case mds.Tables(0).Rows(rs)("Room_BillState")
                                Case Is = 2
                                    strFindStr = "入住"
                                Case Is = 3
                                    strFindStr = "退房"
                                Case Else
                                    strFindStr = "---"
                            End Select
                        End If
                        ' This is SubItems(5), the column checked for colouring below.
                        CurListItem.SubItems.Add(strFindStr)

                        strRowState = " "
                        If IsDBNull(mds.Tables(0).Rows(rs)("SelRoomState")) = False Then
                            Select Case mds.Tables(0).Rows(rs)("SelRoomState")
                                Case Is = 0
                                    strRowState = "未选房"
                                Case Is = 1
                                    strRowState = "已选房"
                                Case Is = 2
                                    strRowState = "已离店"
                            End Select
                        End If
                        ' A SelRoomState outside 0 to 2 leaves a blank in this column.
                        CurListItem.SubItems.Add(strRowState)

                        If IsDBNull(mds.Tables(0).Rows(rs)("ListNo")) = False Then
                            ' The Tag carries ListNo, which Button2_Click later reads back into
                            ' m_strSelBListNo.
                            CurListItem.Tag = Trim(mds.Tables(0).Rows(rs)("ListNo").ToString)
                        Else
                            CurListItem.Tag = "0"
                        End If
                        If MRNo = 1 Then
                            ' Rows whose bill-state label is not "入住" take the colour of
                            ' PictureB2. For example, a bill state of 3 shows "退房" and is tinted.
                            If Trim(CurListItem.SubItems(5).Text) <> "入住" Then
                                CurListItem.BackColor = PictureB2.BackColor
                                CurListItem.UseItemStyleForSubItems = True
                            End If

                        ElseIf MRNo = 2 Then
                            CurListItem.BackColor = PictureB3.BackColor
                            CurListItem.UseItemStyleForSubItems = True
                        End If
                        ListView1.Items.Add(CurListItem)
                    Next rs
                End If
            End If
            ' Rows are cleared once they have been copied into the list items.
            mds.Clear()
        End If
        ' Restores the previous selection index. For example, if row 5 was selected and only 3
        ' rows come back, nothing is selected.
        If ListView1.Items.Count > intCurSelRow Then ListView1.Items(intCurSelRow).Selected = True
        Exit Sub
errHandle:
        ' Any error ends the refresh silently and keeps whatever rows were already added.
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
            RefreshOrderRoomList()
        ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Down Then
            ' Down arrow moves focus into the list. Together with the Up handling below, this lets
            ' the user move between search box and list by keyboard.
            If ListView1.Items.Count > 0 Then ListView1.Focus()
        End If
    End Sub
    Private Sub ListView1_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ListView1.DoubleClick
        If Button2.Enabled Then Button2_Click(eventSender, eventArgs)
    End Sub
    Private Sub ListView1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Return Then
            If Button2.Enabled Then Button2_Click(eventSender, eventArgs)
        ElseIf eventArgs.KeyCode = System.Windows.Forms.Keys.Up Then
            ' Up arrow on the first row sends focus back to the search box.
            If ListView1.SelectedItems.Count > 0 AndAlso ListView1.SelectedItems.Item(0).Index = 0 Then TextBox1.Focus()
        End If
    End Sub
End Class
