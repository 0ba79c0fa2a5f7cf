' Saves a new charge or payment line for a room order into TR_Consume_List, and does nothing
' unless m_blnIsNewFlag is set. Two form flags choose the mode: m_blnShowPayFor alone means a
' payment, m_blnShowSocre alone means a charge, and both together means a charge paid at once. The
' routine reads and rounds the amounts, then validates them against configuration and user rights.
' Unless called in barcode mode, it also checks that the room and the order are still valid. It
' then inserts the row, retrying on failure, and finds the new ListNo by matching the inserted
' values. It shares the form fields sqlstr and mds with the rest of the form, plus the order,
' bill-list and room numbers.
Partial Public Class frmConsumeEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns True only after a successful insert. p_blnBarCode skips the item-selection check,
    ''' the negative unit-price check, the negative-amount permission checks and the room and
    ''' order-state checks. Any runtime error jumps to L0.
    ''' </summary>
    Private Function SaveScoreInform(Optional ByVal p_blnBarCode As Boolean = False) As Boolean
        On Error GoTo L0

        ' Set first so that every early Exit Function, and the error handler, reports failure.
        SaveScoreInform = False

        '保存操作
        If m_blnIsNewFlag Then
            Dim l_blnInsertOk As Boolean
            Dim l_fltPayForVal As Double
            Dim l_fltScoreVal As Double
            Dim l_fltScoreUnitPrice As Double
            Dim l_fltScoreCount As Double
            Dim l_strKeyName As String
            Dim l_strKeyCode As String
            l_strKeyName = Trim(TextBox1.Text)
            l_strKeyCode = Trim(TextBox2.Text)
            ' Outside barcode mode, both the item code and the item name must be filled in.
            If p_blnBarCode = False AndAlso (l_strKeyName.Length = 0 Or l_strKeyCode.Length = 0) Then
                MsgBox("请选择要入账的项目信息！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            End If
            '付款信息
            l_fltPayForVal = main_ParamList.StringToDouble(TextBox8.Text)
            ' Amounts are rounded to two decimals before any comparison or SQL text is built, so
            ' 12.3456 is compared and stored as 12.35.
            l_fltPayForVal = Math.Round(l_fltPayForVal, 2)
            ' The rounded payment is kept in the form field even if a later check rejects the
            ' save.
            m_fltPayForVal = l_fltPayForVal
            If Me.m_blnShowPayFor = True Then
                If Trim(ComboBox1.Text).Length = 0 Then
                    MsgBox("请选择付款方式！", MsgBoxStyle.Exclamation, "提示")
                    ' Focus is moved only when the combo box is enabled and its panel is visible.
                    If ComboBox1.Enabled And ItemPanelB.Visible = True Then ComboBox1.Focus()
                    Exit Function
                End If
                ' A zero payment is allowed only when the m_blnPayForAddCanNotValue setting is
                ' True.
                If main_ParamList.m_blnPayForAddCanNotValue = False Then
                    If l_fltPayForVal = 0 Then
                        MsgBox("请输入付款金额！", MsgBoxStyle.Exclamation, "提示")
                        If TextBox8.Enabled And ItemPanelB.Visible = True Then TextBox8.Focus()
                        Exit Function
                    End If
                End If
            End If
            '入账信息
            l_fltScoreUnitPrice = main_ParamList.StringToDouble(TextBox5.Text)
            l_fltScoreUnitPrice = Math.Round(l_fltScoreUnitPrice, 2)
            l_fltScoreCount = main_ParamList.StringToDouble(TextBox6.Text)
            l_fltScoreCount = Math.Round(l_fltScoreCount, 2)
            l_fltScoreVal = main_ParamList.StringToDouble(TextBox7.Text)
            l_fltScoreVal = Math.Round(l_fltScoreVal, 2)
            '验证数量和金额
            If p_blnBarCode = False Then
                ' A negative unit price is refused only while the quantity box is editable, so a
                ' negative total must come from a negative quantity.
                If (l_fltScoreUnitPrice < 0) AndAlso TextBox6.Enabled = True Then
                    MsgBox("单价不能为负数,数量可以为负数！请重新输入！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            ' A zero charge is refused outright when m_blnScoreAddCanNotValue is False. Otherwise
            ' the user must confirm it. In both cases focus goes to the price box if it is
            ' enabled, or else to the quantity box.
            If m_blnShowSocre = True Then
                If main_ParamList.m_blnScoreAddCanNotValue = False Then
                    If l_fltScoreVal = 0 Then
                        MsgBox("入账金额不能为零,请输入相应入账信息！", MsgBoxStyle.Exclamation, "提示")
                        If TextBox5.Enabled = True Then
                            TextBox5.SelectAll()
                            TextBox5.Focus()
                            Exit Function
                        Else
                            If TextBox6.Enabled = True Then
                                TextBox6.SelectAll()
                                TextBox6.Focus()
                            End If
                            Exit Function
                        End If
                    End If
                Else
                    If l_fltScoreVal = 0 Then
                        If MsgBox("入账金额为零,是否继续入账！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then
                            If TextBox5.Enabled = True Then
                                TextBox5.SelectAll()
                                TextBox5.Focus()
                                Exit Function
                            Else
                                If TextBox6.Enabled = True Then
                                    TextBox6.SelectAll()
                                    TextBox6.Focus()
                                End If
                                Exit Function
                            End If
                        End If
                    End If
                End If
            End If
            ' A charge paid at once needs equal amounts after rounding, so a 100.00 charge with a
            ' 99.99 payment is rejected.
            If Me.m_blnShowPayFor = True And m_blnShowSocre = True Then
                '需要同时入账和预付款
                If l_fltScoreVal <> l_fltPayForVal Then
                    MsgBox("入账金额和付款金额不一致,不能保存！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            ' Negative amounts need separate rights, men_bar366 for charges and men_bar367 for
            ' payments. Barcode mode skips both checks.
            If p_blnBarCode = False Then
                If l_fltScoreVal < 0 Then
                    If GetUserLimits("men_bar366") = False Then
                        MsgBox("您没有负数入账的权限[费用],不能保存！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                If l_fltPayForVal < 0 Then
                    If GetUserLimits("men_bar367") = False Then
                        MsgBox("您没有负数入账的权限[付款],不能保存！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
            End If
            '项目信息
            Dim l_strRoomCode As String
            ' The description goes into the Remarks column and the usage log. For a charge on room
            ' 808 with item name X, quantity 2 and price 50, it reads "[808],X,数量:2单价:50", and a
            ' trimmed non-empty TextBox10 adds ", *" and the note.
            l_strRoomCode = "[" & Trim(m_strRoomNo) & "]"
            If Me.m_blnShowPayFor = True And m_blnShowSocre = False Then
                '主单
                If m_strItemName = "预订金" Then
                    l_strRoomCode = l_strRoomCode & ",预定金," & Trim(ComboBox1.Text) & Trim(l_fltPayForVal.ToString)
                Else
                    l_strRoomCode = l_strRoomCode & "," & m_strItemName & "," & Trim(ComboBox1.Text) & Trim(l_fltPayForVal.ToString)
                End If
                ' A pre-authorisation payment is marked in the text here and also through
                ' Credit_Flag in the insert.
                If Me.CheckBox3.Checked = True Then
                    l_strRoomCode = l_strRoomCode & ",[预授权]"
                End If
            ElseIf Me.m_blnShowPayFor = True And m_blnShowSocre = True Then
                '主单扫码
                l_strRoomCode = l_strRoomCode & "," & Trim(TextBox2.Text) & ",数量:" & Trim(l_fltScoreCount.ToString) & "单价:" & Trim(l_fltScoreUnitPrice.ToString) & "," & Trim(ComboBox1.Text)
            Else
                '分单
                l_strRoomCode = l_strRoomCode & "," & Trim(TextBox2.Text) & ",数量:" & Trim(l_fltScoreCount.ToString) & "单价:" & Trim(l_fltScoreUnitPrice.ToString)
            End If
            If Trim(TextBox10.Text).Length > 0 Then
                '有备注
                l_strRoomCode = l_strRoomCode & ", *" & Trim(TextBox10.Text)
            End If
            '获取系统时间
            m_datServerTime = GetServerDate()
            ' For an auto-numbered payment bill, the next number is the stored counter plus one.
            ' If the read fails, the in-memory counter is shown unchanged. The counter is written
            ' back only after a successful insert.
            If Me.m_blnShowPayFor = True And m_blnShowSocre = False Then
                '预付款单号
                If main_ParamList.m_blnPayForBillAutoList = True Then
                    Dim l_strValue As String
                    l_strValue = ""
                    If main_ParamList.GetTRConfigItemFromDB("预付款单号当前流水号", l_strValue) = True Then
                        main_ParamList.m_lngPayForBillNowListNo = main_ParamList.StringToLong(l_strValue) + 1
                    End If
                    TextBox9.Text = Trim(main_ParamList.m_lngPayForBillNowListNo.ToString)
                    TextBox9.Enabled = False
                End If
            End If
            Dim l_blnListOk As Boolean
            l_blnListOk = False
            '非扫码模式检查是否有该房间
            If p_blnBarCode = False Then
                '验证必须为主单
                If m_strRoomNo <> "主单" Then
                    ' m_strBListNo is concatenated without quotes, so it must hold numeric text.
                    sqlstr = "SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND ListNo=" & m_strBListNo & " AND Room_No='" & Replace(m_strRoomNo, "'", "''") & "'"
                    ' The shared DataSet is cleared before each reuse and again after its values
                    ' are read.
                    If mds IsNot Nothing Then mds.Clear()
                    mds = GetDateSet(sqlstr, True, False)
                    If mds IsNot Nothing Then
                        If mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                                    If mds.Tables(0).Rows(0).Item("ListNo") > 0 Then
                                        l_blnListOk = True
                                    End If
                                End If
                            End If
                        End If
                        mds.Clear()
                    End If
                    If l_blnListOk = False Then
                        MsgBox("没有您选择住房信息,请确认房间是否登记单据！" & vbCrLf & "单号:" & m_strOrderNo & vbCrLf & "房号:" & m_strRoomNo & vbCrLf & "该房间可能已经换房、联房、删除排房或取消订单,请确认！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                End If
                '检查单据状态
                Dim l_blnOrderState As Integer
                l_blnOrderState = 0
                ' The database function supplies the order state. A null or missing result counts
                ' as 0, and only state 2 blocks the save.
                sqlstr = "SELECT dbo.TR_GetOrderState('" & Replace(m_strOrderNo, "'", "''") & "') AS OrderState"
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("OrderState")) Then
                                l_blnOrderState = CInt(mds.Tables(0).Rows(0).Item("OrderState"))
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                If l_blnOrderState = 2 Then
                    MsgBox("对不起，单据已取消，不能继续入账！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
            End If
            l_blnInsertOk = False
            ' The 30 column names and the values built below are matched by position, so any
            ' column added or removed needs a matching change in the value string.
            sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,"
            sqlstr = sqlstr & "Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,"
            sqlstr = sqlstr & "Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo) "
            sqlstr = sqlstr & "VALUES('" & Replace(Trim(m_strOrderNo), "'", "''")
            sqlstr = sqlstr & "'," & m_strBListNo
            sqlstr = sqlstr & "," & m_strBListNo
            ' The server time formatted to the second is reused word for word in the ListNo lookup
            ' below, so the WHERE clause matches this row exactly.
            sqlstr = sqlstr & ",'" & Replace(Trim(m_strRoomNo), "'", "''") & "','" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(TextBox1.Text), "'", "''") & "','" & Replace(Trim(TextBox2.Text), "'", "''")
            sqlstr = sqlstr & "','" & Replace(Trim(Me.TextBox2.Tag), "'", "''")
            ' TextBox2.Tag fills Item_Spell, and TextBox3 and TextBox4 fill Item_Type and
            ' Item_Unite. Price and count are written as unquoted numeric literals.
            sqlstr = sqlstr & "','" & Replace(Trim(TextBox3.Text), "'", "''") & "','" & Replace(Trim(TextBox4.Text), "'", "''") & "'," & Trim(l_fltScoreUnitPrice.ToString) & "," & Trim(l_fltScoreCount.ToString)
            ' When there is a charge but no payment, PayFor_Type is written empty even if a
            ' payment method is selected. TextBox9 fills Item_State.
            If l_fltPayForVal = 0 And l_fltScoreVal <> 0 Then
                sqlstr = sqlstr & "," & Trim(l_fltScoreVal.ToString) & ",'" & Replace(Trim(TextBox9.Text), "'", "''") & "','',"
                sqlstr = sqlstr & Trim(l_fltPayForVal.ToString)
            Else
                sqlstr = sqlstr & "," & Trim(l_fltScoreVal.ToString) & ",'" & Replace(Trim(TextBox9.Text), "'", "''") & "','" & Replace(Trim(ComboBox1.Text), "'", "''") & "',"
                sqlstr = sqlstr & Trim(l_fltPayForVal.ToString)
            End If
            ' These three values are Remarks, Credit_Flag (1 when pre-authorisation is checked),
            ' StrikeListNo and HavePrintTimes.
            If Me.CheckBox3.Checked = True Then
                sqlstr = sqlstr & ",'" & Replace(l_strRoomCode, "'", "''") & "',1,0,0"
            Else
                sqlstr = sqlstr & ",'" & Replace(l_strRoomCode, "'", "''") & "',0,0,0"
            End If
            ' By position, this value fills Stock_Flag.
            If CheckBox1.Checked = True Then
                '需要打印
                sqlstr = sqlstr & ",1"
            Else
                sqlstr = sqlstr & ",0"
            End If
            ' By position, CheckBox2 fills VIP_Flag, followed by CheckOk, PayOtherListNo,
            ' PayUpListNo, VBListNo and an empty MBillNo.
            If Me.CheckBox2.Checked = True Then
                '从房号先过账
                sqlstr = sqlstr & ",1,0,0,0,0,''"
            Else
                sqlstr = sqlstr & ",0,0,0,0,0,''"
            End If
            '检查入账商品是否为下吊房号标志
            If Trim(Me.CheckBox1.Tag) = "1" Then
                sqlstr = sqlstr & ",1,'')"
            Else
                sqlstr = sqlstr & ",0,'')"
            End If
            ' The same statement is tried up to three times: once, again after a 60 ms pause, and
            ' a third time after the user dismisses the warning.
            If RunCommSql(sqlstr, True, False, False) Then
                l_blnInsertOk = True
            Else
                System.Threading.Thread.Sleep(60) '停留以下
                If RunCommSql(sqlstr, True, False, False) Then
                    l_blnInsertOk = True
                Else
                    MsgBox("扫码支付成功，酒店软件预付款入账异常！请确认是否入账！", MsgBoxStyle.Information, "提示")
                    If RunCommSql(sqlstr, True, False, False) Then
                        l_blnInsertOk = True
                    End If
                End If
            End If
            ' The insert does not return the new key, so ListNo is found as the MAX over rows that
            ' match every identifying value just written. If two identical entries fall in the
            ' same second, the later ListNo is taken.
            If l_blnInsertOk = True Then
                '查找最大流水号
                m_strListNo = ""
                sqlstr = "SELECT MAX(ListNo)AS MaxListNo FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND BListNo=" & m_strBListNo
                sqlstr = sqlstr & " AND Room_No='" & Replace(m_strRoomNo, "'", "''") & "' AND TradeTime='" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
                sqlstr = sqlstr & "' AND TradeUser='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' AND Item_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' AND Item_Name='" & Replace(Trim(TextBox2.Text), "'", "''")
                sqlstr = sqlstr & "' AND Item_Value=" & Trim(l_fltScoreVal.ToString) & " AND PayFor_Value=" & Trim(l_fltPayForVal.ToString)
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("MaxListNo")) Then
                                m_strListNo = Trim(mds.Tables(0).Rows(0).Item("MaxListNo").ToString)
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                ' The identical lookup is run once more when the first one produced no ListNo.
                ' m_strListNo may still be empty afterwards.
                If m_strListNo.Length < 1 Then
                    sqlstr = "SELECT MAX(ListNo)AS MaxListNo FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND BListNo=" & m_strBListNo
                    sqlstr = sqlstr & " AND Room_No='" & Replace(m_strRoomNo, "'", "''") & "' AND TradeTime='" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
                    sqlstr = sqlstr & "' AND TradeUser='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' AND Item_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' AND Item_Name='" & Replace(Trim(TextBox2.Text), "'", "''")
                    sqlstr = sqlstr & "' AND Item_Value=" & Trim(l_fltScoreVal.ToString) & " AND PayFor_Value=" & Trim(l_fltPayForVal.ToString)
                    If mds IsNot Nothing Then mds.Clear()
                    mds = GetDateSet(sqlstr, True, False)
                    If mds IsNot Nothing Then
                        If mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                If Not IsDBNull(mds.Tables(0).Rows(0).Item("MaxListNo")) Then
                                    m_strListNo = Trim(mds.Tables(0).Rows(0).Item("MaxListNo").ToString)
                                End If
                            End If
                        End If
                        mds.Clear()
                    End If
                End If
                ' The usage log is written for every successful insert, whether or not the ListNo
                ' lookup succeeded.
                WriteUsedInform("客房入账:单号" & m_strOrderNo & ",房号:" & l_strRoomCode)
                If (Me.m_blnShowPayFor = True And m_blnShowSocre = False) Then
                    '预付款单号
                    If main_ParamList.m_blnPayForBillAutoList = True Then
                        ' The payment-bill counter is saved only here, after a successful insert,
                        ' so a failed save leaves the stored counter unchanged.
                        main_ParamList.SaveTRConfigItemToDB("预付款单号当前流水号", main_ParamList.m_lngPayForBillNowListNo.ToString)
                    End If
                End If
                Return True
            Else
                ' The function falls through with its False result after this message.
                MsgBox("支付成功！网络错误，入账失败！", MsgBoxStyle.Exclamation, "提示")
            End If
        End If
        ' Normal exit that skips the error handler. It is also reached directly when
        ' m_blnIsNewFlag is False, and the result then stays False.
        Exit Function
L0:
        ' The error text is shown and cleared, and the function returns the False set at its
        ' start.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误报告")
        Err.Clear()
    End Function
End Class
