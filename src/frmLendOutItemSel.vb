''' <summary>
''' Shows the current chain's lend-out items in a list and, when the user confirms one, copies that
''' row's name, list number, price, value and free status into the public fields, then closes. Load
''' fills the list through RefreshType and then resets the fields. Confirming goes through
''' Button1_Click, reached from the button, F1, Enter or a double-click, and reads the selected
''' row's cells by position. The caller should read the fields after the form closes and rely on
''' them only when m_blnUpdateFlag is True, since cancelling leaves it False. The column order built
''' in RefreshType must match the sub-item indexes read in Button1_Click.
''' </summary>
Public Class frmLendOutItemSel

    Public m_blnUpdateFlag As Boolean
    Public m_strItemName As String
    Public m_strListNo As String
    Public m_fltItemPrice As Double
    Public m_fltItemValue As Double
    Public m_blnIsFreeFlag As Boolean

    ''' <summary>
    ''' Sub-item indexes follow RefreshType's order: 1 price, 2 count, 3 lend count, 4 free mark, 5
    ''' value. The list number comes from Tag, not from a column. Any error, such as a missing
    ''' sub-item, is swallowed. The form then stays open and the flag is not set, but fields
    ''' assigned before the error keep their new values.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrHand
        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub
        m_strItemName = Trim(ListView1.SelectedItems(0).Text)
        m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        m_fltItemPrice = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(1).Text)
        m_fltItemValue = main_ParamList.StringToDouble(ListView1.SelectedItems(0).SubItems(5).Text)
        ' Any mark other than "X" counts as free, which in practice is the check mark RefreshType
        ' writes when FreeFlag > 0.
        If Trim(ListView1.SelectedItems(0).SubItems(4).Text) = "X" Then
            m_blnIsFreeFlag = False
        Else
            m_blnIsFreeFlag = True
        End If
        ' The flag is set only after every field has been read, so True means a complete
        ' selection.
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
ErrHand:
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmLendOutItemSel_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 confirms only while Button1 is enabled, whereas Escape always cancels.
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmLendOutItemSel_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' RefreshType runs first, then the fields are reset, so the list number defaults to "0"
        ' and the flag to False.
        Call RefreshType()
        m_strItemName = ""
        m_strListNo = "0"
        m_fltItemPrice = 0
        m_fltItemValue = 0
        m_blnIsFreeFlag = False
        m_blnUpdateFlag = False
    End Sub

    ''' <summary>
    ''' Rebuilds the list and tries to reselect the previously selected index. That index defaults
    ''' to 0, so the first row is selected after a load. For example, if row 3 was selected and only
    ''' 2 rows come back, nothing is selected.
    ''' </summary>
    Private Sub RefreshType()
        On Error GoTo ErrHand
        Dim varID As Double
        Dim tmpSelIndex As Integer = 0
        Dim lngCount As Long
        Dim lngListNo As Long
        Dim item As ListViewItem
        Dim strHelpRights As String
        If ListView1.SelectedItems.Count > 0 Then
            tmpSelIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Single quotes in the chain number are doubled so the value stays inside the SQL string
        ' literal.
        sqlstr = "SELECT * FROM TR_LendOut_Item WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By ItemName ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' The row count becomes the last index, so 4 rows give a loop from 0 to 3.
                    lngCount = lngCount - 1
                    For lngListNo = 0 To lngCount
                        item = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(lngListNo)("ItemName")) = False Then
                            item.Text = Trim(mds.Tables(0).Rows(lngListNo)("ItemName"))
                        Else
                            ' Null cells become a single space so that each item keeps all six
                            ' columns and the positional indexes stay aligned.
                            item.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngListNo)("ItemPrice")) = False Then
                            varID = mds.Tables(0).Rows(lngListNo)("ItemPrice")
                            item.SubItems.Add(varID.ToString)
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngListNo)("ItemCount")) = False Then
                            varID = mds.Tables(0).Rows(lngListNo)("ItemCount")
                            item.SubItems.Add(varID.ToString)
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngListNo)("LendCount")) = False Then
                            varID = mds.Tables(0).Rows(lngListNo)("LendCount")
                            item.SubItems.Add(varID.ToString)
                        Else
                            item.SubItems.Add(" ")
                        End If
                        ' The free column shows "X" unless FreeFlag is present and greater than 0.
                        strHelpRights = "X"
                        If IsDBNull(mds.Tables(0).Rows(lngListNo)("FreeFlag")) = False Then
                            If mds.Tables(0).Rows(lngListNo)("FreeFlag") > 0 Then
                                strHelpRights = "√"
                            End If
                        End If
                        item.SubItems.Add(strHelpRights)
                        If IsDBNull(mds.Tables(0).Rows(lngListNo)("ItemValue")) = False Then
                            varID = mds.Tables(0).Rows(lngListNo)("ItemValue")
                            item.SubItems.Add(varID.ToString)
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngListNo)("ListNo")) = False Then
                            ' The list number is kept in Tag rather than shown, and Button1_Click
                            ' reads it back from there.
                            item.Tag = Trim(mds.Tables(0).Rows(lngListNo)("ListNo").ToString)
                        Else
                            item.Tag = "0"
                        End If
                        ListView1.Items.Add(item)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If ListView1.Items.Count > tmpSelIndex Then
            ListView1.Items(tmpSelIndex).Selected = True
        End If
        item = Nothing
        Exit Sub
' On error the list may be left partly filled, and no selection is restored.
ErrHand:
        item = Nothing
        Err.Clear()
        Exit Sub
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click confirms exactly as Button1 does, including its error handling.
        Call Button1_Click(sender, e)
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        ' Enter in the list confirms the selected row.
        If (e.KeyCode = Keys.Return) Then
            Call Button1_Click(sender, e)
        End If
    End Sub
End Class
