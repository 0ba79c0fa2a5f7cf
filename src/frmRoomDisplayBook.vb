''' <summary>
''' Lists a guest's existing bookings from the dataset mds and lets the user either cancel or
''' continue. Load writes the guest name from m_strManName into the heading, fills the list once
''' from the first table of mds, then resets m_blnUpdateFlag. Continue, by button or F1, sets that
''' flag to True before closing, while cancel, by button or Escape, closes with it still False, so
''' whoever opened the form can read the choice afterwards. A third button opens the selected
''' booking in frmBookEdit by its order number.
''' </summary>
Public Class frmRoomDisplayBook



    ''' <summary>
    ''' False after Load and on cancel; True only when the continue path closes the form.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Guest name shown, trimmed, in the heading; it has to be assigned before Load runs to appear
    ''' there.
    ''' </summary>
    Public m_strManName As String

    Private Sub frmRoomDisplayBook_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then '取消按钮 --- 功能键
            Button1_Click(sender, e)

        ElseIf e.KeyCode = Keys.F1 Then '继续按钮 --- 功能键
            ' F1 respects the disabled state, so the continue action cannot run a second time.
            If Button2.Enabled = False Then Exit Sub
            Button2_Click(sender, e)
        End If

    End Sub

    '窗体装载
    Private Sub frmRoomDisplayBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelT1.Text = "宾客 " & Trim(m_strManName) & " 相关预订信息情况如下："
        RefreshOrderRoomList()
        ' Cleared after the list is filled, so the flag starts False whatever value it held
        ' before.
        m_blnUpdateFlag = False
    End Sub

    '刷新
    Private Sub RefreshOrderRoomList()
        ' Any error, such as a missing column or a bad date cast, stops the fill silently and
        ' keeps the rows added so far; mds is then left uncleared.
        On Error GoTo ErrHand
        Dim i As Integer
        Dim TempItem As ListViewItem
        Dim k As Integer
        Dim varDate As Date
        Dim strTemp1 As String

        ListView1.Items.Clear()
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    ' Row count becomes the last index, e.g. 3 rows loop over i = 0, 1, 2.
                    k = k - 1
                    For i = 0 To k
                        TempItem = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
                            TempItem.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            ' Null fields become a single space so every sub-item still lands in
                            ' its own column, because sub-items are matched to columns by
                            ' position.
                            TempItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) = False Then
                            TempItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Name")))
                        Else
                            TempItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Book_LinkMan")) = False Then
                            TempItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Book_LinkMan")))
                        Else
                            TempItem.SubItems.Add(" ")
                        End If

                        ' Check-in cell is the CheckInTime date, or today's date when null, with
                        ' WillTime appended as HH:mm when present, giving "yyyy-MM-dd HH:mm".
                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckInTime")) = False Then
                            varDate = mds.Tables(0).Rows(i).Item("CheckInTime")
                            strTemp1 = varDate.ToString("yyyy-MM-dd")
                        Else
                            varDate = Now()
                            strTemp1 = varDate.ToString("yyyy-MM-dd")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("WillTime")) = False Then
                            varDate = mds.Tables(0).Rows(i).Item("WillTime")
                            strTemp1 = strTemp1 & " " & varDate.ToString("HH:mm")
                        End If
                        TempItem.SubItems.Add(strTemp1)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckOutTime")) = False Then
                            varDate = mds.Tables(0).Rows(i).Item("CheckOutTime")
                            strTemp1 = varDate.ToString("yyyy-MM-dd")
                        Else
                            ' A missing check-out date stays blank rather than defaulting to
                            ' today.
                            strTemp1 = " "
                        End If
                        TempItem.SubItems.Add(strTemp1)

                        '确认天数...
                        If IsDBNull(mds.Tables(0).Rows(i).Item("CheckDays")) = False Then
                            ' Day and room counts show "0" instead of a blank when null.
                            strTemp1 = Trim(mds.Tables(0).Rows(i).Item("CheckDays").ToString)
                        Else
                            strTemp1 = "0"
                        End If
                        TempItem.SubItems.Add(strTemp1)

                        '确认预留数量
                        If IsDBNull(mds.Tables(0).Rows(i).Item("BookCount")) = False Then
                            strTemp1 = Trim(mds.Tables(0).Rows(i).Item("BookCount").ToString)
                        Else
                            strTemp1 = "0"
                        End If
                        TempItem.SubItems.Add(strTemp1)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) = False Then
                            TempItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Custom_Type")))
                        Else
                            TempItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            TempItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            TempItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("MadeTime")) = False Then
                            varDate = mds.Tables(0).Rows(i).Item("MadeTime")
                            strTemp1 = varDate.ToString("yyyy-MM-dd")
                        Else
                            strTemp1 = " "
                        End If
                        TempItem.SubItems.Add(strTemp1)
                        ListView1.Items.Add(TempItem)
                    Next
                End If
            End If
            ' Rows are removed once shown, so a later refresh lists nothing until mds is filled
            ' again.
            mds.Clear()
        End If
        Exit Sub
ErrHand:
        ' Errors are discarded; the form still opens with whatever was listed.
        Err.Clear()
    End Sub
    '取消
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Guards against re-entry; the button is disabled before closing so a repeated click or F1
        ' is ignored.
        If Button2.Enabled = False Then Exit Sub
        Button2.Enabled = False
        m_blnUpdateFlag = True
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click '查看预订单资料---预定单号
        On Error GoTo ErrHand
        Dim strOrdNo As String = ""
        Dim blnUpFlag As Boolean = False
        ' Only the first selected row is used, and its first column holds the order number.
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            strOrdNo = Trim(ListView1.SelectedItems(0).Text)
        End If
        strOrdNo = Trim(strOrdNo)
        If strOrdNo.Length > 0 Then
            ' Edit form opens for an existing order, with no default room, keyed by the selected
            ' order number.
            Dim mForm As New frmBookEdit("", "", "", "", "")
            mForm.m_blnNewFlag = False
            mForm.m_strDefRoomNo = ""
            mForm.m_strOrderNo = strOrdNo
            mForm.ShowDialog()
            If mForm.m_blnUpdateFlag = True Then blnUpFlag = True
            ' Disposed after the modal dialog closes; an error along the way jumps straight to
            ' ErrHand and is discarded.
            mForm.Dispose()
            mForm = Nothing
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
End Class
