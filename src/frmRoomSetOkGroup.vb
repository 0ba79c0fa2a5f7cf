''' <summary>
''' Lists the current chain's rooms that are in state 5 or flagged dirty, lets the user tick rooms
''' and pick a cleaner, and marks each ticked room clean through the TR_SetRoomStateOk procedure. On
''' load, InitBasicItem fills the cleaner combo and InitDirtyRoomList fills the room list; both go
''' through the shared mds dataset and sqlstr string. Each list item's Tag holds its SetDirtyID,
''' which Button2_Click reads back to pick a target state per room when CheckBoxX1 is ticked.
''' Otherwise CheckBox2 to CheckBox4 pick one state for all rooms. Every handler swallows runtime
''' errors and simply returns.
''' </summary>
Public Class frmRoomSetOkGroup
    ''' <summary>
    ''' Set False on load and True only after at least one room was updated, just before the form
    ''' closes; being public, it stays readable after Close.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    Private Sub frmRoomSetOkGroup_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape acts like the close button.
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmRoomSetOkGroup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Reset on every load so the flag reflects only this showing of the form.
        m_blnUpdateFlag = False
        Call InitBasicItem()
        Call InitDirtyRoomList()
    End Sub

    ''' <summary>
    ''' Marks every ticked room clean with one TR_SetRoomStateOk call per room, passing the room
    ''' number, current user, ComboBox1 text as cleaner, chain number and a numeric target state,
    ''' then counts the calls that succeed.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim intCount, intRow, intRecord, intRoomState As Integer
        Dim strRoomNo, strCleanType As String
        On Error GoTo ErrHandle
        intRow = ListView1.Items.Count
        If intRow > 0 Then

            ' Maximum is one more than the row count and the bar advances once per row, ticked or
            ' not, so the final step is filled by the explicit set after the loop.
            ProgressBar1.Maximum = intRow + 1
            ProgressBar1.Minimum = 0
            ProgressBar1.Value = 0

            ' The first pass only checks that something is ticked, so nothing is sent when no room
            ' is.
            intRecord = 0
            For intCount = 0 To intRow - 1
                If ListView1.Items(intCount).Checked = True Then
                    intRecord = intRecord + 1
                End If
            Next
            If intRecord = 0 Then
                MsgBox("请选择要批量清扫的房间,把需要清扫的房间勾选！", MsgBoxStyle.Exclamation, "提示")
                Return
            End If

            intRecord = 0
            ' Default target when per-room mode is off: the first ticked of CheckBox2, CheckBox3
            ' or CheckBox4 wins, giving 3, 4 or 5; with none of them ticked it is 1.
            If CheckBox2.Checked = True Then
                intRoomState = 3
            ElseIf CheckBox3.Checked = True Then
                intRoomState = 4
            ElseIf CheckBox4.Checked = True Then
                intRoomState = 5
            Else
                intRoomState = 1
            End If
            For intCount = 0 To intRow - 1
                If ListView1.Items(intCount).Checked = True Then
                    strRoomNo = Trim(ListView1.Items(intCount).Text)
                    ' Per-room mode overrides the default from the Tag set in InitDirtyRoomList,
                    ' e.g. Tag "1" gives state 3, Tag "2" gives 4, and Tag "0" gives 1.
                    If CheckBoxX1.Checked = True Then
                        strCleanType = Trim(ListView1.Items(intCount).Tag)
                        If strCleanType = "1" Then
                            intRoomState = 3
                        ElseIf strCleanType = "2" Then
                            intRoomState = 4
                        ElseIf strCleanType = 5 Then
                            intRoomState = 5
                        Else
                            intRoomState = 1
                        End If
                    End If

                    ' Quotes in the text values are doubled; the state is appended unquoted as a
                    ' number.
                    sqlstr = "EXECUTE TR_SetRoomStateOk '" & Replace(strRoomNo, "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(ComboBox1.Text), "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'," & Trim(intRoomState.ToString)
                    ' A failed call is neither logged nor counted, and the loop goes on with the
                    ' next room.
                    If RunCommSql(sqlstr, True, False, False) Then
                        Call WriteUsedInform("批量清扫房间:" & strRoomNo)
                        intRecord = intRecord + 1
                    End If
                End If
                If ProgressBar1.Value < ProgressBar1.Maximum Then
                    ProgressBar1.Value = ProgressBar1.Value + 1
                End If
            Next
            ProgressBar1.Value = ProgressBar1.Maximum
            ProgressBar1.Visible = False
            ' If no call succeeded, the form stays open with its list unchanged.
            If intRecord > 0 Then
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
' A runtime error ends the batch silently; rooms already sent stay updated.
ErrHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with the current user first, then the chain's cleaner names from
    ''' TR_Basic_Item in name order, and preselects the current user; a user who is also in that
    ''' list appears twice.
    ''' </summary>
    Private Sub InitBasicItem()
        Dim intCount, intRow As Integer

        On Error GoTo ErrHandle

        ComboBox1.Items.Add(Trim(main_ParamList.m_strUserName))

        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Item_Type='清扫人员'"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        ' mds is shared with InitDirtyRoomList, so it is cleared before being replaced and again
        ' after use.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRow = mds.Tables(0).Rows.Count
                If intRow > 0 Then
                    For intCount = 0 To intRow - 1
                        If Not IsDBNull(mds.Tables(0).Rows(intCount).Item("Item_Name")) Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(intCount).Item("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBox1.Text = Trim(main_ParamList.m_strUserName)
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads ListView1 with the chain's rooms whose state is 5 or whose Dirty_Flag is 1, ordered
    ''' by room number. Each item gets a room-state column, a dirty-type column, a back colour and a
    ''' Tag holding its SetDirtyID.
    ''' </summary>
    Private Sub InitDirtyRoomList()
        Dim intCount, intRow, intRoomState, intSet As Integer
        Dim blnDirtyFlag As Boolean
        Dim listP1 As ListViewItem
        Dim strRoomState As String

        On Error GoTo ErrHandle
        Call ListView1.Items.Clear()
        sqlstr = "SELECT a.Room_No,a.Room_State,a.Dirty_Flag,SetDirtyID FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo"
        ' The chain filter sits on the room type table, because rooms reach their chain only
        ' through TypeListNo.
        sqlstr = sqlstr & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND (a.Room_State=5 OR a.Dirty_Flag=1)"
        sqlstr = sqlstr & " ORDER BY a.Room_No ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRow = mds.Tables(0).Rows.Count
                If intRow > 0 Then
                    For intCount = 0 To intRow - 1
                        listP1 = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(intCount).Item("Room_No")) Then
                            listP1.Text = Trim(mds.Tables(0).Rows(intCount).Item("Room_No"))
                        Else
                            ' A null room number still yields a visible item, with a single space
                            ' as its text.
                            listP1.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intCount).Item("Room_State")) Then
                            intRoomState = mds.Tables(0).Rows(intCount).Item("Room_State")
                        Else
                            ' A null state becomes 0 and falls to the default label below.
                            intRoomState = 0
                        End If

                        blnDirtyFlag = False
                        If Not IsDBNull(mds.Tables(0).Rows(intCount).Item("Dirty_Flag")) Then
                            If mds.Tables(0).Rows(intCount).Item("Dirty_Flag") > 0 Then
                                blnDirtyFlag = True
                            End If
                        End If

                        ' The default label covers state 5, 0 and any value not listed in the
                        ' cases.
                        strRoomState = "退客房"
                        Select Case intRoomState
                            Case 1
                                strRoomState = "预订脏房"
                            Case 2
                                strRoomState = "住客脏房"
                            Case 3
                                strRoomState = "住客脏房"
                            Case 4
                                strRoomState = "住客脏房"
                            Case 6
                                strRoomState = "维修脏房"
                            Case 7
                                strRoomState = "锁房脏房"
                        End Select
                        listP1.SubItems.Add(strRoomState)

                        If Not IsDBNull(mds.Tables(0).Rows(intCount).Item("SetDirtyID")) Then
                            intSet = mds.Tables(0).Rows(intCount).Item("SetDirtyID")
                            ' A room in state 5 with SetDirtyID 1 is treated as 0. It gets the
                            ' plain dirty label and no colour, and in per-room mode its target
                            ' state is 1.
                            If intRoomState = 5 And intSet = 1 Then
                                intSet = 0
                            End If
                        Else
                            intSet = 0
                        End If
                        ' The Tag is the only link from an item to Button2_Click's per-room state
                        ' choice.
                        listP1.Tag = Trim(intSet.ToString)

                        ' Only SetDirtyID values 1, 2 and 5 get their own label and colour; every
                        ' other value shares the plain label.
                        If intSet = 1 Then
                            listP1.SubItems.Add("住客脏房")
                            listP1.BackColor = Color.Cyan
                            listP1.UseItemStyleForSubItems = True
                        ElseIf intSet = 2 Then
                            listP1.SubItems.Add("钟点脏房")
                            listP1.BackColor = Color.Linen
                            listP1.UseItemStyleForSubItems = True
                        ElseIf intSet = 5 Then
                            listP1.SubItems.Add("抹尘脏房")
                            listP1.BackColor = Color.Bisque
                            listP1.UseItemStyleForSubItems = True
                        Else
                            listP1.SubItems.Add("脏房")
                        End If
                        Call ListView1.Items.Add(listP1)
                    Next
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Ticks every room.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim intCount, intRow As Integer
        On Error GoTo ErrHandle

        intRow = ListView1.Items.Count
        If intRow > 0 Then
            For intCount = 0 To intRow - 1
                If ListView1.Items(intCount).Checked = False Then
                    ListView1.Items(intCount).Checked = True
                End If
            Next
        End If
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Inverts the tick on every room.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim intCount, intRow As Integer
        On Error GoTo ErrHandle

        intRow = ListView1.Items.Count
        If intRow > 0 Then
            For intCount = 0 To intRow - 1
                If ListView1.Items(intCount).Checked = False Then
                    ListView1.Items(intCount).Checked = True
                Else
                    ListView1.Items(intCount).Checked = False
                End If
            Next
        End If
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Per-room mode disables the four manual state boxes, because Button2_Click then sets each
    ''' ticked room's state from its Tag.
    ''' </summary>
    Private Sub CheckBoxX1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxX1.CheckedChanged
        On Error GoTo ErrHandle

        If CheckBoxX1.Checked = True Then
            CheckBox1.Enabled = False
            CheckBox2.Enabled = False
            CheckBox3.Enabled = False
            CheckBox4.Enabled = False
        Else
            CheckBox1.Enabled = True
            CheckBox2.Enabled = True
            CheckBox3.Enabled = True
            CheckBox4.Enabled = True
        End If
        Exit Sub
ErrHandle:
        Err.Clear()
    End Sub
End Class
