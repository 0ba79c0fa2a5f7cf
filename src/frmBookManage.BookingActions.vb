' Handles the row actions on the booking list screen: editing the selected order, opening its
' consumption view, creating a new booking, and routing focus and the keyboard to the search box.
' Each action first reads the order number from the ListView that belongs to the selected
' SuperTabControl1 tab. It ignores an empty selection and the two fixed label texts, then runs a
' modal dialog. Only when that dialog reports a change does it reload the list of the same tab.
' The handlers use On Error GoTo to clear any error and return quietly, so a failure skips both
' the refresh and the focus step.
Option Strict Off
Option Explicit On

Imports System.Data.SqlClient
Imports System.Management
Imports System.Drawing.Printing.PrinterSettings
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar.Controls
Imports Newtonsoft.Json

Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Opens the selected order for editing. Tabs 0 to 4 supply only the order number, taken from
    ''' the item text. Tab 5 also reads the list number from the item Tag, the room from the Tag of
    ''' sub-item 1 and an action marker from the Tag of sub-item 2.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo Error_Handle
        Dim bIsUpdate As Boolean
        Dim strListNo As String
        Dim strAction As String = ""
        ' strListNo stays "0" for tabs 0 to 4, because no list number is read on those tabs.
        strListNo = "0"
        Dim strOrderNo As String
        Dim strRoomNo As String = ""
        strOrderNo = ""
        bIsUpdate = False

        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                If ListView1.Items.Count > 0 Then
                    If ListView1.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView1.SelectedItems(0).Text)
                    End If
                End If
            Case 1
                If ListView2.Items.Count > 0 Then
                    If ListView2.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView2.SelectedItems(0).Text)
                    End If
                End If
            Case 2
                If ListView3.Items.Count > 0 Then
                    If ListView3.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView3.SelectedItems(0).Text)
                    End If
                End If
            Case 3
                If ListView4.Items.Count > 0 Then
                    If ListView4.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView4.SelectedItems(0).Text)
                    End If
                End If
            Case 4
                If ListView5.Items.Count > 0 Then
                    If ListView5.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView5.SelectedItems(0).Text)
                    End If
                End If
            Case 5
                If ListView6.Items.Count > 0 Then
                    If ListView6.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView6.SelectedItems(0).Text)
                        strListNo = Trim(ListView6.SelectedItems(0).Tag)
                        strRoomNo = Trim(ListView6.SelectedItems(0).SubItems(1).Tag)
                        strAction = Trim(ListView6.SelectedItems(0).SubItems(2).Tag)
                    End If
                End If
        End Select

        strOrderNo = Trim(strOrderNo)
        ' A tab 5 row marked "*" is never opened. A row showing either fixed label text also ends
        ' here without a dialog, and so does an empty selection.
        If strOrderNo = "+已排房信息+" Or strOrderNo = "单号" Or strOrderNo = "" Or strAction = "*" Then
            Exit Sub
        End If
        If strOrderNo.Length > 0 Then
            ' A row marked "+" goes to the check-in editor together with its list and room
            ' numbers. Any other marker, and every row from tabs 0 to 4, opens frmBookEdit for the
            ' existing order.
            If strAction = "+" Then
                If ShowCheckInEdit(strOrderNo, strListNo, strRoomNo, False, "", False, False, Me, False) = True Then bIsUpdate = True
            Else
                Dim frmBookEdit1 As New frmBookEdit("", "", "", "", "")
                frmBookEdit1.m_blnNewFlag = False
                frmBookEdit1.m_strDefRoomNo = ""
                frmBookEdit1.m_strOrderNo = strOrderNo
                ' A form shown with ShowDialog is not disposed when it closes, so m_blnUpdateFlag
                ' can still be read here before Dispose.
                frmBookEdit1.ShowDialog(Me)
                If frmBookEdit1.m_blnUpdateFlag Then bIsUpdate = True
                frmBookEdit1.Dispose()
                frmBookEdit1 = Nothing
            End If
        End If

        ' Only the active tab's list is reloaded, and each tab index maps to its own refresh
        ' routine. ButtonX5 and ButtonX6 use the same mapping.
        If bIsUpdate = True Then
            Select Case SuperTabControl1.SelectedTabIndex
                Case 0
                    Call RefreshOrderAll()
                Case 1
                    Call RefreshBookWillComeOrder()
                Case 2
                    Call RefreshOrderNoCome()
                Case 3
                    Call RefreshBookCancelList()
                Case 4
                    Call RefreshBookCheckInList()
                Case 5
                    Call RefreshBookRoomTypeTJ()
            End Select
        End If

        ' Focus returns to the search box only when it is enabled, because a disabled control
        ' cannot take focus.
        If TextBox1.Enabled = True Then
            TextBox1.Focus()
        End If
        Exit Sub
' Any runtime error above lands here and is cleared. The handler then returns with no message, so
' the refresh and the focus step are skipped.
Error_Handle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking ListView1 edits the order when ButtonX4 is enabled and otherwise falls back
    ''' to the consumption view. With both buttons disabled it does nothing, so the button states
    ''' decide what a double-click may do.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As EventArgs) Handles ListView1.DoubleClick
        If ButtonX4.Enabled = True Then
            ButtonX4_Click(sender, e)
        ElseIf ButtonX5.Enabled = True Then
            ButtonX5_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the consumption view for the selected order. Unlike ButtonX4, it reads only the order
    ''' number on every tab, tab 5 included, and it does not check the "*" marker.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo Error_Handle
        Dim bIsUpdate As Boolean
        Dim strListNo As String
        Dim strOrderNo As String
        Dim strRoomNo As String = ""

        strOrderNo = ""
        strListNo = ""
        bIsUpdate = False

        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                If ListView1.Items.Count > 0 Then
                    If ListView1.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView1.SelectedItems(0).Text)
                    End If
                End If
            Case 1
                If ListView2.Items.Count > 0 Then
                    If ListView2.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView2.SelectedItems(0).Text)
                    End If
                End If
            Case 2
                If ListView3.Items.Count > 0 Then
                    If ListView3.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView3.SelectedItems(0).Text)
                    End If
                End If
            Case 3
                If ListView4.Items.Count > 0 Then
                    If ListView4.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView4.SelectedItems(0).Text)
                    End If
                End If
            Case 4
                If ListView5.Items.Count > 0 Then
                    If ListView5.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView5.SelectedItems(0).Text)
                    End If
                End If
            Case 5
                If ListView6.Items.Count > 0 Then
                    If ListView6.SelectedItems.Count > 0 Then
                        strOrderNo = Trim(ListView6.SelectedItems(0).Text)
                    End If
                End If
        End Select

        strOrderNo = Trim(strOrderNo)
        If strOrderNo = "+已排房信息+" Or strOrderNo = "单号" Or strOrderNo = "" Then
            Exit Sub
        End If
        ' The tab switch never sets strListNo, so it becomes "0" here and the room lookup below
        ' runs every time.
        If strListNo = "" Then
            strListNo = "0"
        End If
        If strRoomNo.Length = 0 Or strListNo = "0" Then
            ' Finds the order's room lines whose Room_BillState is 2 or 3. Single quotes in the
            ' order number are doubled so the number stays one SQL string literal. Sorting by
            ' ascending state makes a state 2 line come first: if an order has lines in states 3
            ' and 2, the state 2 line's ListNo and Room_No are used.
            sqlstr = "SELECT ListNo,Room_No FROM TR_Order_Room_List" _
                   & " WHERE (Room_BillState=2 OR Room_BillState=3)" _
                   & " AND Order_No='" & Replace(Trim(strOrderNo), "'", "''") & "'"
            sqlstr = sqlstr & " ORDER BY Room_BillState ASC"

            ' mds is a form-level DataSet, so it is cleared before being replaced and cleared
            ' again once the first row has been read.
            If Not mds Is Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)

            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' A null column keeps the earlier value. With no matching row at all,
                        ' strListNo stays "0" and strRoomNo stays empty.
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
        ' ShowOrderConsume returning True is the only trigger for the refresh that follows.
        If ShowOrderConsume(strOrderNo, strListNo, False, False, Me, False) = True Then bIsUpdate = True
        If bIsUpdate = True Then
            Select Case SuperTabControl1.SelectedTabIndex
                Case 0
                    Call RefreshOrderAll()
                Case 1
                    Call RefreshBookWillComeOrder()
                Case 2
                    Call RefreshOrderNoCome()
                Case 3
                    Call RefreshBookCancelList()
                Case 4
                    Call RefreshBookCheckInList()
                Case 5
                    Call RefreshBookRoomTypeTJ()
            End Select
        End If

        If TextBox1.Enabled = True Then
            TextBox1.Focus()
        End If
        Exit Sub
Error_Handle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Creates a new booking. frmBookEdit opens with m_blnNewFlag True and an empty order and
    ''' default room, so no list selection is needed.
    ''' </summary>
    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo Error_Handle
        Dim bIsUpdate As Boolean

        bIsUpdate = False

        Dim frmBookEdit1 As New frmBookEdit("", "", "", "", "")

        frmBookEdit1.m_blnNewFlag = True
        frmBookEdit1.m_strDefRoomNo = ""
        frmBookEdit1.m_strOrderNo = ""
        frmBookEdit1.ShowDialog(Me)
        If frmBookEdit1.m_blnUpdateFlag Then bIsUpdate = True

        frmBookEdit1.Dispose()
        frmBookEdit1 = Nothing

        ' The new booking may not belong to the visible tab, but only the active tab's list is
        ' reloaded.
        If bIsUpdate = True Then
            Select Case SuperTabControl1.SelectedTabIndex
                Case 0
                    Call RefreshOrderAll()
                Case 1
                    Call RefreshBookWillComeOrder()
                Case 2
                    Call RefreshOrderNoCome()
                Case 3
                    Call RefreshBookCancelList()
                Case 4
                    Call RefreshBookCheckInList()
                Case 5
                    Call RefreshBookRoomTypeTJ()
            End Select
        End If

        If TextBox1.Enabled = True Then
            TextBox1.Focus()
        End If
        Exit Sub
Error_Handle:
        Call Err.Clear()
    End Sub


    ''' <summary>
    ''' Shared by ComboBox1, ComboBox2 and ComboBox3. After a selection change, focus moves to
    ''' TextBox1, except while m_blnIsFristRef is True, when the handler returns at once.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged, ComboBox3.SelectedIndexChanged
        On Error GoTo Error_Handle
        If m_blnIsFristRef = True Then Exit Sub
        TextBox1.Focus()
        Exit Sub
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        On Error GoTo Error_Handle
        ' Enter runs the search only while ButtonX1 is enabled, so a disabled
        ' search cannot be triggered from the keyboard.
        If e.KeyCode = Keys.Enter Then
            If ButtonX1.Enabled = True Then Call ButtonX1_Click(sender, e)
        End If
        Exit Sub
Error_Handle:
        Call Err.Clear()
    End Sub
End Class
