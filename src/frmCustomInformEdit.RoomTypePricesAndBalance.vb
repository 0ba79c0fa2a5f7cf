' Keeps a negotiated customer's account and room-type price list in step with the database. The
' balance refresh sums the score and paid amounts for the customer's debt records, stores their
' rounded difference back on the customer record and shows both totals. Two loaders fill the same
' ListView1, from the customer's own room-type prices or from a named rate code's prices, and the
' edit, delete and regenerate actions reload the customer list after a successful command. Each
' routine that runs a query builds it in the shared sqlstr and reads results through the shared
' mds, and each one that traps errors clears them silently.
Partial Public Class frmCustomInformEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo PrcError
        Dim dblSumScore As Double
        Dim dblSumPayFor As Double
        Dim dblHangSumAll As Double
        dblSumScore = 0
        dblSumPayFor = 0
        ' SUM gives NULL when the customer has no debt rows, so the IsDBNull checks below leave
        ' both totals at 0 in that case.
        sqlstr = "SELECT Sum(ScoreValue)AS SumScore,Sum(PayForValue)AS SumPayFor FROM TR_Custom_Dubt_List WHERE CustomListNo=" & Trim(m_strBListNo)
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumScore")) Then dblSumScore = mds.Tables(0).Rows(0)("SumScore")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SumPayFor")) Then dblSumPayFor = mds.Tables(0).Rows(0)("SumPayFor")
                End If
            End If
        End If
        ' The balance is score minus paid, rounded to two places; for example 1500.456 - 300.2
        ' gives 1200.256, stored as 1200.26. ScoreSumAll is written without rounding.
        dblHangSumAll = Math.Round(dblSumScore - dblSumPayFor, 2)

        sqlstr = "UPDATE TR_Custom_Inform SET HangSumAll=" & Trim(dblHangSumAll.ToString) & ",ScoreSumAll=" & Trim(dblSumScore.ToString) _
            & " WHERE ListNo=" & Trim(m_strBListNo)
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("协议客户刷新余额:" & Me.m_strOldCustomNo & "|" & Me.m_strOldCustomName)

            ' The labels, the message and the log entry are updated only when the UPDATE reports
            ' success.
            Me.LabelT4.Text = Trim(dblHangSumAll.ToString)
            Me.LabelT5.Text = Trim(dblSumScore.ToString)
            ShowTostMessage(Me, "已成功刷新协议客户账目金额！", 100, True)
        End If
        ' Exit Sub keeps normal flow out of the handler below; any runtime error above jumps to
        ' PrcError, is cleared, and the rest of the routine is skipped without a message.
        Exit Sub
PrcError:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo PrcError
        ' When m_blnCustomUsedPriceCode is set, the customer's room-type prices cannot be
        ' regenerated, edited or deleted; Button4 and Button6 check the same flag, and the list's
        ' double-click and Enter keys go through Button4.
        If main_ParamList.m_blnCustomUsedPriceCode Then
            Exit Sub
        End If
        If MsgBox("确实要重新初始化房型协议信息吗？一旦重新生成，原来的协议价格将自动删除！", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            ' The stored procedure replaces the existing negotiated prices. The list is reloaded
            ' and the log line written only if the call succeeds.
            sqlstr = "EXECUTE TR_CustomReSetRoomTypePrice " & Trim(m_strBListNo)
            If RunCommSql(sqlstr, True, False, False) Then
                RefreshCustomRoomType()
                WriteUsedInform("协议客户编辑:重新生成房型协议价格.")
            End If
        End If
        Exit Sub
PrcError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Remembers the selected row, reloads ListView1 with the prices of the rate code named in
    ''' TextBoxP1 for the current chain, then reselects that row position if it still exists. These
    ''' items get no Tag.
    ''' </summary>
    Private Sub RefreshCustomRoomTypePriceCode()
        On Error GoTo PrcError
        Dim intRow As Integer
        Dim i As Integer
        Dim dblValue As Double
        intRow = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intRow = Me.ListView1.SelectedItems(0).Index
        End If
        Me.ListView1.Items.Clear()
        ' Single quotes in the chain number and rate name are doubled so the values stay inside
        ' their SQL string literals.
        sqlstr = "SELECT Room_Type,RatePrice FROM TR_Room_Rate_List WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") _
            & "' And RateName='" & Replace(Trim(TextBoxP1.Text), "'", "''") & "'"
        sqlstr &= " ORDER BY Room_Type ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lvi As ListViewItem

                ' i becomes the last row index; with 3 rows j runs 0 to 2 and the first column
                ' shows 1, 2 and 3.
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j As Integer = 0 To i
                        lvi = New ListViewItem
                        lvi.Text = Trim((j + 1).ToString)
                        If Not IsDBNull(mds.Tables(0).Rows(j)("Room_Type")) Then
                            lvi.SubItems.Add(Trim(mds.Tables(0).Rows(j)("Room_Type")))
                        Else
                            ' A NULL column still gets a blank subitem so the later columns stay
                            ' aligned under their headers.
                            lvi.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j)("RatePrice")) Then
                            dblValue = mds.Tables(0).Rows(j)("RatePrice")
                            lvi.SubItems.Add(Trim(dblValue.ToString))
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        Me.ListView1.Items.Add(lvi)
                    Next
                End If
            End If
            ' The shared dataset is emptied once its rows have been copied into the list.
            mds.Clear()
        End If
        ' intRow is 0 when nothing was selected, so a non-empty list ends with its first row
        ' selected; if the old index is past the new end, for example index 4 in a 3-row list,
        ' nothing is selected.
        If Me.ListView1.Items.Count > intRow Then
            Me.ListView1.Items(intRow).Selected = True
        End If
        Exit Sub
PrcError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Same reload pattern as RefreshCustomRoomTypePriceCode, but from the customer's own room-type
    ''' price rows, and each item's Tag keeps the row's ListNo for the edit and delete buttons.
    ''' </summary>
    Private Sub RefreshCustomRoomType()
        On Error GoTo PrcError
        Dim intRow As Integer
        Dim i As Integer
        Dim dblValue As Double
        intRow = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intRow = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()
        sqlstr = "SELECT * FROM TR_Custom_RoomType_List WHERE CustomListNo=" & Trim(m_strBListNo)
        sqlstr &= " ORDER BY RoomType ASC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim lvi As ListViewItem

                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j As Integer = 0 To i
                        lvi = New ListViewItem
                        lvi.Text = Trim((j + 1).ToString)
                        If Not IsDBNull(mds.Tables(0).Rows(j)("RoomType")) Then
                            lvi.SubItems.Add(Trim(mds.Tables(0).Rows(j)("RoomType")))
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("RoomPrice")) Then
                            dblValue = mds.Tables(0).Rows(j)("RoomPrice")
                            lvi.SubItems.Add(Trim(dblValue.ToString))
                        Else
                            lvi.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(j)("ListNo")) Then
                            lvi.Tag = Trim(mds.Tables(0).Rows(j)("ListNo").ToString)
                        Else
                            ' A NULL ListNo is tagged "0", so an edit or delete on that item
                            ' passes 0 as the key.
                            lvi.Tag = "0"
                        End If
                        Me.ListView1.Items.Add(lvi)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView1.Items.Count > intRow Then
            Me.ListView1.Items(intRow).Selected = True
        End If
        Exit Sub
PrcError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the price dialog for the selected row's ListNo and reloads the list only if the dialog
    ''' sets m_blnUpdateFlag; the dialog is disposed either way when no error occurs.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo PrcError
        If main_ParamList.m_blnCustomUsedPriceCode Then
            Exit Sub
        End If
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                Dim _frmCustomInformPrice As New frmCustomInformPrice
                _frmCustomInformPrice.m_strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                _frmCustomInformPrice.ShowDialog()
                If _frmCustomInformPrice.m_blnUpdateFlag Then
                    RefreshCustomRoomType()
                End If
                _frmCustomInformPrice.Dispose()
                _frmCustomInformPrice = Nothing
            End If
        End If
        Exit Sub
PrcError:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click and Enter reuse the edit handler only while Button4 is enabled, so a
        ' disabled button also blocks these shortcuts.
        If Me.Button4.Enabled Then
            Button4_Click(sender, e)
        End If
    End Sub

    Private Sub ListView1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.Button4.Enabled Then
                Button4_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deletes the selected customer room-type price by the ListNo in its Tag after a Yes answer,
    ''' then reloads and logs only when RunCommSql returns True.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo PrcError
        Dim strRoomType As String
        Dim strListNo As String
        If main_ParamList.m_blnCustomUsedPriceCode Then
            Exit Sub
        End If
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                ' SubItems(1) is the room-type column added first in the loaders, and it is used
                ' only in the prompt and the log line.
                strRoomType = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
                strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                If MsgBox("确实要删除 " & strRoomType & " 的协议价格吗？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    sqlstr = "DELETE FROM TR_Custom_RoomType_List WHERE ListNo=" & strListNo
                    If RunCommSql(sqlstr, True, False, False) Then
                        RefreshCustomRoomType()
                        WriteUsedInform("删除房型协议价:协议号" & Trim(Me.m_strOldCustomNo) & ",房型:" & strRoomType)
                    End If
                End If
            End If
        End If
        Exit Sub
PrcError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Seeds the rate-name picker with the current name; when the picker sets m_blnUpdateFlag, the
    ''' chosen name replaces TextBoxP1 and ListView1 is reloaded with that rate code's prices.
    ''' </summary>
    Private Sub ButtonT2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT2.Click
        On Error GoTo PrcError
        Dim _frmRateNameList As New frmRateNameList

        _frmRateNameList.m_strSelRateName = Trim(Me.TextBoxP1.Text)
        _frmRateNameList.ShowDialog()
        If _frmRateNameList.m_blnUpdateFlag Then
            Me.TextBoxP1.Text = Trim(_frmRateNameList.m_strSelRateName)
            RefreshCustomRoomTypePriceCode()
        End If
        _frmRateNameList.Dispose()
        _frmRateNameList = Nothing
        Exit Sub
PrcError:
        Err.Clear()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo PrcError
        ' The timer disables itself first, so each enabling moves focus to TextBoxA1 once.
        Timer1.Enabled = False
        Me.TextBoxA1.Focus()
        Exit Sub
PrcError:
        Err.Clear()
    End Sub

End Class
