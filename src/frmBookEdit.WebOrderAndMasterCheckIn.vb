' Handles two buttons on the booking form. The first takes an order entered in an OTA dialog and
' writes its room type, count and price into the booking grid and, for an existing order, into the
' database. The second marks the whole order as checked in, but only if no room on the order has
' Room_BillState below 2 and the order state is not already above zero. Both build SQL text
' through SqlSafe and share the form's sqlstr and mds fields. Both set m_blnUpdateFlag when they
' change data.
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.DotNetBar
Partial Public Class frmBookEdit
	Inherits DevComponents.DotNetBar.OfficeForm

  ''' <summary>
  ''' Doubles each single quote so the value can sit inside a quoted SQL literal, for example O'Neil
  ''' becomes O''Neil. It does not add the surrounding quotes.
  ''' </summary>
  Private Shared Function SqlSafe(ByVal strValue As String) As String
    Return Replace(strValue, "'", "''")
  End Function

  Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
    On Error GoTo Error_Handler
    '将更改当前预订房型增加订房数量或者新增新房型的订房,拆分订单
    Dim frmOTANewForm As frmOTAOrderInput
    Dim strOTAName As String = ""
    Dim intAddCount As Integer
    Dim dblAddPrice As Double
    Dim strCustomType As String
    Dim strNewRoomType As String
    frmOTANewForm = New frmOTAOrderInput
    frmOTANewForm.ShowDialog()
    ' Everything below runs only when the dialog was confirmed. On cancel, the dialog is just
    ' disposed.
    If frmOTANewForm.m_blnUpdateFlag = True Then
      '已经点击OK键确定了
      strOTAName = frmOTANewForm.strOTATypeName
      strCustomType = frmOTANewForm.m_strCustomType
      strNewRoomType = Trim(frmOTANewForm.m_strRoomType)
      intAddCount = frmOTANewForm.m_intRoomCount
      dblAddPrice = frmOTANewForm.m_fltRoomPrice
      TextBoxMB1.Text = Trim(frmOTANewForm.m_strManName)  '买单人
      TextBoxMB7.Text = Trim(frmOTANewForm.m_strOTABillNo)  '预约编号
      If Trim(TextBoxMB5.Text).Length > 0 Then
        '保证OTA标志只有了一个
        TextBoxMB5.Text = Replace(TextBoxMB5.Text, strOTAName & ":" & Trim(frmOTANewForm.m_strOTABillNo), "")
        TextBoxMB5.Text = strOTAName & ":" & Trim(frmOTANewForm.m_strOTABillNo) & "," & TextBoxMB5.Text
      Else
        TextBoxMB5.Text = strOTAName & ":" & Trim(frmOTANewForm.m_strOTABillNo)
      End If
      TextBoxMB5.Text = Replace(TextBoxMB5.Text, ",,", ",")
      ' Takes the date from the dialog but keeps the time of day already in the picker. The
      ' combined string is converted implicitly back to a date value.
      DateTimeMB1.Value = frmOTANewForm.m_datCheckInDay.ToString("yyyy-MM-dd") & " " & DateTimeMB1.Value.ToString("HH:mm")
      DateTimeMB2.Value = frmOTANewForm.m_datCheckOutDay.ToString("yyyy-MM-dd") & " " & DateTimeMB2.Value.ToString("HH:mm")
      If strCustomType.Length > 0 Then
        '预订房型备注设置
        SetComboxText(strCustomType)
      End If
      Dim lngRommCount As Integer
      Dim intIndex As Integer
      Dim strMsg As String
      ' Needs a room type of at least two characters and a positive count. Otherwise only the
      ' header fields above are updated.
      If strNewRoomType.Length > 1 And intAddCount > 0 Then
        intIndex = GetRoomTypeIndex(strNewRoomType)
        ' GetRoomTypeIndex is treated as 1-based: a value below 1 means the type has no grid row,
        ' so the handler stops without touching the grid or the database.
        If intIndex < 1 Then
          frmOTANewForm.Dispose()
          Exit Sub
        End If
        ' A booking not yet saved is first saved through Button1_Click. The later database step is
        ' skipped while m_blnNewFlag is still True.
        If m_blnNewFlag = True Then
          Call Button1_Click(sender, e)
        End If
        '检测现有的房型行项，找到该房型以后在PASS ROOM数中
        lngRommCount = main_ParamList.StringToLong(ListView1.Items(intIndex - 1).SubItems(3).Tag)
        ListView1.Items(intIndex - 1).SubItems(4).Text = Trim(intAddCount.ToString)
        ListView1.Items(intIndex - 1).SubItems(2).Text = Trim(dblAddPrice.ToString)
        ListView1.Items(intIndex - 1).SubItems(3).Text = Trim((lngRommCount - intAddCount).ToString)
        Call RefreshBookRoomTypeSum()
        If m_blnNewFlag = False Then
          'add a new house type for this book or update it
          If intAddCount = 0 Then
            sqlstr = "DELETE TR_Book_RoomType FROM TR_Book_RoomType a,TR_Order_Inform b" _
                     & " WHERE a.Order_No=b.Order_No" _
                     & " AND b.Chain_No='" & SqlSafe(Trim(main_ParamList.m_strCurrentChainNo)) & "'" _
                     & " AND a.Room_Type='" & SqlSafe(Trim(strNewRoomType)) & "'" _
                     & " AND b.Order_No='" & SqlSafe(Trim(m_strOrderNo)) & "'"
          Else
            ' A single batch updates the existing row for this order and room type if there is
            ' one, and inserts it otherwise. The match also requires the order to belong to the
            ' current chain.
            sqlstr = "IF EXISTS (SELECT a.ListNo FROM TR_Book_RoomType a,TR_Order_Inform b" _
                 & " WHERE a.Order_No=b.Order_No" _
                 & " AND b.Chain_No='" & SqlSafe(Trim(main_ParamList.m_strCurrentChainNo)) & "'" _
                 & " AND a.Room_Type='" & SqlSafe(Trim(strNewRoomType)) & "'" _
                 & " AND b.Order_No='" & SqlSafe(Trim(m_strOrderNo)) & "')"
            sqlstr = sqlstr _
                  & " UPDATE TR_Book_RoomType SET Room_Count=" & Trim(intAddCount.ToString) _
                  & ",RoomPrice=" & Trim(dblAddPrice.ToString) _
                  & " FROM TR_Book_RoomType a,TR_Order_Inform b" _
                  & " WHERE a.Order_No=b.Order_No" _
                  & " AND b.Chain_No='" & SqlSafe(Trim(main_ParamList.m_strCurrentChainNo)) & "'" _
                  & " AND a.Room_Type='" & SqlSafe(strNewRoomType) & "'" _
                  & " AND b.Order_No='" & SqlSafe(m_strOrderNo) & "'"
            sqlstr = sqlstr _
                  & " ELSE INSERT INTO TR_Book_RoomType(Order_No,Room_Type,Room_Count,RoomPrice)" _
                  & " VALUES ('" & SqlSafe(Trim(m_strOrderNo)) & "','" & SqlSafe(Trim(strNewRoomType)) & "'," & Trim(intAddCount.ToString) _
                  & "," & Trim(dblAddPrice.ToString) & ")"
          End If
          If RunCommSql(sqlstr, True, True, False) = True Then
            ' Recomputes the order's BookCount as the sum of Room_Count over all of its room
            ' types, so the header stays in line with the row just written.
            sqlstr = "UPDATE TR_Order_Inform SET BookCount=(SELECT SUM(Room_Count)AS SumCount FROM TR_Book_RoomType WHERE Order_No='" & SqlSafe(Trim(m_strOrderNo)) & "')" _
                & " WHERE Order_No='" & SqlSafe(Trim(m_strOrderNo)) & "'"
            RunCommSql(sqlstr, True, True, False)
            '改变该订单其他的相同房型的价格
            sqlstr = "Update TR_Order_Room_List Set RoomPrice=" & Trim(dblAddPrice.ToString) _
                     & " WHERE order_no='" & SqlSafe(m_strOrderNo) & "' and room_type='" & SqlSafe(strNewRoomType) & "'"
            RunCommSql(sqlstr, True, True, False)
            Call RefreshCheckInRoomList()
            strMsg = "保存预订房型:" & strNewRoomType & ",订房数:" & Trim(intAddCount.ToString) & ",房价:" & Trim(dblAddPrice.ToString) & ",单号:" & m_strOrderNo
            WriteUsedInform(strMsg)
          End If
        End If
        ' Set even when the database step was skipped for a new booking.
        m_blnUpdateFlag = True
      End If
      TextBoxMB7.Focus()
    End If
    frmOTANewForm.Dispose()
    frmOTANewForm = Nothing
    Exit Sub
Error_Handler:
    MsgBox(Err.Description, vbExclamation, "提示")
    Err.Clear()
    ' Disposes the dialog here because the jump to the handler bypasses the normal dispose at the
    ' end.
    If frmOTANewForm IsNot Nothing Then frmOTANewForm.Dispose()
  End Sub

  Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
    ' On any runtime error, execution jumps to Error_Handler, which shows a message, clears the
    ' error and returns.
    On Error GoTo Error_Handler
    If MsgBox("确实要将该预订单状态变更为已入住吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
      Exit Sub
    End If
    Dim intVal As Integer = 0
    ' Counts the rooms on the order whose Room_BillState is below 2. Any such room blocks the
    ' whole-order check-in.
    sqlstr = "SELECT COUNT(ListNo)AS RoomCount FROM TR_Order_Room_List WHERE Room_BillState<2 And Order_No='" & SqlSafe(m_strOrderNo) & "'"
    ' mds is shared form state, so it is cleared before reuse and again after the value is read.
    If mds IsNot Nothing Then
      mds.Clear()
    End If
    mds = GetDateSet(sqlstr, True, False)
    If mds IsNot Nothing Then
      If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
        ' A missing row or a NULL leaves intVal at 0, which lets the check pass.
        If IsDBNull(mds.Tables(0).Rows(0).Item("RoomCount")) = False Then
          intVal = mds.Tables(0).Rows(0).Item("RoomCount")
        End If
      End If
      mds.Clear()
    End If
    If intVal > 0 Then
      '有未接入的房间，不能变更预订状态为已入住
      MsgBox("该预订单中有未接待入住的房间，不能将预订单接待为入住状态！", vbExclamation, "提示")
      Exit Sub
    End If
    intVal = 0
    '检测当前订单是否已经是入住状态
    sqlstr = "SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & SqlSafe(m_strOrderNo) & "'"
    If mds IsNot Nothing Then
      mds.Clear()
    End If
    mds = GetDateSet(sqlstr, True, False)
    If mds IsNot Nothing Then
      If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
        If IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) = False Then
          intVal = mds.Tables(0).Rows(0).Item("Order_State")
        End If
      End If
      mds.Clear()
    End If
    ' Any state above 0 is treated as already received.
    If intVal > 0 Then
      '订单已经接待，不能重复接待
      MsgBox("该预订单已经接待，不能重复接待入住！", vbExclamation, "提示")
      Exit Sub
    End If
    ' Sets the order state to 1 and OTANoShow to 2 together. The label, log entry and button
    ' states change only if RunCommSql reports success.
    sqlstr = "UPDATE TR_Order_Inform SET Order_State=1,OTANoShow=2 WHERE Order_No='" & SqlSafe(Trim(m_strOrderNo)) & "'"
    If RunCommSql(sqlstr, True, True, False) = True Then
      '更新成功
      LabelT2.Text = "入住" 'OTA预定 入住
      '预定接待记数
      WriteUsedInform("预订接待:" & Trim(m_strOrderNo) & ",整单接待操作")
      m_blnUpdateFlag = True
      Call RefreshButtonEnabled()
    End If
    Exit Sub
Error_Handler:
    MsgBox(Err.Description, vbExclamation, "提示")
    Err.Clear()
  End Sub
End Class
