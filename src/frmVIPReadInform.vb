''' <summary>
''' Reads one member card and either confirms its member to the caller or, in pay mode, takes an
''' amount off the card balance and posts it to an order. Load gets the sub number from the caller,
''' or from frmVIPReadCard when none is given. LoadVIPInform then fills the labels and the private
''' card number, password and state, which Button1_Click, Button3_Click and PayForByVIPCard all
''' depend on. Results go back through public fields once the form closes: m_blnUpdateFlag,
''' m_strVIPSubNo, m_blnNoUseVIPInform, and the m_*DH* fields after a point exchange.
''' </summary>
Public Class frmVIPReadInform
    '读取会员卡信息：选定会员(可验证密码，入住时可积分兑换)，或用会员卡余额支付账单
    Public m_blnUpdateFlag As Boolean
    Public m_blnOnlyPayFor As Boolean          '会员卡支付模式
    Public m_blnOnlyReckPswd As Boolean        '需要验证会员密码
    Public m_blnShowHisList As Boolean
    Public m_fltDefScoreVal As Double          '默认支付金额
    ''' <summary>
    ''' Sub number in; if it is empty, Load asks the card reader for one. On confirm it is set again
    ''' from LabelT1.
    ''' </summary>
    Public m_strVIPSubNo As String
    Public m_strRoomNo As String
    Public m_strOrderNo As String
    ''' <summary>
    ''' Converted with Val and CLng into both BListNo and OrigBListNo of the payment row, so text
    ''' that is not a number gives 0.
    ''' </summary>
    Public m_strBListNo As String
    Public m_strDefCustomName As String

    Public m_strVIPSubName As String = ""
    Public m_strVIPType As String = ""
    ''' <summary>
    ''' Balance read by LoadVIPInform; after a payment it is replaced by the balance re-read from
    ''' the database.
    ''' </summary>
    Public m_fltLeaveVal As Double
    Public m_blnNoUseVIPInform As Boolean
    ''' <summary>
    ''' Holds the joined VIP_Item/VIP_Main row from the last LoadVIPInform.
    ''' </summary>
    Public m_mds As DataSet
    '积分兑换(入住房号时由 frmVIPIntegralDH 兑换，返回兑换结果)
    Public m_blnDHIntegralFlag As Boolean
    ''' <summary>
    ''' Valid only when m_blnDHIntegralFlag is True; Load resets the flag but not these values.
    ''' </summary>
    Public m_intDHCheckDays As Integer
    Public m_strDHItemName As String = ""
    Public m_fltDHIntegralVal As Double

    ''' <summary>
    ''' Main card number (VIP_Main.VIP_No) that a payment debits; it can differ from the sub number
    ''' the clerk sees.
    ''' </summary>
    Private m_strVIPNo As String = ""
    ''' <summary>
    ''' An empty password turns the password check in Button1_Click off, whatever is typed.
    ''' </summary>
    Private m_strSubPswd As String = ""
    ''' <summary>
    ''' Any value other than 0 blocks both confirming and point exchange.
    ''' </summary>
    Private m_intSubState As Integer

    Private Sub frmVIPReadInform_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_
        m_blnUpdateFlag = False
        m_blnDHIntegralFlag = False
        m_blnNoUseVIPInform = False
        ' Pay mode shows the amount box and hides CheckBox1; the exchange button needs a room
        ' number and is never shown in pay mode.
        Label6.Visible = m_blnOnlyPayFor
        TextBox1.Visible = m_blnOnlyPayFor
        CheckBox1.Visible = Not m_blnOnlyPayFor
        Button3.Visible = Not m_blnOnlyPayFor AndAlso Len(Trim(m_strRoomNo)) > 0
        ' Zero leaves the box empty; otherwise the amount is rounded to 2 places, e.g. 128.456
        ' becomes 128.46.
        TextBox1.Text = IIf(m_fltDefScoreVal = 0, "", Trim(Math.Round(m_fltDefScoreVal, 2).ToString))
        If Trim(m_strVIPSubNo).Length = 0 Then
            '未指定会员则读卡
            Dim frmX As New frmVIPReadCard
            frmX.m_strDefSubNo = ""
            frmX.ShowDialog(Me)
            If frmX.m_blnUpdateFlag Then m_strVIPSubNo = Trim(frmX.m_strSelSubNo)
            frmX.Dispose()
        End If
        ' A cancelled card read leaves the sub number empty, so the lookup finds nothing and the
        ' confirm button stays off.
        If LoadVIPInform() = False Then
            Button1.Enabled = False
            Exit Sub
        End If
        ' A password is asked when the caller wants one or in pay mode. It is waived only for a
        ' pay against an order when the m_blnHaveVIPReckonNoPswd setting is on.
        Dim blnNeedPswd As Boolean = m_blnOnlyReckPswd Or m_blnOnlyPayFor
        If m_blnOnlyPayFor AndAlso main_ParamList.m_blnHaveVIPReckonNoPswd AndAlso Trim(m_strOrderNo).Length > 0 Then blnNeedPswd = False
        Label7.Visible = blnNeedPswd
        TextBox2.Visible = blnNeedPswd
        ' The Tag carries the decision to Button1_Click: "1" means check the password.
        TextBox2.Tag = IIf(blnNeedPswd, "1", "0")
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Function LoadVIPInform() As Boolean
        LoadVIPInform = False
        ' Joins the member row to its card row by sub number; only the first row returned is used.
        sqlstr = "SELECT a.*,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal FROM VIP_Item a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Sub_No='" & Replace(Trim(m_strVIPSubNo), "'", "''") & "'"
        m_mds = GetDateSet(sqlstr, True, False)
        If m_mds Is Nothing OrElse m_mds.Tables.Count = 0 OrElse m_mds.Tables(0).Rows.Count = 0 Then
            ' The message appears only when a number was given, so a cancelled read closes
            ' quietly.
            If Trim(m_strVIPSubNo).Length > 0 Then MsgBox("没有找到会员卡 " & Trim(m_strVIPSubNo) & " 的信息！", MsgBoxStyle.Exclamation, "会员——提示")
            Exit Function
        End If
        With m_mds.Tables(0).Rows(0)
            m_strVIPNo = IIf(IsDBNull(.Item("VIP_No")), "", Trim(.Item("VIP_No").ToString))
            m_strVIPSubName = IIf(IsDBNull(.Item("Sub_Name")), "", Trim(.Item("Sub_Name").ToString))
            m_strVIPType = IIf(IsDBNull(.Item("VIP_Type")), "", Trim(.Item("VIP_Type").ToString))
            m_fltLeaveVal = IIf(IsDBNull(.Item("VIP_LiftSum")), 0, CDbl(.Item("VIP_LiftSum")))
            m_strSubPswd = IIf(IsDBNull(.Item("Sub_Pswd")), "", Trim(.Item("Sub_Pswd").ToString))
            ' Val reads the leading number, so "0" gives 0 and "1" gives 1, and text with no
            ' leading digits gives 0.
            m_intSubState = IIf(IsDBNull(.Item("Sub_State")), 0, CInt(Val(.Item("Sub_State").ToString)))
            LabelT5.Text = IIf(IsDBNull(.Item("VIP_IntegVal")), "0", Trim(.Item("VIP_IntegVal").ToString))
        End With
        LabelT1.Text = Trim(m_strVIPSubNo)
        LabelT2.Text = m_strVIPSubName
        LabelT3.Text = m_strVIPType
        LabelT4.Text = Trim(m_fltLeaveVal.ToString)
        LoadVIPInform = True
    End Function

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_
        ' Needed because F1 calls this handler directly even while the button is disabled.
        If Button1.Enabled = False Then Exit Sub
        If m_intSubState <> 0 Then
            MsgBox("该会员卡已停用，不能使用！", MsgBoxStyle.Exclamation, "会员——提示")
            Exit Sub
        End If
        ' The password is compared exactly after trimming the input; this runs only when Tag is
        ' "1" and the card has a password.
        If Trim(TextBox2.Tag) = "1" AndAlso m_strSubPswd.Length > 0 AndAlso Trim(TextBox2.Text) <> m_strSubPswd Then
            MsgBox("会员密码不正确！", MsgBoxStyle.Exclamation, "会员——提示")
            TextBox2.Text = ""
            TextBox2.Focus()
            Exit Sub
        End If
        If m_blnOnlyPayFor Then
            Dim fltValue As Double = Math.Round(main_ParamList.StringToDouble(TextBox1.Text), 2)
            If fltValue <= 0 Then
                ShowTostMessage(Me, "请输入会员卡支付金额！", 2000, True)
                TextBox1.Focus()
                Exit Sub
            End If
            ' Both sides are rounded to 2 places: with a balance of 80, an entry of 80.004 rounds
            ' to 80.00 and passes, while 80.01 is refused.
            If fltValue > Math.Round(m_fltLeaveVal, 2) Then
                MsgBox("会员卡余额不足！余额:" & Trim(m_fltLeaveVal.ToString), MsgBoxStyle.Exclamation, "会员——提示")
                Exit Sub
            End If
            ' Disabled before posting so a second click or F1 cannot pay twice; each failure path
            ' turns it back on.
            Button1.Enabled = False
            ' Without an order number the amount is only checked against the balance, and nothing
            ' is posted here.
            If Trim(m_strOrderNo).Length > 0 Then
                If PayForByVIPCard(fltValue) = False Then
                    Button1.Enabled = True
                    Exit Sub
                End If
            End If
        Else
            m_blnNoUseVIPInform = CheckBox1.Checked
        End If
        m_strVIPSubNo = Trim(LabelT1.Text)
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
err_:
        ' Any runtime error re-enables the button so the clerk can try again.
        Button1.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Posts the card payment on the order, takes it off the card balance and logs the card's use
    ''' (VIP_Consume_List). The balance is only reduced while it still covers the amount, so two
    ''' desks cannot overdraw the card.
    ''' </summary>
    Private Function PayForByVIPCard(ByVal p_fltValue As Double) As Boolean
        PayForByVIPCard = False
        ' Invariant culture keeps a point as the decimal mark in the SQL text, e.g. 12.5 and never
        ' 12,5.
        Dim strValue As String = Trim(p_fltValue.ToString(System.Globalization.CultureInfo.InvariantCulture))
        sqlstr = "UPDATE VIP_Main SET VIP_LiftSum=VIP_LiftSum-" & strValue & ",VIP_UsedSum=VIP_UsedSum+" & strValue & " WHERE VIP_No='" & Replace(m_strVIPNo, "'", "''") & "' AND VIP_LiftSum>=" & strValue
        If RunCommSql(sqlstr, True, False, False) = False Then Exit Function
        Dim lds As DataSet
        Dim fltLeave As Double = m_fltLeaveVal
        lds = GetDateSet("SELECT VIP_LiftSum FROM VIP_Main WHERE VIP_No='" & Replace(m_strVIPNo, "'", "''") & "'", True, False)
        If lds IsNot Nothing AndAlso lds.Tables.Count > 0 AndAlso lds.Tables(0).Rows.Count > 0 Then
            If Not IsDBNull(lds.Tables(0).Rows(0).Item("VIP_LiftSum")) Then fltLeave = CDbl(lds.Tables(0).Rows(0).Item("VIP_LiftSum"))
        End If
        ' Compares the re-read balance with the one read at load minus the amount. For example, a
        ' balance of 100 and a payment of 30 must read back as 70. Reading 100 (no row matched the
        ' guarded update) or 40 (someone else also paid) stops here before any order row is
        ' written.
        If Math.Round(fltLeave, 2) <> Math.Round(m_fltLeaveVal - p_fltValue, 2) Then
            MsgBox("会员卡余额已变化，扣款未完成，请重新读卡！", MsgBoxStyle.Exclamation, "会员——提示")
            Exit Function
        End If
        sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,"
        sqlstr = sqlstr & "Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,"
        sqlstr = sqlstr & "Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo) "
        sqlstr = sqlstr & "VALUES('" & Replace(Trim(m_strOrderNo), "'", "''") & "'," & CLng(Val(m_strBListNo)) & "," & CLng(Val(m_strBListNo))
        ' "主单" stands in as the room when none was given; the trade time comes from the server
        ' clock.
        sqlstr = sqlstr & ",'" & Replace(Trim(IIf(Trim(m_strRoomNo).Length = 0, "主单", m_strRoomNo)), "'", "''") & "','" & GetServerDate().ToString("yyyy-MM-dd HH:mm:ss") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''")
        ' The card amount goes in PayFor_Value, while Item_Price, Item_Count and Item_Value stay
        ' 0, which marks the row as a payment and not a charge.
        sqlstr = sqlstr & "','','会员卡','HYK','付款','',0,0,0,'','会员卡'," & strValue
        ' Remarks carry the sub number and holder name, separated by "|".
        sqlstr = sqlstr & ",'" & Replace("会员:" & Trim(m_strVIPSubNo) & "|" & m_strVIPSubName, "'", "''") & "',0,0,0,0,1,0,0,0,0,'',0,'')"
        ' If the order row cannot be written, the deduction is put back on both balance columns
        ' and the pay fails.
        If RunCommSql(sqlstr, True, False, False) = False Then
            '入账失败则退回会员卡余额
            RunCommSql("UPDATE VIP_Main SET VIP_LiftSum=VIP_LiftSum+" & strValue & ",VIP_UsedSum=VIP_UsedSum-" & strValue & " WHERE VIP_No='" & Replace(m_strVIPNo, "'", "''") & "'", True, False, False)
            Exit Function
        End If
        '会员卡使用记录(收款记录表的会员卡一栏读取)
        sqlstr = "INSERT INTO VIP_Consume_List(Chain_No,VIP_No,Sub_No,Trade_Date,User_Name,Take_Place,Score_Item,Score_Val,Score_Cash,Score_Other,Integ_Val,LiftSum_Val,"
        sqlstr = sqlstr & "Remarks,OrderNo,PayMent_Type,PayFor_Val,PayFree_Val,PayOtherListNo,PayUpListNo,SalerMan,CommissVal,UserCommVal) "
        sqlstr = sqlstr & "VALUES('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Replace(m_strVIPNo, "'", "''") & "','" & Replace(Trim(m_strVIPSubNo), "'", "''")
        sqlstr = sqlstr & "','" & GetServerDate().ToString("yyyy-MM-dd HH:mm:ss") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','客房','会员卡'," & strValue
        ' LiftSum_Val records the balance after this payment.
        sqlstr = sqlstr & ",0,0,0," & Trim(fltLeave.ToString(System.Globalization.CultureInfo.InvariantCulture)) & ",'" & Replace("房号:" & Trim(m_strRoomNo), "'", "''") & "','" & Replace(Trim(m_strOrderNo), "'", "''") & "','',0,0,0,0,'',0,0)"
        ' The result of this log insert is not checked; the payment already counts as done.
        RunCommSql(sqlstr, True, False, False)
        ' The caller sees the new balance in m_fltLeaveVal.
        m_fltLeaveVal = fltLeave
        WriteUsedInform("会员卡支付:单号:" & Trim(m_strOrderNo) & ",会员:" & Trim(m_strVIPSubNo) & ",金额:" & strValue)
        PayForByVIPCard = True
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        '积分兑换：兑换成功后即确定本会员
        On Error GoTo err_
        ' Same state rule as Button1_Click; a blocked card cannot exchange points.
        If m_intSubState <> 0 Then
            MsgBox("该会员卡已停用，不能使用！", MsgBoxStyle.Exclamation, "会员——提示")
            Exit Sub
        End If
        Dim frmD As New frmVIPIntegralDH
        frmD.m_strVIPNo = m_strVIPNo
        frmD.m_strVIPName = m_strVIPSubName
        frmD.m_strVIPSubNo = Trim(LabelT1.Text)
        frmD.m_strVIPSubName = m_strVIPSubName
        frmD.m_strVIPType = m_strVIPType
        ' The points shown on LabelT5 are handed over as the starting total; Val turns empty text
        ' into 0.
        frmD.m_fltOldIntegral = Val(LabelT5.Text)
        frmD.m_strIntegralRoomNo = Trim(m_strRoomNo)
        frmD.ShowDialog(Me)
        If frmD.m_blnUpdateFlag Then
            m_blnDHIntegralFlag = True
            m_intDHCheckDays = frmD.m_intSelCheckDays
            m_strDHItemName = frmD.m_strDHItemName
            m_fltDHIntegralVal = frmD.m_fltDHIntegralVal
            ' Confirms at once. If the password check then stops it, the form stays open with the
            ' exchange flag already True.
            Button1_Click(sender, e)
        End If
        ' The exchange results are copied out before the dialog is disposed.
        frmD.Dispose()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Closing without setting m_blnUpdateFlag tells the caller it was cancelled.
        Me.Close()
    End Sub

    Private Sub frmVIPReadInform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' F1 confirms and Escape cancels.
        If e.KeyCode = Keys.F1 Then
            Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
    End Sub
End Class
