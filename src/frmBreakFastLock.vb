Option Strict Off
Option Explicit On
''' <summary>
''' Electronic breakfast: the restaurant scans or types the code printed as the voucher's QR code
''' ("BRF:" + ListNo in 8 digits + 2 digits of seconds + BListNo, as frmBreakFastEdit prints it).
''' A voucher of this chain, unused and for today's meal date, is marked used; the list shows the
''' vouchers used today.
''' </summary>
Public Class frmBreakFastLock

    ''' <summary>
    ''' Clears the last result and shows the vouchers used so far today.
    ''' </summary>
    Private Sub frmBreakFastLock_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LabelX2.Text = ""
        Call RefreshUsedList()
    End Sub

    Private Sub RefreshUsedList()
        On Error GoTo err_
        Dim i As Integer
        Dim r As DataRow
        Dim itmX As ListViewItem
        ' Today is taken from the server's clock at midnight, so the list starts at the server's
        ' start of day, not the workstation's.
        Dim datToday As Date = GetServerDate().Date
        ListView1.Items.Clear()
        ' Only used vouchers of the current chain are listed, newest first.
        sqlstr = "SELECT ListNo,Room_No,RoomManName,Meal_Date,UsedTime,UsedMan FROM TR_Room_BreakFast_List WHERE UsedFlag=1 AND UsedTime>='" & datToday.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' ORDER BY UsedTime DESC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                For i = 0 To mds.Tables(0).Rows.Count - 1
                    r = mds.Tables(0).Rows(i)
                    itmX = New ListViewItem(r.Item("ListNo").ToString)
                    itmX.SubItems.Add(Trim(r.Item("Room_No").ToString))
                    itmX.SubItems.Add(Trim(r.Item("RoomManName").ToString))
                    ' Null dates are shown as a single space so that the columns stay aligned.
                    If IsDBNull(r.Item("Meal_Date")) Then itmX.SubItems.Add(" ") Else itmX.SubItems.Add(CDate(r.Item("Meal_Date")).ToString("yyyy-MM-dd"))
                    If IsDBNull(r.Item("UsedTime")) Then itmX.SubItems.Add(" ") Else itmX.SubItems.Add(CDate(r.Item("UsedTime")).ToString("yyyy-MM-dd HH:mm:ss"))
                    itmX.SubItems.Add(Trim(r.Item("UsedMan").ToString))
                    ListView1.Items.Add(itmX)
                Next
            End If
            mds.Clear()
        End If
        Exit Sub
' If an error occurs, the list keeps the rows added before it.
err_:
        Err.Clear()
    End Sub

    ''' <summary>Checks the code and marks its voucher used. Gives back the text shown to the operator.</summary>
    Friend Function UseBreakFastCode(ByVal p_strCode As String) As String
        ' Upper-casing lets a lower-case "brf:" prefix pass the check below.
        Dim strCode As String = Trim(p_strCode).ToUpper()
        Dim lngListNo As Long
        Dim lngBListNo As Long
        Dim r As DataRow
        ' The 15-character minimum covers the 4-character prefix, 8 digits of ListNo, 2 skipped
        ' digits and at least one digit of BListNo. Everything after the prefix must be numeric.
        If strCode.Length < 15 OrElse strCode.StartsWith("BRF:") = False OrElse IsNumeric(Mid(strCode, 5)) = False Then
            Return "无效的早餐券号！"
        End If
        ' Characters 13 and 14 are skipped. For example, "BRF:00001234" followed by "07" and "56"
        ' gives ListNo 1234 and BListNo 56.
        lngListNo = CLng(Mid(strCode, 5, 8))
        lngBListNo = CLng(Mid(strCode, 15))
        ' The voucher is found only when ListNo, BListNo and the current chain all match.
        sqlstr = "SELECT ListNo,Room_No,Meal_Date,UsedFlag,UsedTime,BListNo FROM TR_Room_BreakFast_List WHERE ListNo=" & lngListNo.ToString & " AND BListNo=" & lngBListNo.ToString
        sqlstr = sqlstr & " AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing OrElse mds.Tables.Count = 0 OrElse mds.Tables(0).Rows.Count = 0 Then
            Return "没有该早餐券！"
        End If
        r = mds.Tables(0).Rows(0)
        Dim strRoomNo As String = Trim(r.Item("Room_No").ToString)
        ' A used voucher is refused, and the message shows its room and the time it was used, if
        ' that is recorded.
        If Not IsDBNull(r.Item("UsedFlag")) AndAlso CInt(r.Item("UsedFlag")) = 1 Then
            Return "房号:" & strRoomNo & " 该早餐券已使用！" & IIf(IsDBNull(r.Item("UsedTime")), "", " " & r.Item("UsedTime").ToString)
        End If
        ' The meal date is compared with the server's date by day only, so a voucher for any other
        ' day, or one with no date, is refused.
        If IsDBNull(r.Item("Meal_Date")) OrElse CDate(r.Item("Meal_Date")).Date <> GetServerDate().Date Then
            Return "房号:" & strRoomNo & " 该早餐券不是今天的早餐！"
        End If
        ' The UsedFlag=0 condition keeps a voucher that is already marked used from being stamped
        ' again with a new time or operator.
        sqlstr = "UPDATE TR_Room_BreakFast_List SET UsedFlag=1,UsedTime=GetDate(),UsedMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE UsedFlag=0 AND ListNo=" & lngListNo.ToString
        If RunCommSql(sqlstr, True, False, False) = False Then Return "早餐券使用失败！"
        ' The log entry is written only after the update succeeds.
        WriteUsedInform("电子早餐券使用,房号:" & strRoomNo & ",流水号:" & lngListNo.ToString)
        Return "房号:" & strRoomNo & " 早餐券使用成功！"
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        ' The text returned is shown whether the voucher was accepted or refused. The box is then
        ' emptied and focused for the next code, and the list is reloaded.
        LabelX2.Text = UseBreakFastCode(TextBox1.Text)
        TextBox1.Text = ""
        TextBox1.Focus()
        Call RefreshUsedList()
        Exit Sub
err_:
        LabelX2.Text = Err.Description
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Pressing Enter at the end of a typed or scanned code submits it.
        If e.KeyCode = Keys.Enter Then Call Button1_Click(sender, e)
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
End Class
