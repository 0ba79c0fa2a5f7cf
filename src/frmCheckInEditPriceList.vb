' Shows and edits the per-day room price list for one booking entry, and can also start a
' long-stay setup. Load cleans up the booking number, fills the list view from
' TR_Order_RoomPrice_List, and enables buttons by user permission and by whether a rate code is
' set. Add, edit and delete go through a child edit dialog or a direct DELETE, and each success
' reloads the list. The caller sets the public fields before showing the form and reads the
' long-stay fields and m_blnUpdateFlag after it closes.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar

Public Class frmCheckInEditPriceList

  ''' <summary>
  ''' Load sets this to False, and only the long-stay path in ButtonX11_Click sets it to True, so
  ''' the caller can tell that long-stay data was returned.
  ''' </summary>
  Public m_blnUpdateFlag As Boolean

  Public m_strBListNo As String       '主单号 
  Public m_strOrderNo As String       '单号
  Public m_strRoomNo As String        '房号

  Public m_datCheckInDay As Date        '入住日
  Public m_datCheckOutDay As Date       '离开日

  Public m_strRateName As String      '房价码

  ''' <summary>
  ''' These three fields are cleared on Load and filled only from the long-stay dialog's results.
  ''' </summary>
  Public m_blnIsLongRoomFlag As Boolean = False       '是否是长包房
  Public m_intRoomFristDayPrice As Integer            '第一天包房价
  Public m_strRoomLongRemarks As String               '长包房备注

  Private Sub Button0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button0.Click
    Me.Close()
  End Sub

  Private Sub frmCheckInEditPriceList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    ' Every handler in this form uses the same pattern: any runtime error jumps to errHand, is
    ' cleared, and the handler ends without a message.
    On Error GoTo errHand

    If e.KeyCode = System.Windows.Forms.Keys.Escape Then
      If Button0.Enabled Then
        Call Button0_Click(sender, e)
      End If
    End If

    Exit Sub
errHand:
    Err.Clear()
  End Sub

  Private Sub frmCheckInEditPriceList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    On Error GoTo errHand

    ' The booking number is concatenated into SQL, so a blank or non-numeric value is replaced by
    ' "0" before any query runs.
    If Trim(m_strBListNo) = "" OrElse Not IsNumeric(m_strBListNo) Then
      m_strBListNo = "0"
    End If

    Call RefreshRoomPriceList()

    ' The add button depends on the permission key "men_bar395". The regenerate button needs a
    ' non-blank rate code.
    If GetUserLimits("men_bar395") = False Then
      Button1.Enabled = False
    Else
      Button1.Enabled = True
    End If

    If Trim(m_strRateName).Length > 0 Then
      ButtonX1.Enabled = True
    Else
      ButtonX1.Enabled = False
    End If

    ' These are reset after the list is loaded, so values left over from an earlier use of the
    ' form instance cannot be read back by the caller.
    m_blnIsLongRoomFlag = False
    m_intRoomFristDayPrice = 0
    m_strRoomLongRemarks = ""
    m_blnUpdateFlag = False

    Exit Sub
errHand:
    Err.Clear()
  End Sub

  Private Sub RefreshRoomPriceList()
    On Error GoTo errHand

    Dim startDay As Date
    Dim intUsedFlag As Integer
    Dim cprice As Double
    Dim i As Integer
    Dim l As ListViewItem
    Dim selectindex As Integer = 0

    ' The selected row index is saved before the list is cleared, so the same position can be
    ' selected again after the reload.
    If ListView1.SelectedItems.Count > 0 Then
      selectindex = ListView1.SelectedItems(0).Index
    End If

    ListView1.Items.Clear()

    sqlstr = "SELECT *,DATEPART(WEEKDAY,HotelDay)AS WeekDay FROM TR_Order_RoomPrice_List WHERE BListNo=" & m_strBListNo & " ORDER BY HotelDay ASC"
    ' The mds dataset is cleared and then replaced by a new query result, with rows ordered by
    ' HotelDay.
    If mds IsNot Nothing Then
      mds.Clear()
    End If
    mds = GetDateSet(sqlstr, True, False)
    If mds IsNot Nothing Then
      If mds.Tables.Count > 0 Then
        If mds.Tables(0).Rows.Count > 0 Then
          For i = 0 To mds.Tables(0).Rows.Count - 1
            l = New ListViewItem
            Dim starttimes As String = ""
            Dim weekday As Integer
            Dim stweekDay As String
            If IsDBNull(mds.Tables(0).Rows(i).Item("HotelDay")) = False Then
              startDay = mds.Tables(0).Rows(i).Item("HotelDay")
              l.Text = startDay.ToString("yyyy-MM-dd")
              ' The day-number column counts from the check-in date, so the check-in day itself
              ' shows as day 1.
              starttimes = Me.GetSitedNowDays(startDay)
            Else
              l.Text = " "
            End If

            weekday = 0
            stweekDay = " "
            If IsDBNull(mds.Tables(0).Rows(i).Item("WeekDay")) = False Then
              weekday = mds.Tables(0).Rows(i).Item("WeekDay")
            End If
            ' DATEPART WEEKDAY values 1 to 7 are shown as Sunday to Saturday labels. A null value
            ' or any other number leaves a blank label.
            Select Case weekday
              Case 1
                stweekDay = "周日"
              Case 2
                stweekDay = "周一"
              Case 3
                stweekDay = "周二"
              Case 4
                stweekDay = "周三"
              Case 5
                stweekDay = "周四"
              Case 6
                stweekDay = "周五"
              Case 7
                stweekDay = "周六"
            End Select

            l.SubItems.Add(stweekDay)
            l.SubItems.Add(starttimes)

            If IsDBNull(mds.Tables(0).Rows(i).Item("RoomPrice")) = False Then
              cprice = mds.Tables(0).Rows(i).Item("RoomPrice")
            Else
              cprice = 0
            End If

            ' The sub-item order is date, weekday, day number, price, trade time and user.
            ' Button3_Click reads the price at sub-item index 3.
            l.SubItems.Add(Trim(cprice.ToString))

            If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
              startDay = mds.Tables(0).Rows(i).Item("TradeTime")
              l.SubItems.Add(startDay.ToString("yyyy-MM-dd HH:mm"))
            Else
              l.SubItems.Add(" ")
            End If

            If IsDBNull(mds.Tables(0).Rows(i).Item("UserName")) = False Then
              l.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("UserName")))
            Else
              l.SubItems.Add(" ")
            End If

            intUsedFlag = 0
            ' Any positive UsedFlag marks the row. The whole row is then coloured because item
            ' style is applied to its sub-items.
            If IsDBNull(mds.Tables(0).Rows(i).Item("UsedFlag")) = False Then
              If mds.Tables(0).Rows(i).Item("UsedFlag") > 0 Then
                intUsedFlag = 1
              End If
            End If

            If intUsedFlag > 0 Then
              l.BackColor = Color.BlanchedAlmond
              l.UseItemStyleForSubItems = True
            End If

            ' The row's ListNo is stored in Tag as text, with "0" when it is null. The edit and
            ' delete handlers use this value to find the record.
            If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
              l.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
            Else
              l.Tag = "0"
            End If

            ListView1.Items.Add(l)
          Next
        End If
      End If
    End If

    ' If the old index is past the end of the reloaded list, nothing is selected. For example, if
    ' row 5 was selected and only 4 rows remain, no row is selected.
    If ListView1.Items.Count > selectindex Then
      ListView1.Items(selectindex).Selected = True
    End If

    Exit Sub
errHand:
    Err.Clear()
  End Sub

  Private Function GetSitedNowDays(ByVal p_datNowDay As Date) As String
    On Error GoTo errHand

    GetSitedNowDays = ""
    Dim intDays As Integer

    ' Example: a hotel day two days after check-in gives a DateDiff of 2, plus 1, which shows as
    ' "第 3 天". If an error occurs, the function returns the empty string set above.
    intDays = DateDiff(DateInterval.Day, m_datCheckInDay, p_datNowDay) + 1

    Return "第 " & Trim(intDays.ToString) & " 天"

errHand:
    Err.Clear()
  End Function

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    On Error GoTo errHand

    Dim NewForm As New frmCheckInEditPriceEdit
    ' The new-entry mode passes ListNo "0". The list reloads only if the dialog reports that it
    ' saved something.
    NewForm.m_blnIsNewFlag = True
    NewForm.m_strBListNo = Trim(m_strBListNo)
    NewForm.m_strListNo = "0"
    NewForm.ShowDialog()
    If NewForm.m_blnUpdateFlag Then
      Call RefreshRoomPriceList()
    End If
    NewForm.Dispose()
    NewForm = Nothing

    Exit Sub
errHand:
    Err.Clear()
  End Sub

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    On Error GoTo errHand

    If ListView1.Items.Count > 0 Then
      If ListView1.SelectedItems.Count > 0 Then
        Dim NewForm As New frmCheckInEditPriceEdit
        NewForm.m_blnIsNewFlag = False
        NewForm.m_strBListNo = Trim(m_strBListNo)
        ' Edit mode passes the selected row's Tag, which is its ListNo, so the dialog can load
        ' that one record.
        NewForm.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        NewForm.ShowDialog()
        If NewForm.m_blnUpdateFlag Then
          Call RefreshRoomPriceList()
        End If
        NewForm.Dispose()
        NewForm = Nothing
      End If
    End If

    Exit Sub
errHand:
    Err.Clear()
  End Sub

  Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
    On Error GoTo errHand

    Dim strListNo As String
    If ListView1.Items.Count > 0 Then
      If ListView1.SelectedItems.Count > 0 Then
        strListNo = Trim(ListView1.SelectedItems(0).Tag)
        If strListNo = "" OrElse Not IsNumeric(strListNo) Then
          strListNo = "0"
        End If
        If MsgBox("确实要删除选择价格项目吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
          ' The log message reads the date and price from the selected item after the DELETE. This
          ' works because the list is only refreshed after logging.
          sqlstr = "DELETE FROM TR_Order_RoomPrice_List WHERE ListNo=" & strListNo
          If RunCommSql(sqlstr, True, True, False) Then
            WriteUsedInform("删除住房价格方案,房号:" & m_strRoomNo & ",单号:" & m_strOrderNo & ",日期:" & Trim(ListView1.SelectedItems(0).Text) & ",价格:" & Trim(ListView1.SelectedItems(0).SubItems(3).Text))
            Call RefreshRoomPriceList()
          End If
        End If
      End If
    End If

    Exit Sub
errHand:
    Err.Clear()
  End Sub

  Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
    On Error GoTo errHand

    Call Button2_Click(sender, e)

    Exit Sub
errHand:
    Err.Clear()
  End Sub

  Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
    On Error GoTo errHand

    If MsgBox("确实要重新生成该房间的住房价格方案吗？" & vbCrLf & "将自动删除该房间的已有价格方案！", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
      ' The stored procedure gets the booking number and the current user name, with single quotes
      ' doubled. The confirmation text says the room's existing price entries will be removed.
      sqlstr = "EXECUTE TR_SetRoomSitedPriceFromRate " & m_strBListNo & ",'" & Replace(main_ParamList.m_strUserName, "'", "''") & "'"
      If RunCommSql(sqlstr, True, False, False) Then
        WriteUsedInform("自动生成住房价格方案,单号:" & m_strOrderNo & ",房号:" & m_strRoomNo & ",日期:" & m_datCheckInDay.ToString("yyyy-MM-dd") & "至" & m_datCheckOutDay.ToString("yyyy-MM-dd"))
        Call RefreshRoomPriceList()
      End If
    End If

    Exit Sub
errHand:
    Err.Clear()
  End Sub

  Private Sub ButtonX11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX11.Click
    On Error GoTo errHand

    Dim blnUpLong As Boolean = False
    Dim newform As New frmCheckInEditRoomLong

    newform.m_strBListNo = m_strBListNo

    newform.ShowDialog()
    ' The long-stay results are copied only when the dialog reports an update. This includes a new
    ' check-out date that replaces the one the caller passed in.
    If newform.m_blnUpdateFlag Then
      m_blnIsLongRoomFlag = True
      m_intRoomFristDayPrice = newform.m_intRoomFristDay
      m_datCheckOutDay = newform.m_datCheckOutDay
      m_strRoomLongRemarks = newform.m_strDefRemarks
      blnUpLong = True
    End If

    newform.Dispose()
    newform = Nothing

    ' Closing the form here with m_blnUpdateFlag set to True hands the long-stay values back to
    ' the caller.
    If blnUpLong Then
      m_blnIsLongRoomFlag = True
      m_blnUpdateFlag = True
      Me.Close()
    End If

    Exit Sub
errHand:
    Err.Clear()
  End Sub

End Class
