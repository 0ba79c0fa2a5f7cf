''' <summary>
''' Lets the user search member records by one keyword and pick a single match, handing the choice
''' back through public fields. The caller sets m_strDefText before showing the form. Load clears
''' the output fields, runs RefreshVipItem when that text is not blank, and resets m_blnUpdateFlag.
''' RefreshVipItem fills ListView2 with up to eight rows. Confirming through ButtonX2_Click (F1,
''' Enter in the list or a double-click) copies the selected row's VIP number and sub number, sets
''' the flag to True and closes. Escape or ButtonX3 closes with the flag False and both fields
''' empty.
''' </summary>
Public Class frmVIPReadSel
    ''' <summary>
    ''' Filled together with m_strSelVIPNo only on confirm; Load resets both to empty.
    ''' </summary>
    Public m_strSelVIPSubNo As String
    Public m_strSelVIPNo As String
    ''' <summary>
    ''' Trimmed into the search box on load, and searched at once if anything is left.
    ''' </summary>
    Public m_strDefText As String
    ''' <summary>
    ''' True only after a row was confirmed, so the caller can tell a pick from a cancel.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' Each shortcut runs only while its button is enabled, so disabling a button also disables its
    ''' key.
    ''' </summary>
    Private Sub frmVIPReadSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.ButtonX2.Enabled = True Then
                Call ButtonX2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Me.ButtonX3.Enabled = True Then
                Call ButtonX3_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The flag is reset after the search because RefreshVipItem never sets it, so only a later
    ''' confirm can make it True.
    ''' </summary>
    Private Sub frmVIPReadSel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        m_strSelVIPSubNo = ""
        m_strSelVIPNo = ""
        Me.TextBoxX1.Text = Trim$(m_strDefText)
        If Trim$(Me.TextBoxX1.Text).Length > 0 Then
            Call RefreshVipItem()
        End If
        m_blnUpdateFlag = False
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from the search box and re-selects the row index that was selected before.
    ''' For example, if row 3 was selected and the new search returns 5 rows, row 3 is selected
    ''' again; with 2 rows nothing is selected. With no prior selection the index is 0, so the first
    ''' row is picked. Any error jumps to catchnow, which clears it and leaves the list as far as it
    ''' was filled.
    ''' </summary>
    Private Sub RefreshVipItem()
        On Error GoTo catchnow
        Dim intSelIndex As Integer
        intSelIndex = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            intSelIndex = Me.ListView2.SelectedItems(0).Index
        End If
        ' The list is cleared before the blank check, so a blank box empties it.
        Me.ListView2.Items.Clear()
        If Trim$(Me.TextBoxX1.Text) = "" Then
            Exit Sub
        End If

        ' Doubling single quotes keeps a key such as O'Brien inside the SQL string literals.
        Dim strKey As String = Replace(Trim$(Me.TextBoxX1.Text), "'", "''")
        sqlstr = "SELECT Top 8 a.VIP_No,a.Sub_No,a.Sub_Name,a.Sub_State,a.RegisterTime,a.Sub_Borth,a.Sub_IDType,a.Sub_IDNo,a.Sub_Area,a.Sub_Addres,a.Sub_Company,a.Sub_TelNo,b.VIP_Type"
        ' Joins each item to its main record by VIP_No and keeps only types returned by the chain
        ' function for the current chain number.
        sqlstr = sqlstr & " FROM VIP_Item a,VIP_MaIn b,dbo.TR_GetVIPTypeOfChain('" & Trim$(main_ParamList.m_strCurrentChainNo) & "') c WHERE a.VIP_No=b.VIP_No AND b.VIP_Type=c.Type_Name"
        ' The key must match sub number, ID number or VIP number exactly, or appear anywhere in
        ' name, phone, email or spell code.
        sqlstr = sqlstr & " And (a.Sub_No='" & strKey & "'"
        sqlstr = sqlstr & " Or a.Sub_Name Like '%" & strKey & "%'"
        sqlstr = sqlstr & " Or a.Sub_IDNo = '" & strKey & "'"
        sqlstr = sqlstr & " Or a.VIP_No='" & strKey & "'"
        sqlstr = sqlstr & " Or a.Sub_TelNo Like '%" & strKey & "%'"
        sqlstr = sqlstr & " Or a.Tack_Email Like '%" & strKey & "%'"
        sqlstr = sqlstr & " Or a.SpellCode Like '%" & strKey & "%')"

        Dim n As Long
        Dim iListItem As ListViewItem
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                n = mds.Tables(0).Rows.Count
                If n > 0 Then
                    ' Turns the row count into the last index for the zero-based loop.
                    n = n - 1
                    For i As Long = 0 To n
                        ' Column order matters: VIP_No is the item text and Sub_No is SubItems(1),
                        ' which ButtonX2_Click reads. Null values become one space, so every row
                        ' has the same column count.
                        iListItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("VIP_No")) Then
                            iListItem.Text = mds.Tables(0).Rows(i).Item("VIP_No").ToString
                        Else
                            iListItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_No")) Then
                            iListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("Sub_No").ToString))
                        Else
                            iListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Name")) Then
                            iListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("Sub_Name").ToString))
                        Else
                            iListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_State")) Then
                            iListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("Sub_State").ToString))
                        Else
                            iListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Type")) Then
                            iListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("VIP_Type")))
                        Else
                            iListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RegisterTime")) Then
                            ' Dates are shown as yyyy-MM-dd, for example 2020-01-05.
                            iListItem.SubItems.Add(Format(mds.Tables(0).Rows(i).Item("RegisterTime"), "yyyy-MM-dd"))
                        Else
                            iListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Borth")) Then
                            iListItem.SubItems.Add(Format(mds.Tables(0).Rows(i).Item("Sub_Borth"), "yyyy-MM-dd"))
                        Else
                            iListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_IDType")) Then
                            iListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("Sub_IDType").ToString))
                        Else
                            iListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_IDNo")) Then
                            iListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("Sub_IDNo").ToString))
                        Else
                            iListItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_TelNo")) Then
                            iListItem.SubItems.Add(Trim$(mds.Tables(0).Rows(i).Item("Sub_TelNo").ToString))
                        Else
                            iListItem.SubItems.Add(" ")
                        End If
                        Me.ListView2.Items.Add(iListItem)
                    Next i
                End If
            End If
            mds.Clear()
        End If

        If Me.ListView2.Items.Count > intSelIndex Then
            Me.ListView2.Items(intSelIndex).Selected = True
        End If
        Exit Sub
catchnow:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Focus moves to the list only when there are rows, so arrow keys and Enter then act on the
    ''' results.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshVipItem()
        If Me.ListView2.Items.Count > 0 Then
            Me.ListView2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Trimming turns the single-space placeholder of a null column into an empty string. With no
    ''' selected row nothing is copied and the form stays open.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo catchnow
        If Me.ListView2.Items.Count > 0 Then
            If Me.ListView2.SelectedItems.Count > 0 Then
                Me.m_strSelVIPNo = Trim$(Me.ListView2.SelectedItems(0).Text)
                Me.m_strSelVIPSubNo = Trim$(Me.ListView2.SelectedItems(0).SubItems(1).Text)
                Me.m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
catchnow:
        Err.Clear()
    End Sub


    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        ' The search moves focus to the list, so a second Enter picks the
        ' row.
        If e.KeyCode = Keys.Enter Then
            Call ButtonX1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the list confirms through the same path as F1, guarded by ButtonX2 being enabled.
    ''' </summary>
    Private Sub ListView2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.ButtonX2.Enabled = True Then
                Call ButtonX2_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A double-click confirms the row under the pointer, since the click has already selected it.
    ''' </summary>
    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        If Me.ButtonX2.Enabled = True Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub

End Class
