''' <summary>
''' A picker that lists chains from Chain_Infor, optionally filtered by the search box, and returns
''' the choice through its public fields. The caller may set m_strSelChainNo to preselect a row, and
''' m_blnCanSelClear to allow clearing, before showing the form. After it closes, m_blnUpdateFlag is
''' True only if OK, double-click or Clear was used. In that case the two string fields hold the
''' chosen chain, or empty strings after Clear.
''' </summary>
Public Class frmChainListSel
    Public m_strSelChainNo As String
    Public m_strSelChainName As String
    Public m_blnUpdateFlag As Boolean
    Public m_blnCanSelClear As Boolean
    Private Sub RefreshChain()
        On Error GoTo L
        Dim SelectedIndex As Integer = 0
        ListView1.Items.Clear()
        ' A blank box lists every chain. Otherwise the trimmed text is matched as a substring of
        ' number or name, with single quotes doubled so a value like O'Neil stays inside the SQL
        ' literal.
        If Trim(TextBoxX1.Text) = "" Then
            sqlstr = "SELECT Chain_No,Chain_Name FROM Chain_Infor Order By Chain_No ASC"
        Else
            sqlstr = "SELECT Chain_No,Chain_Name FROM Chain_Infor WHERE Chain_No Like '%" & _
            Replace(Trim(TextBoxX1.Text), "'", "''") & "%' Or Chain_Name Like '%" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%' Order By Chain_No ASC"
        End If
        mds = GetDateSet(sqlstr, True, False)
        Dim itemX As ListViewItem
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim ibound As Long = mds.Tables(0).Rows.Count
                If ibound > 0 Then
                    ibound = ibound - 1
                    Dim i As Long
                    For i = 0 To ibound
                        itemX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) Then
                            itemX.Text = mds.Tables(0).Rows(i).Item("Chain_No").ToString
                        Else
                            ' A null column becomes a single space, so every row keeps a second
                            ' column for ButtonX1_Click to read.
                            itemX.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Chain_Name")) Then
                            itemX.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Chain_Name").ToString))
                        Else
                            itemX.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(itemX)
                        ' Rows are compared by trimmed number. If several match, the last one
                        ' wins; if none match, index 0 stays and the first row is selected.
                        If Trim(Me.m_strSelChainNo) <> "" Then
                            If Trim(itemX.Text) = Trim(Me.m_strSelChainNo) Then
                                SelectedIndex = itemX.Index
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' With zero rows, Count 0 is not greater than index 0, so nothing is selected.
        If (ListView1.Items.Count > SelectedIndex) Then
            ListView1.Items.Item(SelectedIndex).Selected = True
        End If
        Exit Sub
L:
        ' Any error abandons the refresh silently, keeping whatever rows were already added.
        Err.Clear()
    End Sub

    Private Sub frmChainListSel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub frmChainListSel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SetFormIcon(Me)
        Call RefreshChain()
        If Not m_blnCanSelClear Then
            ButtonX3.Enabled = False
        Else
            ButtonX3.Enabled = True
        End If
        ' This reset stops a flag from an earlier showing of the same instance reading as a new
        ' selection.
        m_blnUpdateFlag = False
    End Sub


    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要选择的分店！", MsgBoxStyle.Information, "提示")
            Exit Sub
        End If
        m_strSelChainNo = Trim(ListView1.SelectedItems(0).Text)
        ' Trimming turns the placeholder space from a null name back into an empty string.
        m_strSelChainName = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub


    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.Close()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        Call ButtonX1_Click(sender, e)
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        ' Clear reports an explicit "no chain" choice, with the flag True and empty values, unlike
        ' Cancel.
        m_strSelChainNo = ""
        m_strSelChainName = ""
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The search runs only on Enter, not on each keystroke.
            Call RefreshChain()
        End If
    End Sub
End Class
