' Shows a dialog listing the bookings that may occupy room m_strRoomNo, built from the rows of the
' first table in mds. On load the list is filled once and mds is then emptied, so the data is
' shown a single time. Esc or Button1 closes the form with m_blnUpdateFlag left False. F1 or
' Button2 sets the flag to True before closing, which tells a caller reading the flag which way
' the form was left.
Imports DevComponents.DotNetBar

Public Class frmRoomDisplayUsed

    ''' <summary>
    ''' Reset to False on Load and set to True only in Button2_Click, so after closing it is True
    ''' only when the form was left through Button2 or F1.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Must be set before the form loads, because Load reads it for the heading text.
    ''' </summary>
    Public m_strRoomNo As String

    Private Sub frmRoomDisplayUsed_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown

        ' KeyPreview lets the form see Esc and F1 before the focused control.
        If e.KeyCode = Keys.Escape Then
            ' Esc goes through the same path as Button1 and closes without touching
            ' m_blnUpdateFlag.
            Button1_Click(sender, e)
            Exit Sub
        End If

        If e.KeyCode = Keys.F1 Then
            ' The Enabled check keeps F1 from firing Button2 once it has been disabled.
            If Button2.Enabled Then Button2_Click(sender, e)
            Exit Sub
        End If

    End Sub


    Private Sub frmRoomDisplayUsed_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LabelT1.Text = "房间 " & Trim(m_strRoomNo) & " 未来可能占用情况如下："
        RefreshOrderRoomList()
        m_blnUpdateFlag = False
    End Sub

    Private Sub RefreshOrderRoomList()
        Dim Litem As ListViewItem

        ' Any error jumps to L0, where it is cleared silently; the rows added so far stay in the
        ' list and mds.Clear is skipped.
        On Error GoTo L0

        ListView1.Items.Clear()

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                Dim lngCount As Integer = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' The For bounds are inclusive, so 3 rows give i from 0 to 2.
                    lngCount = lngCount - 1
                    Dim dtm As Date
                    For i As Integer = 0 To lngCount
                        Litem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            Litem.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            Litem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) Then
                            Litem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Name")))
                        Else
                            Litem.SubItems.Add(" ")
                        End If

                        Dim strdtm As String = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckInTime")) Then
                            dtm = mds.Tables(0).Rows(i).Item("CheckInTime")
                            strdtm = dtm.ToString("yyyy-MM-dd")
                        Else
                            ' A missing CheckInTime shows today's date; a WillTime of 14:30 is
                            ' then appended to give today's date followed by 14:30.
                            strdtm = Now.ToString("yyyy-MM-dd")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("WillTime")) Then
                            dtm = mds.Tables(0).Rows(i).Item("WillTime")
                            strdtm = strdtm & " " & dtm.ToString("HH:mm")
                        End If
                        Litem.SubItems.Add(strdtm)


                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("CheckOutTime")) Then
                            dtm = mds.Tables(0).Rows(i).Item("CheckOutTime")
                            strdtm = dtm.ToString("yyyy-MM-dd HH:mm")
                        Else
                            strdtm = " "
                        End If
                        Litem.SubItems.Add(strdtm)

                        strdtm = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_BillState")) Then

                            ' Only state codes 0 to 4 get a label; any other value shows a blank.
                            Select Case (mds.Tables(0).Rows(i).Item("Room_BillState"))
                                Case 0
                                    strdtm = "预排"
                                Case 1
                                    strdtm = "预订"
                                Case 2
                                    strdtm = "入住"
                                Case 3
                                    strdtm = "退房"
                                Case 4
                                    strdtm = "取消"
                                Case Else
                                    strdtm = " "
                            End Select
                        End If
                        Litem.SubItems.Add(strdtm)
                        ListView1.Items.Add(Litem)


                    Next i
                End If

            End If

            ' Emptying mds after display means a second call finds no rows.
            mds.Clear()

        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click
        If Button2.Enabled = False Then Exit Sub
        ' Disabling the button first makes repeated clicks or F1 presses after the first do
        ' nothing.
        Button2.Enabled = False
        m_blnUpdateFlag = True
        Me.Close()
    End Sub
End Class
