''' <summary>
''' A pick-list dialog that lets the user choose an agency of the current chain, shows that agency's
''' room types, and returns the choice through its public fields. The caller sets m_strDefText and
''' m_blnDisplayClear before showing it. Load runs RefreshReport to fill ListView1, and each
''' selection change there calls RefreshCustomRoomType with the row's Tag to fill ListView2. On
''' close, m_blnUpdateFlag True means either a confirmed pick (the m_strSel fields are filled and
''' m_blnDisplayClear is False) or a clear request (m_blnDisplayClear True and the m_strSel fields
''' left empty). Errors in the handlers are cleared and otherwise ignored.
''' </summary>
Public Class frmAgencySelList
    Public m_blnUpdateFlag As Boolean
    Public m_strDefText As String
    Public m_strSelListNo As String
    Public m_strSelCustomNo As String
    Public m_strSelCustomName As String
    Public m_blnDisplayClear As Boolean = False
    ''' <summary>
    ''' Escape routes to Button2, which closes the form, and F1 routes to Button1, which confirms.
    ''' Each shortcut fires only while its button is enabled, so disabling a button also disables
    ''' its key.
    ''' </summary>
    Private Sub frmAgencySelList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo err_control
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If
        Exit Sub
err_control:
        Err.Clear()
    End Sub

    Private Sub frmAgencySelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_control
        ' The filter box is seeded before the first query, so the list opens already narrowed to
        ' m_strDefText.
        TextBoxX1.Text = Trim(Me.m_strDefText)
        ' Output fields are emptied here, so a clear request from Button4 returns empty selection
        ' values rather than leftovers.
        m_strSelListNo = ""
        m_strSelCustomNo = ""
        m_strSelCustomName = ""
        Call RefreshReport()
        If m_blnDisplayClear = True Then
            Button4.Visible = True
            Button4.Enabled = True
        Else
            Button4.Visible = False
            Button4.Enabled = False
        End If
        ' Reset last, so closing with Escape or Button2 returns False and the caller can treat it
        ' as a cancel.
        Me.m_blnUpdateFlag = False

        Exit Sub
err_control:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 and restores the selection by row position, not by record. For example,
    ''' if row 3 was selected and the new result has only 2 rows, nothing is selected and ListView2
    ''' is cleared.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo err_control
        Dim subListView As ListViewItem
        Dim intI As Integer
        Dim intL As Integer
        Dim intSIndex As Integer

        intSIndex = 0

        ' The index is read before Items.Clear, because clearing discards the selection.
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSIndex = Me.ListView1.SelectedItems.Item(0).Index
        End If

        Me.ListView1.Items.Clear()

        ' Single quotes are doubled so that a value containing an apostrophe stays inside the
        ' string literal.
        sqlstr = "SELECT ListNo,Comp_No,Comp_Name,Remarks FROM TR_Agency_Inform WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        ' A blank filter lists every agency of the chain. Otherwise a row matches on an exact
        ' Comp_No, or on a substring of Comp_Name, Comp_Spell or Remarks.
        If Not Trim(TextBoxX1.Text) = "" Then
            With Replace(Trim(TextBoxX1.Text), "'", "''")
                sqlstr = sqlstr & " AND (Comp_No='" & .ToString & "' OR Comp_Name LIKE '%" & .ToString & "%' OR Comp_Spell LIKE '%" & .ToString & "%' OR Remarks LIKE '%" & .ToString & "%')"
            End With
        End If

        sqlstr = sqlstr & " ORDER BY Comp_No ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intL = mds.Tables(0).Rows.Count
                If intL > 0 Then
                    intL = intL - 1
                    For intI = 0 To intL
                        subListView = New ListViewItem
                        ' Null columns are shown as a single space, so every item has the same
                        ' number of subitems and SubItems(1) always exists for Button1.
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Comp_No")) Then
                            subListView.Text = Trim(mds.Tables(0).Rows(intI).Item("Comp_No"))
                        Else
                            subListView.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Comp_Name")) Then
                            subListView.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Comp_Name")))
                        Else
                            subListView.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("Remarks")) Then
                            subListView.SubItems.Add(Trim(mds.Tables(0).Rows(intI).Item("Remarks")))
                        Else
                            subListView.SubItems.Add(" ")
                        End If
                        ' The Tag carries ListNo as text, and "0" when it is null. Button1 returns
                        ' it as m_strSelListNo, and RefreshCustomRoomType uses it as AListNo.
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("ListNo")) Then
                            subListView.Tag = Trim(mds.Tables(0).Rows(intI).Item("ListNo").ToString)
                        Else
                            subListView.Tag = "0"
                        End If
                        Me.ListView1.Items.Add(subListView)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Selecting the item raises SelectedIndexChanged, which loads ListView2. When no row can
        ' be selected, ListView2 is emptied instead so it shows no stale room types.
        If Me.ListView1.Items.Count > intSIndex Then
            Me.ListView1.Items.Item(intSIndex).Selected = True
        Else
            Me.ListView2.Items.Clear()
        End If

        Exit Sub
err_control:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills ListView2 with the room types whose AListNo equals the given agency ListNo.
    ''' </summary>
    Private Sub RefreshCustomRoomType(ByVal p_strSelListNo As String)
        On Error GoTo err_control
        Dim subListView As ListViewItem
        Dim intI As Integer
        Dim intL As Integer
        Dim intSIndex As Integer
        Dim m_dblValue As Double

        ' A blank or non-numeric value becomes "0" because it goes into the query unquoted. For
        ' example, a Tag of "0" queries AListNo=0.
        If Trim(p_strSelListNo) = "" OrElse Not IsNumeric(Trim(p_strSelListNo)) Then
            p_strSelListNo = "0"
        End If

        intSIndex = 0

        ' Because the index is captured before clearing, switching agencies keeps the same row
        ' position selected in ListView2 when the new list is long enough.
        If Me.ListView2.SelectedItems.Count > 0 Then
            intSIndex = Me.ListView2.SelectedItems.Item(0).Index
        End If

        Me.ListView2.Items.Clear()

        sqlstr = "SELECT ListNo,RoomType,RoomPrice,AgencyVal FROM TR_Agency_RoomType WHERE AListNo=" & Trim(p_strSelListNo)

        sqlstr = sqlstr & " ORDER BY RoomType ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intL = mds.Tables(0).Rows.Count
                If intL > 0 Then
                    intL = intL - 1
                    For intI = 0 To intL
                        subListView = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("RoomType")) Then
                            subListView.Text = Trim(mds.Tables(0).Rows(intI).Item("RoomType"))
                        Else
                            subListView.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("RoomPrice")) Then
                            ' Passing the value through a Double means it is shown in Double's
                            ' default text form. For example, a stored 120.50 shows as "120.5".
                            m_dblValue = mds.Tables(0).Rows(intI).Item("RoomPrice")
                            subListView.SubItems.Add(Trim(m_dblValue.ToString))
                        Else
                            subListView.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("AgencyVal")) Then
                            m_dblValue = mds.Tables(0).Rows(intI).Item("AgencyVal")
                            subListView.SubItems.Add(Trim(m_dblValue.ToString))
                        Else
                            subListView.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(intI).Item("ListNo")) Then
                            subListView.Tag = Trim(mds.Tables(0).Rows(intI).Item("ListNo").ToString)
                        Else
                            subListView.Tag = "0"
                        End If
                        Me.ListView2.Items.Add(subListView)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' No else branch is needed here, since ListView2 was already cleared above.
        If Me.ListView2.Items.Count > intSIndex Then
            Me.ListView2.Items.Item(intSIndex).Selected = True
        End If

        Exit Sub
err_control:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter reruns the search with the current text. Down moves focus to the results only when
    ''' there are results.
    ''' </summary>
    Private Sub TextBoxX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        ElseIf e.KeyCode = Keys.Down Then
            If Me.ListView1.Items.Count > 0 Then
                Me.ListView1.Focus()
            End If
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Call RefreshReport()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Button1.Enabled = True Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Confirms the selected agency by copying its Tag, code and name column into the output
    ''' fields. With nothing selected, nothing happens and the form stays open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_control
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                Me.m_strSelListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                Me.m_strSelCustomNo = Trim(Me.ListView1.SelectedItems(0).Text)
                Me.m_strSelCustomName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
                Me.m_blnUpdateFlag = True
                ' Forced to False so a confirmed pick is never read by the caller as a clear
                ' request, even when the clear button was shown.
                Me.m_blnDisplayClear = False
                Me.Close()
            End If
        End If
        Exit Sub
err_control:
        Err.Clear()
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Every change of selection reloads the room types for the newly selected row's ListNo.
    ''' </summary>
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        On Error GoTo err_control
        If Me.ListView1.SelectedItems.Count > 0 Then
            Call Me.RefreshCustomRoomType(Trim(Me.ListView1.SelectedItems(0).Tag))
        End If
        Exit Sub
err_control:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' After a Yes/No confirmation, this signals a clear request by setting both flags. The
    ''' selection fields stay empty from Load.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_control
        If MsgBox("确实要清楚单据已关联的中介信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
            m_blnDisplayClear = True
            Me.m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
err_control:
        Err.Clear()
    End Sub
End Class
