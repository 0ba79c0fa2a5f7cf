''' <summary>
''' Shows a picker listing the current chain's item types with SysFlag 0, optionally narrowed by the
''' search box, and returns the chosen type through public fields. Load resets those fields and
''' fills the list. Enter in the search box or Button0 queries again. Button2, F1 or a double-click
''' copies the selected row's ListNo and name out, sets m_blnUpdateFlag and closes; Escape or
''' Button1 closes with the flag still False. Callers should read the other two fields only when the
''' flag is True.
''' </summary>
Public Class frmItemTypeSel
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Holds the chosen row's ListNo as text; it stays "0" when nothing was chosen, and is also "0"
    ''' when the row's ListNo was null.
    ''' </summary>
    Public m_strSelTypeListNo As String
    Public m_strSelTypeName As String

    Private Sub frmItemTypeSel_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Each shortcut fires only while its button is enabled, so disabling a button also
        ' disables its key.
        If (e.KeyCode = Keys.Escape) Then
            If (Button1.Enabled = True) Then
                Button1_Click(sender, e)
            End If
        ElseIf (e.KeyCode = Keys.F1) Then
            If (Button2.Enabled = True) Then
                Button2_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmItemTypeSel_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err
        SetFormIcon(Me)
        TextBox1.Text = ""
        m_strSelTypeListNo = "0"
        m_strSelTypeName = ""
        Call RefreshItemList()
        m_blnUpdateFlag = False
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo Err
        If (e.KeyCode = Keys.Enter) Then
            Call RefreshItemList()
        End If
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub Button0_Click(sender As Object, e As System.EventArgs) Handles Button0.Click
        On Error GoTo Err
        Call RefreshItemList()
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub RefreshItemList()
        On Error GoTo Err
        Dim intSelIndex As Integer
        Dim tmpSearch As String
        Dim tmpItem As ListViewItem
        Dim i As Long, lngRecCount As Long
        intSelIndex = 0
        ' Keeps the selected row's position so the same index is reselected after reloading; with
        ' no selection, row 0 is reselected.
        If (ListView1.SelectedItems.Count > 0) Then
            intSelIndex = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()
        sqlstr = "Select ListNo,Item_Type,sysFlag from TR_Item_Type Where Chain_No ='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And SysFlag=0"
        tmpSearch = Trim(TextBox1.Text)
        If (tmpSearch.Length > 0) Then
            ' The filter is an exact match on the trimmed text, with single quotes doubled for the
            ' SQL literal; an empty box lists every type.
            sqlstr = sqlstr & " And (Item_Type='" & tmpSearch.Replace("'", "''") & "')"
        End If
        sqlstr = sqlstr & " Order By Item_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If (mds IsNot Nothing) Then
            If (mds.Tables.Count > 0) Then
                lngRecCount = mds.Tables(0).Rows.Count
                If (lngRecCount > 0) Then
                    lngRecCount = lngRecCount - 1
                    For i = 0 To lngRecCount
                        ' The first column is a 1-based row number; Item_Type goes into
                        ' SubItems(1), which Button2 reads back, and ListNo is kept in Tag.
                        tmpItem = New ListViewItem
                        tmpItem.Text = Trim((i + 1).ToString)
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            tmpItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Type")))
                        Else
                            tmpItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            tmpItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            tmpItem.Tag = "0"
                        End If
                        ListView1.Items.Add(tmpItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' If the reloaded list is shorter than the old index, for example 2 rows when row 3 was
        ' selected, nothing is selected.
        If (ListView1.Items.Count > intSelIndex) Then
            ListView1.Items(intSelIndex).Selected = True
        End If
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(sender As Object, e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As System.EventArgs) Handles Button2.Click
        On Error GoTo Err
        ' An empty list and a list with no selection both show the same one-second toast and leave
        ' the form open.
        If (ListView1.Items.Count <= 0) Then
            ShowTostMessage(Me, "请选择项目类型！", 1000, True)
            Exit Sub
        End If
        If (ListView1.SelectedItems.Count <= 0) Then
            ShowTostMessage(Me, "请选择项目类型！", 1000, True)
            Exit Sub
        End If
        m_strSelTypeListNo = Trim(ListView1.SelectedItems.Item(0).Tag)
        m_strSelTypeName = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button2_Click(sender, e)
    End Sub
End Class
