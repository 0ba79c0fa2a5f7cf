''' <summary>
''' Lets the user search customer records by a free-text term, pick one, and hand its list number
''' back to the caller. On load, the search box is filled from m_strDefText and RefreshReport runs.
''' RefreshReport builds a TOP-n query from the row-count input and the search text, then fills
''' ListView1 with one item per record and keeps ListNo in each item's Tag. Confirming with Button1,
''' F1, Enter in the list or a double-click copies the selected Tag into m_strSelListNo, sets
''' m_blnUpdateFlag to True and closes the form. Escape or Button2 closes the form with the flag
''' left False, and ButtonX7 opens frmHisCustomSitedList for the selected record.
''' </summary>
Public Class frmHisCustomSelList
    ''' <summary>
    ''' True only after a record has been confirmed, and reset to False on load, so a caller can
    ''' tell a pick from a cancel after the form closes.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Search text the caller may set before showing the form; it is trimmed and placed in TextBox1
    ''' on load.
    ''' </summary>
    Public m_strDefText As String
    ''' <summary>
    ''' Tag of the confirmed item, which holds ListNo as text, or "0" when ListNo was null.
    ''' </summary>
    Public m_strSelListNo As String


    Private Sub frmHisCustomSelList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any runtime error jumps to DealError, which clears it and returns.
        On Error GoTo DealError
        ' 调用函数
        If e.KeyCode = Keys.Escape Then
            ' Shortcuts act only when the matching button is enabled, so disabling a button also
            ' disables its key.
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If

        Exit Sub

DealError:
        Err.Clear()
    End Sub

    Private Sub frmHisCustomSelList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo DealError

        Me.TextBox1.Text = Trim(m_strDefText)
        ' Cleared so that closing without a pick returns an empty list number.
        m_strSelListNo = ""
        ' 进行刷新操作
        Call RefreshReport()
        ' Set after the refresh; only Button1_Click sets it to True.
        m_blnUpdateFlag = False

        Exit Sub

DealError:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo DealError
        Dim mdcNewItem As ListViewItem
        Dim inti As Integer
        Dim intAbsoluteRow As Integer
        Dim intRowCount As Integer
        Dim strInput As String
        Dim intTopRecds As Integer

        ' The selected row's index is remembered so the same position is selected again after the
        ' list is rebuilt; with no selection, row 0 is used.
        intAbsoluteRow = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intAbsoluteRow = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()

        ' The row limit comes from IntegerInput1; for example, 50 gives SELECT TOP 50.
        intTopRecds = Me.IntegerInput1.Value
        sqlstr = "SELECT TOP " + Trim(intTopRecds.ToString) + " ListNo,His_Name,His_Sex,His_IDType,His_IDNo," + _
                    "His_Address,His_TelNo FROM TR_His_Custom_Inform"
        If Trim(Me.TextBox1.Text) <> "" Then
            ' Single quotes are doubled so the text stays inside the SQL string literals, for
            ' example O'Neil becomes O''Neil.
            strInput = Replace(Trim(Me.TextBox1.Text), "'", "''")

            ' Name, sex and ID number must match exactly, while company, area, address, phone and
            ' remarks match as substrings.
            sqlstr = sqlstr + " WHERE (His_Name = '" + strInput + "' OR His_Sex='" + strInput + _
            "' OR His_IDNo ='" + strInput + "' OR His_Company LIKE '%" + strInput + _
            "%' OR His_Area LIKE '%" + strInput + "%' OR His_Address LIKE '%" + strInput + _
            "%' OR His_TelNo LIKE '%" + strInput + "%' OR Remarks LIKE '%" + strInput + _
            "%')"
        End If
        ' Sorted by highest ListNo first, so TOP keeps the n highest list numbers.
        sqlstr = sqlstr + " ORDER BY ListNo DESC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intRowCount = mds.Tables(0).Rows.Count
                If intRowCount > 0 Then
                    ' Turned into the last index for the inclusive loop; for example, 3 rows give
                    ' 0 To 2.
                    intRowCount = intRowCount - 1

                    For inti = 0 To intRowCount
                        mdcNewItem = New ListViewItem

                        ' A null column becomes a single space, so every item has its columns in
                        ' order: name, sex, ID type, ID number, address, phone.
                        If Not IsDBNull(mds.Tables(0).Rows(inti)("His_Name")) Then
                            mdcNewItem.Text = Trim(mds.Tables(0).Rows(inti)("His_Name"))
                        Else
                            mdcNewItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(inti)("His_Sex")) Then
                            mdcNewItem.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("His_Sex")))
                        Else
                            mdcNewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(inti)("His_IDType")) Then
                            mdcNewItem.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("His_IDType")))
                        Else
                            mdcNewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(inti)("His_IDNo")) Then
                            mdcNewItem.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("His_IDNo")))
                        Else
                            mdcNewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(inti)("His_Address")) Then
                            mdcNewItem.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("His_Address")))
                        Else
                            mdcNewItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(inti)("His_TelNo")) Then
                            mdcNewItem.SubItems.Add(Trim(mds.Tables(0).Rows(inti)("His_TelNo")))
                        Else
                            mdcNewItem.SubItems.Add(" ")
                        End If

                        ' ListNo is kept in Tag rather than shown, and Button1_Click and
                        ' ButtonX7_Click read it from there.
                        If Not IsDBNull(mds.Tables(0).Rows(inti)("ListNo")) Then
                            mdcNewItem.Tag = Trim(mds.Tables(0).Rows(inti)("ListNo").ToString)
                        Else
                            mdcNewItem.Tag = "0"
                        End If

                        Me.ListView1.Items.Add(mdcNewItem)
                    Next inti
                End If
            End If

            Call mds.Clear()
        End If


        ' The old index is selected again only if it still exists; for example, a previous index
        ' of 5 with 3 new rows selects nothing.
        If Me.ListView1.Items.Count > intAbsoluteRow Then
            Me.ListView1.Items(intAbsoluteRow).Selected = True
        End If

        Exit Sub
DealError:
        Err.Clear()
    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter reruns the search, and Down moves focus to the list only when it has items.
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


    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If Me.Button1.Enabled = True Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo DealError

        ' Without a selected item nothing happens, so the flag stays False and the form stays
        ' open.
        If Me.ListView1.Items.Count <= 0 Then Exit Sub
        If Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub

        m_strSelListNo = Trim(CStr(Me.ListView1.SelectedItems(0).Tag))
        m_blnUpdateFlag = True
        Me.Close()

        Exit Sub
DealError:
        Err.Clear()
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub ButtonX7_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX7.Click
        On Error GoTo DealError
        If Me.ListView1.Items.Count <= 0 Then Exit Sub
        If Not Me.ListView1.SelectedItems.Count > 0 Then Exit Sub
        Dim HisCust As New frmHisCustomSitedList
        ' The selected record's list number and displayed name go to the detail form, which is
        ' shown modally and disposed after it closes.
        HisCust.m_strHListNo = Trim(CStr(Me.ListView1.SelectedItems(0).Tag))
        HisCust.m_strCustomName = Trim(Me.ListView1.SelectedItems(0).Text)
        HisCust.ShowDialog(Me)
        HisCust.Dispose()
        HisCust = Nothing

        Exit Sub

DealError:
        Err.Clear()

    End Sub

    Private Sub ListView1_DoubleClick1(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        ' A double-click on an item confirms it the same way Button1 does.
        Call Me.Button1_Click(sender, e)
    End Sub
End Class
