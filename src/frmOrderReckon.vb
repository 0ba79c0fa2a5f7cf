''' <summary>
''' Settles a guest order at checkout. Load fills the payment types, shows a warning and disables
''' both action buttons when the order is already in state 3, and shows the charge, payment and
''' balance sums. Button1 checks the state again, recomputes the balance and, for a member card,
''' lets frmVIPReadInform pay first. It then books any remaining balance as one payment line, marks
''' every line as settled and sets the order to state 3. Button3 marks the guest as departed but
''' leaves the bill open instead. The public flags tell the caller which of these outcomes happened.
''' </summary>
Public Class frmOrderReckon
    '离店结账：收取余额(总结账)，账目置为已结，单据状态置为 3(已结账)
    Public m_strOrderNo As String
    Public m_strRoomNo As String
    Public m_strBListNo As String
    Public m_strDefCustomNo As String
    Public m_strDefVipSubNo As String

    Public m_blnUpdateFlag As Boolean          '已完成结账
    Public m_blnUpdateGetFlag As Boolean       '结账中获取了会员信息，需重新显示单据
    Public m_blnOtherHaveReckon As Boolean     '单据已被其他人结账
    Public m_blnUpdateConsumeFlag As Boolean   '账目有变化(会员卡已付部分)
    Public m_blnUpdateLiWeiJie As Boolean      '离店未结
    Public m_strNewVIPSubNo As String = ""
    Public m_strNewVIPSubName As String = ""

    ''' <summary>
    ''' Rounded sum of Item_Value (charges), filled by RefreshOrderSum.
    ''' </summary>
    Private m_fltScoreVal As Double
    ''' <summary>
    ''' Rounded sum of PayFor_Value (payments); the balance is always m_fltScoreVal minus this.
    ''' </summary>
    Private m_fltPayForVal As Double

    Private Sub frmOrderReckon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        m_blnUpdateFlag = False
        m_blnUpdateGetFlag = False
        m_blnOtherHaveReckon = False
        m_blnUpdateConsumeFlag = False
        m_blnUpdateLiWeiJie = False
        LabelT1.Text = Trim(m_strOrderNo)
        LabelT2.Text = Trim(m_strRoomNo)
        ComboBox1.Items.Clear()
        Dim lds As DataSet
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='付款方式' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='') ORDER BY Item_Name"
        lds = GetDateSet(sqlstr, True, False)
        If lds IsNot Nothing AndAlso lds.Tables.Count > 0 Then
            For Each row As DataRow In lds.Tables(0).Rows
                If Not IsDBNull(row("Item_Name")) Then ComboBox1.Items.Add(Trim(row("Item_Name")))
            Next
        End If
        ' The fallback entry means the list is never empty, so SelectedIndex = 0 on the next line
        ' is valid.
        If ComboBox1.Items.Count = 0 Then ComboBox1.Items.Add("现金")
        ' Cash is preselected when it is offered; otherwise the first type alphabetically.
        If ComboBox1.Items.Contains("现金") Then ComboBox1.Text = "现金" Else ComboBox1.SelectedIndex = 0
        If GetOrderState() = 3 Then
            MsgBox("该单据已经结账！", MsgBoxStyle.Exclamation, "结账——提示")
            m_blnOtherHaveReckon = True
            Button1.Enabled = False
            Button3.Enabled = False
        End If
        RefreshOrderSum()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns -1 when the order is not found or its state is null, so only an actual 3 counts as
    ''' settled.
    ''' </summary>
    Private Function GetOrderState() As Integer
        Dim lds As DataSet
        GetOrderState = -1
        sqlstr = "SELECT Order_State FROM TR_Order_Inform WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        lds = GetDateSet(sqlstr, True, False)
        If lds IsNot Nothing AndAlso lds.Tables.Count > 0 AndAlso lds.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(lds.Tables(0).Rows(0).Item("Order_State")) Then GetOrderState = CInt(lds.Tables(0).Rows(0).Item("Order_State"))
        End If
    End Function

    ''' <summary>
    ''' Sums the order's charges and payments; credit (pre-authorisation) lines, Credit_Flag 1, are
    ''' left out as in the cashier reports.
    ''' </summary>
    Private Sub RefreshOrderSum()
        Dim lds As DataSet
        m_fltScoreVal = 0
        m_fltPayForVal = 0
        ' Only lines with Credit_Flag 0 or 2 are summed.
        sqlstr = "SELECT SUM(Item_Value) AS SumScore,SUM(PayFor_Value) AS SumPay FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND (Credit_Flag=0 OR Credit_Flag=2)"
        lds = GetDateSet(sqlstr, True, False)
        If lds IsNot Nothing AndAlso lds.Tables.Count > 0 AndAlso lds.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(lds.Tables(0).Rows(0).Item("SumScore")) Then m_fltScoreVal = CDbl(lds.Tables(0).Rows(0).Item("SumScore"))
            If Not IsDBNull(lds.Tables(0).Rows(0).Item("SumPay")) Then m_fltPayForVal = CDbl(lds.Tables(0).Rows(0).Item("SumPay"))
        End If
        m_fltScoreVal = Math.Round(m_fltScoreVal, 2)
        m_fltPayForVal = Math.Round(m_fltPayForVal, 2)
        LabelT3.Text = Trim(m_fltScoreVal.ToString)
        LabelT4.Text = Trim(m_fltPayForVal.ToString)
        ' The balance shown is charges minus payments: 580 charged and 500 paid shows 80.
        LabelT5.Text = Trim(Math.Round(m_fltScoreVal - m_fltPayForVal, 2).ToString)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        ' KeyDown calls this handler directly, so this guard stops a second F1 while a checkout is
        ' running.
        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False
        ' The state is read again because another user may have settled the order since Load.
        If GetOrderState() = 3 Then
            MsgBox("该单据已经被其他人结账！", MsgBoxStyle.Exclamation, "结账——提示")
            m_blnOtherHaveReckon = True
            Me.Close()
            Exit Sub
        End If
        ' The sums are read fresh from the database instead of reusing the values shown on the
        ' form.
        RefreshOrderSum()
        Dim fltBalance As Double = Math.Round(m_fltScoreVal - m_fltPayForVal, 2)
        Dim strPayType As String = Trim(ComboBox1.Text)
        Dim strOrderNo As String = Replace(Trim(m_strOrderNo), "'", "''")
        Dim strUser As String = Replace(Trim(main_ParamList.m_strUserName), "'", "''")
        Dim strTime As String = GetServerDate().ToString("yyyy-MM-dd HH:mm:ss")
        ' An empty payment type falls back to cash.
        If strPayType.Length = 0 Then strPayType = "现金"

        ' A member card is used only when something is owed or refunded; a zero balance goes
        ' straight to settlement.
        If fltBalance <> 0 AndAlso strPayType = "会员卡" Then
            '会员卡结账由会员界面完成付款入账
            Dim frmV As New frmVIPReadInform
            frmV.m_blnOnlyPayFor = True
            frmV.m_blnOnlyReckPswd = True
            frmV.m_blnShowHisList = False
            frmV.m_fltDefScoreVal = fltBalance
            frmV.m_strVIPSubNo = Trim(m_strDefVipSubNo)
            frmV.m_strRoomNo = Trim(m_strRoomNo)
            frmV.m_strOrderNo = Trim(m_strOrderNo)
            frmV.m_strBListNo = Trim(m_strBListNo)
            frmV.ShowDialog(Me)
            Dim blnPaid As Boolean = frmV.m_blnUpdateFlag
            If blnPaid Then
                m_strNewVIPSubNo = Trim(frmV.m_strVIPSubNo)
                m_strNewVIPSubName = Trim(frmV.m_strVIPSubName)
                ' True only when the order had no default member sub number, meaning a member was
                ' picked during payment.
                m_blnUpdateGetFlag = Trim(m_strDefVipSubNo).Length = 0
            End If
            frmV.Dispose()
            If Not blnPaid Then
                Button1.Enabled = True
                Exit Sub
            End If
            RefreshOrderSum()
            fltBalance = Math.Round(m_fltScoreVal - m_fltPayForVal, 2)
            ' If the card covered only part of the balance, the form closes unsettled and raises
            ' m_blnUpdateConsumeFlag.
            If fltBalance <> 0 Then
                '会员卡只付了部分金额，余额改用其他方式结账
                m_blnUpdateConsumeFlag = True
                Me.Close()
                Exit Sub
            End If
        End If

        ' One payment line of the full balance brings the sums level: with 580 charged and 500
        ' paid, PayFor_Value 80 makes SumPay 580. An overpayment gives a negative line. The
        ' invariant culture keeps a dot as decimal separator in the SQL.
        If fltBalance <> 0 Then
            sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,"
            sqlstr = sqlstr & "Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,"
            sqlstr = sqlstr & "Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo) "
            sqlstr = sqlstr & "VALUES('" & strOrderNo & "'," & CLng(Val(m_strBListNo)) & "," & CLng(Val(m_strBListNo)) & ",'" & Replace(Trim(m_strRoomNo), "'", "''") & "','" & strTime & "','" & strUser
            sqlstr = sqlstr & "','','总结账','ZJZ','付款','',0,0,0,'已结','" & Replace(strPayType, "'", "''") & "'," & Trim(fltBalance.ToString(System.Globalization.CultureInfo.InvariantCulture))
            sqlstr = sqlstr & ",'" & Replace(Trim(TextBox1.Text), "'", "''") & "',0,0,0,0,0,1,0,0,0,'',0,'')"
            If RunCommSql(sqlstr, True, False, False) = False Then
                Button1.Enabled = True
                Exit Sub
            End If
        End If

        ' The result is not checked, so the order state is still updated even if this fails.
        sqlstr = "UPDATE TR_Consume_List SET Item_State='已结',CheckOk=1 WHERE Order_No='" & strOrderNo & "' AND CheckOk<>1"
        RunCommSql(sqlstr, True, False, False)
        ' The Order_State<>3 condition leaves an order already settled by someone else with its
        ' ReckonTime and ReckonMan untouched.
        sqlstr = "UPDATE TR_Order_Inform SET Order_State=3,ReckonTime='" & strTime & "',ReckonMan='" & strUser & "' WHERE Order_No='" & strOrderNo & "' AND Order_State<>3"
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("离店结账:单号:" & Trim(m_strOrderNo) & ",房号:" & Trim(m_strRoomNo) & ",结账金额:" & Trim(fltBalance.ToString) & "," & strPayType)
            m_blnUpdateFlag = True
            Me.Close()
            Exit Sub
        End If
        Button1.Enabled = True
        Exit Sub
err_:
        ' Any runtime error re-enables Settle and is dropped; no flag is set, so the caller sees
        ' nothing settled.
        Button1.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '离店未结：客人离店，账单保留待结
        On Error GoTo err_
        If Button3.Enabled = False Then Exit Sub
        If MsgBox("确实要将该单据设为离店未结吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "结账——提示") <> MsgBoxResult.Yes Then Exit Sub
        Button3.Enabled = False
        ' Only SelRoomState and a checkout time set by the database server change; the bill lines
        ' and Order_State stay open for later settlement.
        sqlstr = "UPDATE TR_Order_Inform SET SelRoomState=2,CheckOutTime=GETDATE() WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("离店未结:单号:" & Trim(m_strOrderNo))
            m_blnUpdateLiWeiJie = True
            Me.Close()
            Exit Sub
        End If
        Button3.Enabled = True
        Exit Sub
err_:
        Button3.Enabled = True
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub frmOrderReckon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
