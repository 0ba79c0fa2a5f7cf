' Lets the user act on the order selected in whichever of the five list tabs is active, either by
' button or by double-clicking the first list. Each button handler reads the order, room and list
' numbers from the selected row according to the tab index. When the row gives no room or list
' number, the handler looks them up in TR_Order_Room_List, then opens an edit or consumption
' dialog. If the dialog reports a change, only the list of the currently selected tab is reloaded.
' Both handlers reuse the form-level sqlstr and mds fields, and any runtime error is cleared and
' the handler ends silently.
Partial Public Class frmSitedManage
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The dialog depends on the resolved values. frmOrderTemp opens when blnAddFlag is set and no
    ''' room or list number is known. Every other case goes to ShowCheckInEdit, with the resolved
    ''' list and room numbers or with "0" and "".
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click

        ' Any runtime error jumps to ErrHandle, which only clears it, so a failed query or dialog
        ' ends the click with no message and no refresh.
        On Error GoTo ErrHandle

        Dim strOrderNo As String
        Dim strListNo As String
        Dim strRoomNo As String
        Dim blnAddFlag As Boolean
        Dim blnUpdateFlag As Boolean

        strRoomNo = ""
        strOrderNo = ""
        strListNo = ""
        blnAddFlag = False
        blnUpdateFlag = False

        ' Tabs 0 and 2 give only the order number. Tabs 1, 3 and 4 also take the room from the
        ' second column and the list number from the row's Tag. Tab 2 always sets blnAddFlag,
        ' while tab 0 sets it only when the second column's Tag is "1".
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                If Me.ListView1.Items.Count > 0 Then
                    If Me.ListView1.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView1.SelectedItems(0).Text)
                        strRoomNo = ""
                        strListNo = ""
                        If Trim(Me.ListView1.SelectedItems(0).SubItems(1).Tag) = "1" Then
                            blnAddFlag = True
                        End If
                    End If
                End If
            Case 1
                If Me.ListView2.Items.Count > 0 Then
                    If Me.ListView2.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView2.SelectedItems(0).Text)
                        strRoomNo = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
                        strListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
                    End If
                End If
            Case 2
                If Me.ListView3.Items.Count > 0 Then
                    If Me.ListView3.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView3.SelectedItems(0).Text)
                        strRoomNo = ""
                        strListNo = ""
                        blnAddFlag = True
                    End If
                End If
            Case 3
                If Me.ListView4.Items.Count > 0 Then
                    If Me.ListView4.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView4.SelectedItems(0).Text)
                        strRoomNo = Trim(Me.ListView4.SelectedItems(0).SubItems(1).Text)
                        strListNo = Trim(Me.ListView4.SelectedItems(0).Tag)
                    End If
                End If
            Case 4
                If Me.ListView5.Items.Count > 0 Then
                    If Me.ListView5.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView5.SelectedItems(0).Text)
                        strRoomNo = Trim(Me.ListView5.SelectedItems(0).SubItems(1).Text)
                        strListNo = Trim(Me.ListView5.SelectedItems(0).Tag)
                    End If
                End If
        End Select

        ' When nothing is selected, strOrderNo stays "" with length 0, so the handler ends here.
        ' Any order number shorter than 10 characters is rejected the same way.
        If Len(strOrderNo) < 10 Then
            Exit Sub
        End If

        ' An empty list number is turned into "0", so the checks below only need to test for "0".
        If strListNo = "" Then
            strListNo = "0"
        End If

        ' Room and list numbers are fetched from the database only for unflagged rows that lack
        ' one of them. Flagged rows keep room "" and go straight to frmOrderTemp.
        If (Len(strRoomNo) = 0 Or strListNo = "0") And blnAddFlag = False Then

            ' Single quotes in the order number are doubled before concatenation; for example,
            ' AB'1 becomes AB''1. Sorting by Room_BillState ascending makes a state-2 row win over
            ' a state-3 row, since only the first row is read.
            sqlstr = "SELECT ListNo,Room_No FROM TR_Order_Room_List WHERE (Room_BillState=2 OR Room_BillState=3) AND Order_No='" & Replace(Trim(strOrderNo), "'", "''") & "'"
            sqlstr = sqlstr & " ORDER BY Room_BillState ASC"
            ' The shared DataSet is cleared before reuse and again after reading, so no rows from
            ' an earlier query remain in it.
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' A DBNull column leaves the earlier value in place: the list number stays
                        ' "0" and the room stays "".
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                            strListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                            strRoomNo = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                        End If
                    End If
                End If
                mds.Clear()
            End If

        End If
        
        ' Example: a tab-0 row whose Tag is not "1" and has no matching room row still has room ""
        ' and list "0" here. It takes the Else branch and calls ShowCheckInEdit with "0" and "".
        If Len(strRoomNo) = 0 Or strListNo = "0" Then
            If blnAddFlag = True Then

                ' m_blnNewFlag is False, so the form gets an existing order number.
                ' m_blnUpdateFlag is read after the modal dialog closes and before the form is
                ' disposed.
                Dim sTempFrm As New frmOrderTemp
                sTempFrm.m_blnNewFlag = False
                sTempFrm.m_strOrderNo = Trim(strOrderNo)
                sTempFrm.ShowDialog(Me)
                If sTempFrm.m_blnUpdateFlag = True Then
                    blnUpdateFlag = True
                End If
                sTempFrm.Dispose()
                sTempFrm = Nothing

            Else
                If ShowCheckInEdit(strOrderNo, "0", "", False, "", False, False, Me, False) = True Then
                    blnUpdateFlag = True
                End If
            End If
        Else
            If ShowCheckInEdit(strOrderNo, strListNo, strRoomNo, False, "", False, False, Me, False) = True Then
                blnUpdateFlag = True
            End If
        End If

        ' The tab index is read again after the dialog closes, and only that tab's list is
        ' refreshed.
        If blnUpdateFlag = True Then
            Select Case Me.SuperTabControl1.SelectedTabIndex
                Case 0
                    RefreshOrderAll()
                Case 1
                    RefreshOrderRoomList()
                Case 2
                    RefreshOrderTemp()
                Case 3
                    RefreshOrderLWJList()
                Case 4
                    RefreshOrderLWJBill()
            End Select
        End If

        Exit Sub

' The error is cleared, not reported; the handler returns as if nothing happened.
ErrHandle:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Double-click prefers the ButtonX5 action when that button is enabled and falls back to
    ''' ButtonX4. If neither is enabled, nothing happens, so the buttons' enabled state controls
    ''' what double-click does.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.ButtonX5.Enabled = True Then
            Me.ButtonX5_Click(sender, e)
        Else
            If Me.ButtonX4.Enabled = True Then
                Me.ButtonX4_Click(sender, e)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Resolves the selected order exactly as ButtonX4_Click does, but then always opens
    ''' ShowOrderConsume, whatever blnAddFlag and the room number turn out to be.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click

        ' As in ButtonX4_Click, errors are swallowed and no list is refreshed.
        On Error GoTo ErrHandle

        Dim strOrderNo As String
        Dim strListNo As String
        Dim strRoomNo As String

        Dim blnAddFlag As Boolean
        Dim blnUpdateFlag As Boolean

        strRoomNo = ""
        strOrderNo = ""
        strListNo = ""
        blnAddFlag = False
        blnUpdateFlag = False

        ' This selection logic copies ButtonX4_Click, so changes to column or Tag meanings must be
        ' made in both handlers.
        Select Case Me.SuperTabControl1.SelectedTabIndex
            Case 0
                If Me.ListView1.Items.Count > 0 Then
                    If Me.ListView1.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView1.SelectedItems(0).Text)
                        strRoomNo = ""
                        strListNo = ""
                        If Trim(Me.ListView1.SelectedItems(0).SubItems(1).Tag) = "1" Then
                            blnAddFlag = True
                        End If
                    End If
                End If
            Case 1
                If Me.ListView2.Items.Count > 0 Then
                    If Me.ListView2.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView2.SelectedItems(0).Text)
                        strRoomNo = Trim(Me.ListView2.SelectedItems(0).SubItems(1).Text)
                        strListNo = Trim(Me.ListView2.SelectedItems(0).Tag)
                    End If
                End If
            Case 2
                If Me.ListView3.Items.Count > 0 Then
                    If Me.ListView3.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView3.SelectedItems(0).Text)
                        strRoomNo = ""
                        strListNo = ""
                        blnAddFlag = True
                    End If
                End If
            Case 3
                If Me.ListView4.Items.Count > 0 Then
                    If Me.ListView4.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView4.SelectedItems(0).Text)
                        strRoomNo = Trim(Me.ListView4.SelectedItems(0).SubItems(1).Text)
                        strListNo = Trim(Me.ListView4.SelectedItems(0).Tag)
                    End If
                End If
            Case 4
                If Me.ListView5.Items.Count > 0 Then
                    If Me.ListView5.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(Me.ListView5.SelectedItems(0).Text)
                        strRoomNo = Trim(Me.ListView5.SelectedItems(0).SubItems(1).Text)
                        strListNo = Trim(Me.ListView5.SelectedItems(0).Tag)
                    End If
                End If
        End Select

        ' An empty or short order number ends the handler before any query or dialog.
        If Len(strOrderNo) < 10 Then
            Exit Sub
        End If

        If strListNo = "" Then
            strListNo = "0"
        End If

        ' Flagged rows skip the lookup, so they reach ShowOrderConsume with list number "0".
        If (Len(strRoomNo) = 0 Or strListNo = "0") And blnAddFlag = False Then

            ' The quote doubling and the state ordering match the lookup in ButtonX4_Click.
            sqlstr = "SELECT ListNo,Room_No FROM TR_Order_Room_List WHERE (Room_BillState=2 OR Room_BillState=3) AND Order_No='" & Replace(Trim(strOrderNo), "'", "''") & "'"
            sqlstr = sqlstr & " ORDER BY Room_BillState ASC"
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                            strListNo = Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                            strRoomNo = Trim(mds.Tables(0).Rows(0).Item("Room_No"))
                        End If
                    End If
                End If
                mds.Clear()
            End If

        End If


        ' Only the order and list numbers are passed. The list number is "0" whenever the row had
        ' none and the lookup was skipped or found nothing.
        If ShowOrderConsume(strOrderNo, strListNo, False, False, Me, False) = True Then
            blnUpdateFlag = True
        End If


        ' The refresh is chosen by the tab selected after the dialog closes, as in ButtonX4_Click.
        If blnUpdateFlag = True Then
            Select Case Me.SuperTabControl1.SelectedTabIndex
                Case 0
                    RefreshOrderAll()
                Case 1
                    RefreshOrderRoomList()
                Case 2
                    RefreshOrderTemp()
                Case 3
                    RefreshOrderLWJList()
                Case 4
                    RefreshOrderLWJBill()
            End Select
        End If

        Exit Sub

' The error is cleared without a message.
ErrHandle:
        Err.Clear()

    End Sub

End Class
