''' <summary>
''' Queues membership text-message reminders by inserting rows into the Web_SMS_Item table. There is
''' one public function per event: account opening, top-up, points adjustment, password change,
''' profile change and phone change, plus a call to a stored procedure. Each SendText function reads
''' the member's VIP_Item row joined to its VIP_Main row and asks SMS_GetModelText for a named
''' template. It then fills the template's [%...%] placeholders, or builds a built-in sentence when
''' no template text comes back, and runs an INSERT through RunCommSql. The functions reuse the
''' shared variables mds and sqlstr, so each call overwrites what the previous one left there.
''' Except SqlQuote, each function traps errors with On Error GoTo and returns whatever its
''' function-name variable held when the failure happened.
''' </summary>
Module mdlSMSTemp
    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a single-quoted SQL literal; for
    ''' example O'Neil becomes O''Neil. Every string value spliced into the statements below passes
    ''' through here.
    ''' </summary>
    Private Function SqlQuote(ByVal p_strValue As String) As String
        Return Replace(p_strValue, "'", "''")
    End Function
    ''' <summary>
    ''' Returns one of three outcomes for a template name. It returns the template text when the row
    ''' is enabled (EnabledFlag above zero). It returns the marker *+* when the row exists but is
    ''' disabled. It returns an empty string when no row matches, the flag is null, an enabled row's
    ''' text is null, or an error occurs. Callers treat *+* as send nothing but report success, and
    ''' empty as use the built-in sentence.
    ''' </summary>
    Private Function SMS_GetModelText(ByVal p_strSMSName As String) As String
        On Error GoTo L0
        '通过消息模板名称，获取模板内容
        SMS_GetModelText = ""
        sqlstr = "SELECT Item_Temp,EnabledFlag FROM Web_SMS_Modul WHERE Item_Name='" & SqlQuote(p_strSMSName) & "'"
        ' mds is shared with the callers, so the previous result is cleared before the variable is
        ' replaced.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        ' GetDateSet is called here with True as its second argument, while the member lookups
        ' below pass False.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Only the first row is read if several templates share the same Item_Name.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("EnabledFlag")) Then
                        ' The flag is compared numerically through late binding, so a zero or
                        ' negative value counts as disabled.
                        If mds.Tables(0).Rows(0).Item("EnabledFlag") > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("Item_Temp")) Then
                                SMS_GetModelText = mds.Tables(0).Rows(0).Item("Item_Temp")
                            End If
                        Else
                            ' Sentinel that cannot be confused with a missing template; every
                            ' caller tests for it before testing for an empty string.
                            SMS_GetModelText = "*+*"
                        End If
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' Exits before the L0 label, so the error branch runs only after a trapped error.
        Return SMS_GetModelText
L0:
        ' Any failure, such as a query error, ends here and returns the value assigned so far.
        ' That is normally the empty string set at entry, which sends callers to their built-in
        ' sentence.
        Err.Clear()
        Return SMS_GetModelText
    End Function
    ''' <summary>
    ''' Queues the account-opening reminder to the phone number the caller passes in. Unlike the
    ''' other SendText functions it does not read SMS_Flag or test the phone length. A message is
    ''' therefore queued whenever SMS is on and the 办卡 template is not disabled. Returns True when
    ''' SMS is switched off or that template is disabled. Otherwise it returns the insert's result,
    ''' or False after a trapped error.
    ''' </summary>
    Public Function SMS_SendTextA(ByVal p_strName As String, ByVal p_strVIPNo As String, ByVal p_strSubNo As String, ByVal p_strTelNo As String) As Boolean
        On Error GoTo L0
        '会员开户的时候,发送到客户的文本提醒
        SMS_SendTextA = False
        ' With SMS switched off globally, the call counts as success, so callers need no separate
        ' check.
        If Not main_ParamList.m_blnSMS_UseFlg Then
            Return True
        End If
        ' Starts from the local clock and is replaced by the database server's GetDate() value
        ' when the member row is found, so message times follow the server clock.
        Dim strNowTime As Date = Now
        Dim strSqlStr As String
        Dim strVipType As String = ""
        ' The string is converted to a Date, so a null or missing birthday prints as 1900-01-01 in
        ' the birthday placeholder.
        Dim dtmBorth As Date = "1900-01-01"
        Dim fltVIP_LiftSum As Double = 0
        Dim fltVIP_IntegVal As Double = 0
        Dim strPswd As String = ""
        ' VIP_No ties the VIP_Item row to its VIP_Main row. The filter needs both the account
        ' number and the sub-number to match, and GetDate() brings back the server time alongside
        ' the member data.
        strSqlStr = "Select b.VIP_Type,a.Sub_Borth,GetDate()AS ServerTime,b.VIP_LiftSum,b.VIP_IntegVal,a.Sub_Pswd From VIP_Item a,VIP_Main b"
        strSqlStr = strSqlStr & " Where a.VIP_No=b.VIP_No And a.VIP_No='" & SqlQuote(Trim(p_strVIPNo)) & "' And Sub_No='" & SqlQuote(Trim(p_strSubNo)) & "'"
        ' When no row matches, every value keeps the default set above, and the message is still
        ' built and queued.
        mds = GetDateSet(strSqlStr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_Type")) Then
                        strVipType = Trim(mds.Tables(0).Rows(0).Item("VIP_Type").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Borth")) Then
                        dtmBorth = CDate(mds.Tables(0).Rows(0).Item("Sub_Borth"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                        strNowTime = CDate(mds.Tables(0).Rows(0).Item("ServerTime"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_LiftSum")) Then
                        fltVIP_LiftSum = CDbl(mds.Tables(0).Rows(0).Item("VIP_LiftSum"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_IntegVal")) Then
                        fltVIP_IntegVal = CDbl(mds.Tables(0).Rows(0).Item("VIP_IntegVal"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Pswd")) Then
                        strPswd = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_Pswd")))
                    End If
                End If
            End If
            mds.Clear()
        End If

        Dim strTextModel As String
        strTextModel = SMS_GetModelText("办卡")
        ' A disabled template means no message is wanted for this event, yet the function still
        ' reports success.
        If strTextModel = "*+*" Then
            Return True
        End If
        ' No usable template, so a fixed sentence is built from only the name, account number and
        ' sub-number given by the caller.
        If strTextModel.Length = 0 Then
            strSqlStr = "尊敬的" & Trim(p_strName) & "您好！您的账户" & Trim(p_strVIPNo)
            strSqlStr = strSqlStr & ",会员号" & Trim(p_strSubNo) & "已经生效起用,敬请妥善保管好您的卡和密码."
        Else
            ' Each placeholder token is replaced in turn. Several tokens are replaced with empty
            ' strings so no raw [%...%] marker remains for them in the sent text.
            strSqlStr = strTextModel.Replace("[%会员名称%]", p_strName)
            strSqlStr = strSqlStr.Replace("[%会员账号%]", p_strVIPNo)
            strSqlStr = strSqlStr.Replace("[%会员号%]", p_strSubNo)
            strSqlStr = strSqlStr.Replace("[%会员类型%]", strVipType)
            strSqlStr = strSqlStr.Replace("[%操作日期%]", strNowTime.ToString("yyyy-MM-dd HH:mm"))
            ' Double.ToString drops trailing zeros, so a balance of 1250.50 prints as 1250.5 and
            ' 300.00 as 300; the decimal separator follows the current culture.
            strSqlStr = strSqlStr.Replace("[%账户余额%]", Trim(fltVIP_LiftSum.ToString))
            strSqlStr = strSqlStr.Replace("[%当前积分%]", Trim(fltVIP_IntegVal.ToString))
            strSqlStr = strSqlStr.Replace("[%消费金额%]", "")
            strSqlStr = strSqlStr.Replace("[%充值金额%]", "")
            strSqlStr = strSqlStr.Replace("[%赠送金额%]", "")
            strSqlStr = strSqlStr.Replace("[%会员生日%]", dtmBorth.ToString("yyyy-MM-dd"))
            ' Branch name, address and phone come from main_ParamList; the phone is inserted
            ' without Trim, while the name and address are trimmed.
            strSqlStr = strSqlStr.Replace("[%分店名称%]", Trim(main_ParamList.m_strCurrentChainName))
            strSqlStr = strSqlStr.Replace("[%分店地址%]", Trim(main_ParamList.m_strCurrentChainAddres))
            strSqlStr = strSqlStr.Replace("[%分店电话%]", main_ParamList.m_strCurrentChainTelNo)
            strSqlStr = strSqlStr.Replace("[%积分调整值%]", "")
            ' Masks the sub-number to its last three characters: 88001234 becomes *234. A
            ' sub-number of three or fewer characters is shown whole after the asterisk.
            strSqlStr = strSqlStr.Replace("[%卡号尾数%]", "*" & Right(p_strSubNo, 3))
            strSqlStr = strSqlStr.Replace("[%新手机号%]", "")
            strSqlStr = strSqlStr.Replace("[%消费点%]", "")
            ' The stored password reaches the message only where the template contains the
            ' password token.
            strSqlStr = strSqlStr.Replace("[%会员密码%]", strPswd)
        End If
        '计算值入到短信发送列表
        sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,"
        sqlstr = sqlstr & "VIP_SubNo,VIP_SubName,Remarks,BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup)"
        ' TradeTime and SMS_SendTime both take the server time and SMS_State starts at 0. The
        ' phone and finished text are trimmed and quoted before splicing. Chain_No is the local
        ' chain number, not the current one used for the branch placeholders.
        sqlstr = sqlstr & "Values(" & "GetDate(),0,'" & SqlQuote(Trim(p_strTelNo)) & "','" & SqlQuote(Trim(strSqlStr)) & "',GetDate(),'" & SqlQuote(Trim(main_ParamList.m_strLocalChainNo)) & "','"
        ' The Remarks column carries a fixed label for the event, 开户提醒 here. BillListNo, SMS_GRP,
        ' SMS_AcconutNo and SMS_Result are left empty, SMS_Retry is 0 and SMS_IsGroup is 1.
        sqlstr = sqlstr & SqlQuote(Trim(p_strSubNo)) & "','" & SqlQuote(Trim(p_strName)) & "','开户提醒','',0,'','','',1)"
        ' The function's result is exactly the insert's success as reported by RunCommSql.
        Return RunCommSql(sqlstr, False, False, False)
L0:
        ' Errors anywhere above, including a failed date or number conversion, return False.
        Err.Clear()
        Return SMS_SendTextA
    End Function

    ''' <summary>
    ''' Queues the top-up reminder to the member's stored phone, reading name, phone and SMS_Flag
    ''' from the database rather than taking them as arguments. It queues nothing and returns False
    ''' when the sub-number is blank, no row matches, SMS_Flag is not above zero, or the stored
    ''' phone is shorter than 10 characters. p_fltPayVal fills the top-up amount and p_fltPayFree
    ''' the bonus amount, both printed as given.
    ''' </summary>
    Public Function SMS_SendTextB(ByVal p_strVIPNo As String, ByVal p_strSubNo As String, ByVal p_fltPayVal As Double, ByVal p_fltPayFree As Double) As Boolean
        On Error GoTo L0
        '充值时,发送到客户的文本提醒
        SMS_SendTextB = False
        If Not main_ParamList.m_blnSMS_UseFlg Then
            Return True
        End If
        ' A blank sub-number fails before any query is run.
        If Trim(p_strSubNo) = "" Then
            Return False
        End If
        Dim strVIPName As String = ""
        Dim strTelNo As String = ""
        Dim blnSMS_Flag As Boolean = False
        Dim strNowTime As Date = Now
        Dim strSqlStr As String
        Dim strVipType As String = ""
        Dim dtmBorth As Date = "1900-01-01"
        Dim fltVIP_LiftSum As Double = 0
        Dim fltVIP_IntegVal As Double = 0
        Dim strPswd As String = ""
        strSqlStr = "Select a.Sub_Name,a.Sub_TelNo,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal,b.SMS_Flag,a.Sub_Borth,GetDate()AS ServerTime,a.Sub_Pswd From VIP_Item a,VIP_Main b"
        strSqlStr = strSqlStr & " Where a.VIP_No=b.VIP_No And a.VIP_No='" & SqlQuote(Trim(p_strVIPNo)) & "' And Sub_No='" & SqlQuote(Trim(p_strSubNo)) & "'"
        mds = GetDateSet(strSqlStr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Name")) Then
                        strVIPName = Trim(mds.Tables(0).Rows(0).Item("Sub_Name").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_Type")) Then
                        strVipType = Trim(mds.Tables(0).Rows(0).Item("VIP_Type").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_TelNo")) Then
                        strTelNo = Trim(mds.Tables(0).Rows(0).Item("Sub_TelNo").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_LiftSum")) Then
                        fltVIP_LiftSum = CDbl(mds.Tables(0).Rows(0).Item("VIP_LiftSum"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_IntegVal")) Then
                        fltVIP_IntegVal = CDbl(mds.Tables(0).Rows(0).Item("VIP_IntegVal"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Borth")) Then
                        dtmBorth = CDate(mds.Tables(0).Rows(0).Item("Sub_Borth"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                        strNowTime = CDate(mds.Tables(0).Rows(0).Item("ServerTime"))
                    End If
                    ' Only a value above zero opts the member in; null, zero or negative leave the
                    ' flag False.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_Flag")) Then
                        If mds.Tables(0).Rows(0).Item("SMS_Flag") > 0 Then
                            blnSMS_Flag = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Pswd")) Then
                        strPswd = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_Pswd")))
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' A missing row also lands here, because the flag defaults to False.
        If blnSMS_Flag = False Then
            Return SMS_SendTextB
        End If
        ' Stored numbers under 10 characters after Trim are skipped; an 11-digit mobile number
        ' passes.
        If strTelNo.Length < 10 Then
            Return SMS_SendTextB
        End If
        Dim strTextModel As String
        strTextModel = SMS_GetModelText("充值")
        If strTextModel = "*+*" Then
            Return True
        End If
        If strTextModel.Length = 0 Then
            ' The built-in sentence holds greeting, masked tail, member type and time, then the
            ' amount. For example, a top-up of 100 with no bonus reads ...充值100元账户余额...元.
            strSqlStr = "尊敬的" & Trim(strVIPName) & "您好,您尾数*" & Right(p_strSubNo, 3) & Trim(strVipType) & "于" & strNowTime.ToString("yyyy-MM-dd HH:mm")
            strSqlStr = strSqlStr & "充值" & Trim(p_fltPayVal.ToString) & "元"
            ' The bonus clause and total appear only for a nonzero bonus: a top-up of 100 with a
            ' bonus of 20 adds 赠送20元,合计120元. before the balance.
            If p_fltPayFree <> 0 Then
                strSqlStr = strSqlStr & "," & "赠送" & Trim(p_fltPayFree.ToString) & "元,合计" & Trim((p_fltPayVal + p_fltPayFree).ToString) & "元."
            End If
            strSqlStr = strSqlStr & "账户余额" & Trim(fltVIP_LiftSum.ToString) & "元"
        Else
            strSqlStr = strTextModel.Replace("[%会员名称%]", strVIPName)
            strSqlStr = strSqlStr.Replace("[%会员账号%]", p_strVIPNo)
            strSqlStr = strSqlStr.Replace("[%会员号%]", p_strSubNo)
            strSqlStr = strSqlStr.Replace("[%会员类型%]", strVipType)
            strSqlStr = strSqlStr.Replace("[%操作日期%]", strNowTime.ToString("yyyy-MM-dd HH:mm"))
            strSqlStr = strSqlStr.Replace("[%账户余额%]", Trim(fltVIP_LiftSum.ToString))
            strSqlStr = strSqlStr.Replace("[%当前积分%]", Trim(fltVIP_IntegVal.ToString))
            ' Unlike the account-opening message, the spending token becomes 0 here rather than
            ' empty, while the top-up and bonus tokens take the amounts passed in.
            strSqlStr = strSqlStr.Replace("[%消费金额%]", "0")
            strSqlStr = strSqlStr.Replace("[%充值金额%]", Trim(p_fltPayVal.ToString))
            strSqlStr = strSqlStr.Replace("[%赠送金额%]", Trim(p_fltPayFree.ToString))
            strSqlStr = strSqlStr.Replace("[%会员生日%]", dtmBorth.ToString("yyyy-MM-dd"))
            strSqlStr = strSqlStr.Replace("[%分店名称%]", Trim(main_ParamList.m_strCurrentChainName))
            strSqlStr = strSqlStr.Replace("[%分店地址%]", Trim(main_ParamList.m_strCurrentChainAddres))
            strSqlStr = strSqlStr.Replace("[%分店电话%]", main_ParamList.m_strCurrentChainTelNo)
            strSqlStr = strSqlStr.Replace("[%积分调整值%]", "")
            strSqlStr = strSqlStr.Replace("[%卡号尾数%]", "*" & Right(p_strSubNo, 3))
            strSqlStr = strSqlStr.Replace("[%新手机号%]", "")
            strSqlStr = strSqlStr.Replace("[%消费点%]", "")
            strSqlStr = strSqlStr.Replace("[%会员密码%]", strPswd)
        End If
        '计算值入到短信发送列表
        sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,"
        sqlstr = sqlstr & "VIP_SubNo,VIP_SubName,Remarks,BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup)"
        sqlstr = sqlstr & "Values(" & "GetDate(),0,'" & SqlQuote(Trim(strTelNo)) & "','" & SqlQuote(Trim(strSqlStr)) & "',GetDate(),'" & SqlQuote(Trim(main_ParamList.m_strLocalChainNo)) & "','"
        ' The Remarks label 充值提醒 marks the row as a top-up reminder.
        sqlstr = sqlstr & SqlQuote(Trim(p_strSubNo)) & "','" & SqlQuote(Trim(strVIPName)) & "','充值提醒','',0,'','','',1)"
        Return RunCommSql(sqlstr, False, False, False)
L0:
        Err.Clear()
        Return SMS_SendTextB
    End Function
    ''' <summary>
    ''' Queues a points-adjustment reminder. The sign of p_fltDoVal picks between the 积分增加 and 积分减少
    ''' templates, and its absolute value is what the message shows. Name, phone, balance and points
    ''' come from the database. It has the same exits as the top-up function: a blank sub-number,
    ''' missing row, SMS_Flag not above zero or stored phone under 10 characters all return False
    ''' without queuing. A non-blank p_strRemarks is appended in parentheses.
    ''' </summary>
    Public Function SMS_SendTextC(ByVal p_strVIPNo As String, ByVal p_strSubNo As String, ByVal p_fltDoVal As Double, ByVal p_strRemarks As String) As Boolean
        On Error GoTo L0
        '积分调整时,发送到客户的文本提醒
        SMS_SendTextC = False
        If Not main_ParamList.m_blnSMS_UseFlg Then
            Return True
        End If
        If Trim(p_strSubNo) = "" Then
            Return False
        End If
        Dim strVIPName As String = ""
        Dim strTelNo As String = ""
        Dim blnSMS_Flag As Boolean = False
        Dim strNowTime As Date = Now
        Dim strSqlStr As String
        Dim strVipType As String = ""
        Dim dtmBorth As Date = "1900-01-01"
        Dim fltVIP_LiftSum As Double = 0
        Dim fltVIP_IntegVal As Double = 0
        Dim strPswd As String = ""
        strSqlStr = "Select a.Sub_Name,a.Sub_TelNo,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal,b.SMS_Flag,a.Sub_Borth,GetDate()AS ServerTime,a.Sub_Pswd From VIP_Item a,VIP_Main b"
        strSqlStr = strSqlStr & " Where a.VIP_No=b.VIP_No And a.VIP_No='" & SqlQuote(Trim(p_strVIPNo)) & "' And Sub_No='" & SqlQuote(Trim(p_strSubNo)) & "'"
        mds = GetDateSet(strSqlStr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Name")) Then
                        strVIPName = Trim(mds.Tables(0).Rows(0).Item("Sub_Name").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_Type")) Then
                        strVipType = Trim(mds.Tables(0).Rows(0).Item("VIP_Type").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_TelNo")) Then
                        strTelNo = Trim(mds.Tables(0).Rows(0).Item("Sub_TelNo").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_LiftSum")) Then
                        fltVIP_LiftSum = CDbl(mds.Tables(0).Rows(0).Item("VIP_LiftSum"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_IntegVal")) Then
                        fltVIP_IntegVal = CDbl(mds.Tables(0).Rows(0).Item("VIP_IntegVal"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Borth")) Then
                        dtmBorth = CDate(mds.Tables(0).Rows(0).Item("Sub_Borth"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                        strNowTime = CDate(mds.Tables(0).Rows(0).Item("ServerTime"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_Flag")) Then
                        If mds.Tables(0).Rows(0).Item("SMS_Flag") > 0 Then
                            blnSMS_Flag = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Pswd")) Then
                        strPswd = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_Pswd")))
                    End If
                End If
            End If
            mds.Clear()
        End If
        If blnSMS_Flag = False Then
            Return SMS_SendTextC
        End If
        If strTelNo.Length < 10 Then
            Return SMS_SendTextC
        End If
        Dim strTextModel As String
        ' Only a positive change uses the increase template; zero and negative values both use the
        ' decrease template.
        If p_fltDoVal > 0 Then
            strTextModel = SMS_GetModelText("积分增加")
        Else
            strTextModel = SMS_GetModelText("积分减少")
        End If
        If strTextModel = "*+*" Then
            Return True
        End If
        If strTextModel.Length = 0 Then
            strSqlStr = "尊敬的" & Trim(strVIPName) & "您好,您尾数" & Right(p_strSubNo, 3) & Trim(strVipType) & "于" & strNowTime.ToString("yyyy-MM-dd HH:mm")
            If p_fltDoVal > 0 Then
                strSqlStr = strSqlStr & "增加" & Trim(p_fltDoVal.ToString) & "积分,"
            Else
                ' The negative change is negated for display, so -50 prints as 减少50积分,.
                strSqlStr = strSqlStr & "减少" & Trim((-p_fltDoVal).ToString) & "积分,"
            End If
            If Trim(p_strRemarks).Length > 0 Then
                ' The current points are the value read from VIP_Main, for example
                ' 当前积分1200(reason) when a remark is given.
                strSqlStr = strSqlStr & "当前积分" & Trim(fltVIP_IntegVal.ToString) & "(" & Trim(p_strRemarks) & ")"
            Else
                strSqlStr = strSqlStr & "当前积分" & Trim(fltVIP_IntegVal.ToString)
            End If
        Else
            strSqlStr = strTextModel.Replace("[%会员名称%]", strVIPName)
            strSqlStr = strSqlStr.Replace("[%会员账号%]", p_strVIPNo)
            strSqlStr = strSqlStr.Replace("[%会员号%]", p_strSubNo)
            strSqlStr = strSqlStr.Replace("[%会员类型%]", strVipType)
            strSqlStr = strSqlStr.Replace("[%操作日期%]", strNowTime.ToString("yyyy-MM-dd HH:mm"))
            strSqlStr = strSqlStr.Replace("[%账户余额%]", Trim(fltVIP_LiftSum.ToString))
            strSqlStr = strSqlStr.Replace("[%当前积分%]", Trim(fltVIP_IntegVal.ToString))
            ' All three amount tokens become 0 for a points adjustment.
            strSqlStr = strSqlStr.Replace("[%消费金额%]", "0")
            strSqlStr = strSqlStr.Replace("[%充值金额%]", "0")
            strSqlStr = strSqlStr.Replace("[%赠送金额%]", "0")
            strSqlStr = strSqlStr.Replace("[%会员生日%]", dtmBorth.ToString("yyyy-MM-dd"))
            strSqlStr = strSqlStr.Replace("[%分店名称%]", Trim(main_ParamList.m_strCurrentChainName))
            strSqlStr = strSqlStr.Replace("[%分店地址%]", Trim(main_ParamList.m_strCurrentChainAddres))
            strSqlStr = strSqlStr.Replace("[%分店电话%]", main_ParamList.m_strCurrentChainTelNo)
            If Trim(p_strRemarks).Length > 0 Then
                ' Math.Abs strips the sign, so -30 with remark X fills the token with 30(X); the
                ' direction shows only through which template was chosen.
                strSqlStr = strSqlStr.Replace("[%积分调整值%]", Trim(Math.Abs(p_fltDoVal).ToString) & "(" & Trim(p_strRemarks) & ")")
            Else
                strSqlStr = strSqlStr.Replace("[%积分调整值%]", Trim(Math.Abs(p_fltDoVal).ToString))
            End If
            strSqlStr = strSqlStr.Replace("[%卡号尾数%]", "*" & Right(p_strSubNo, 3))
            strSqlStr = strSqlStr.Replace("[%新手机号%]", "")
            strSqlStr = strSqlStr.Replace("[%消费点%]", "")
            strSqlStr = strSqlStr.Replace("[%会员密码%]", strPswd)
        End If
        '计算值入到短信发送列表
        sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,"
        sqlstr = sqlstr & "VIP_SubNo,VIP_SubName,Remarks,BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup)"
        sqlstr = sqlstr & "Values(" & "GetDate(),0,'" & SqlQuote(Trim(strTelNo)) & "','" & SqlQuote(Trim(strSqlStr)) & "',GetDate(),'" & SqlQuote(Trim(main_ParamList.m_strLocalChainNo)) & "','"
        ' The Remarks label 积分调整 marks the row as a points adjustment.
        sqlstr = sqlstr & SqlQuote(Trim(p_strSubNo)) & "','" & SqlQuote(Trim(strVIPName)) & "','积分调整','',0,'','','',1)"
        Return RunCommSql(sqlstr, False, False, False)
L0:
        Err.Clear()
        Return SMS_SendTextC
    End Function
    ''' <summary>
    ''' Queues the password-change reminder from a sub-number alone; the account number is taken
    ''' from the matched row instead of being passed in. Returns False when no row matches, SMS_Flag
    ''' is not above zero or the stored phone is under 10 characters. Returns True when SMS is off
    ''' or the 修改密码 template is disabled.
    ''' </summary>
    Public Function SMS_SendTextD(ByVal p_strSubNo As String) As Boolean
        On Error GoTo L0
        '会员修改密码的时候,发送到客户的文本提醒
        SMS_SendTextD = False
        If Not main_ParamList.m_blnSMS_UseFlg Then
            Return True
        End If
        Dim strVIP_No As String = ""
        Dim strVIPName As String = ""
        Dim strTelNo As String = ""
        Dim blnSMS_Flag As Boolean = False
        Dim strNowTime As Date = Now
        Dim strSqlStr As String
        Dim strVipType As String = ""
        Dim dtmBorth As Date = "1900-01-01"
        Dim fltVIP_LiftSum As Double = 0
        Dim fltVIP_IntegVal As Double = 0
        Dim strPswd As String = ""
        strSqlStr = "Select a.VIP_No,a.Sub_Name,a.Sub_TelNo,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal,b.SMS_Flag,a.Sub_Borth,GetDate()AS ServerTime,a.Sub_Pswd From VIP_Item a,VIP_Main b"
        ' Filters on Sub_No only; if several rows share it, the first row returned supplies every
        ' value.
        strSqlStr = strSqlStr & " Where a.VIP_No=b.VIP_No And Sub_No='" & SqlQuote(Trim(p_strSubNo)) & "'"
        mds = GetDateSet(strSqlStr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_No")) Then
                        strVIP_No = Trim(mds.Tables(0).Rows(0).Item("VIP_No").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Name")) Then
                        strVIPName = Trim(mds.Tables(0).Rows(0).Item("Sub_Name").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_Type")) Then
                        strVipType = Trim(mds.Tables(0).Rows(0).Item("VIP_Type").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_TelNo")) Then
                        strTelNo = Trim(mds.Tables(0).Rows(0).Item("Sub_TelNo").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_LiftSum")) Then
                        fltVIP_LiftSum = CDbl(mds.Tables(0).Rows(0).Item("VIP_LiftSum"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_IntegVal")) Then
                        fltVIP_IntegVal = CDbl(mds.Tables(0).Rows(0).Item("VIP_IntegVal"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Borth")) Then
                        dtmBorth = CDate(mds.Tables(0).Rows(0).Item("Sub_Borth"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                        strNowTime = CDate(mds.Tables(0).Rows(0).Item("ServerTime"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_Flag")) Then
                        If mds.Tables(0).Rows(0).Item("SMS_Flag") > 0 Then
                            blnSMS_Flag = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Pswd")) Then
                        strPswd = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_Pswd")))
                    End If
                End If
            End If
            mds.Clear()
        End If
        If blnSMS_Flag = False Then
            Return SMS_SendTextD
        End If
        If strTelNo.Length < 10 Then
            Return SMS_SendTextD
        End If
        Dim strTextModel As String
        strTextModel = SMS_GetModelText("修改密码")
        If strTextModel = "*+*" Then
            Return True
        End If
        If strTextModel.Length = 0 Then
            ' The built-in text names only the masked tail and the time, and here the tail has no
            ' leading asterisk.
            strSqlStr = "尊敬的" & Trim(strVIPName) & "您好,您尾数" & Trim(Right(p_strSubNo, 3)) & "会员卡交易密码于" & strNowTime.ToString("yyyy-MM-dd HH:mm")
            strSqlStr = strSqlStr & "成功修改,敬请妥善保管好您的卡和密码！"
        Else
            strSqlStr = strTextModel.Replace("[%会员名称%]", strVIPName)
            ' The account token takes the VIP_No read from the matched row, since no account
            ' number is passed in.
            strSqlStr = strSqlStr.Replace("[%会员账号%]", strVIP_No)
            strSqlStr = strSqlStr.Replace("[%会员号%]", p_strSubNo)
            strSqlStr = strSqlStr.Replace("[%会员类型%]", strVipType)
            strSqlStr = strSqlStr.Replace("[%操作日期%]", strNowTime.ToString("yyyy-MM-dd HH:mm"))
            strSqlStr = strSqlStr.Replace("[%账户余额%]", Trim(fltVIP_LiftSum.ToString))
            strSqlStr = strSqlStr.Replace("[%当前积分%]", Trim(fltVIP_IntegVal.ToString))
            strSqlStr = strSqlStr.Replace("[%消费金额%]", "")
            strSqlStr = strSqlStr.Replace("[%充值金额%]", "")
            strSqlStr = strSqlStr.Replace("[%赠送金额%]", "")
            strSqlStr = strSqlStr.Replace("[%会员生日%]", dtmBorth.ToString("yyyy-MM-dd"))
            strSqlStr = strSqlStr.Replace("[%分店名称%]", Trim(main_ParamList.m_strCurrentChainName))
            strSqlStr = strSqlStr.Replace("[%分店地址%]", Trim(main_ParamList.m_strCurrentChainAddres))
            strSqlStr = strSqlStr.Replace("[%分店电话%]", main_ParamList.m_strCurrentChainTelNo)
            strSqlStr = strSqlStr.Replace("[%积分调整值%]", "")
            strSqlStr = strSqlStr.Replace("[%卡号尾数%]", "*" & Right(p_strSubNo, 3))
            strSqlStr = strSqlStr.Replace("[%新手机号%]", "")
            strSqlStr = strSqlStr.Replace("[%消费点%]", "")
            strSqlStr = strSqlStr.Replace("[%会员密码%]", strPswd)
        End If
        '计算值入到短信发送列表
        sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,"
        sqlstr = sqlstr & "VIP_SubNo,VIP_SubName,Remarks,BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup)"
        sqlstr = sqlstr & "Values(" & "GetDate(),0,'" & SqlQuote(Trim(strTelNo)) & "','" & SqlQuote(Trim(strSqlStr)) & "',GetDate(),'" & SqlQuote(Trim(main_ParamList.m_strLocalChainNo)) & "','"
        ' The Remarks label 修改密码 marks the row as a password change.
        sqlstr = sqlstr & SqlQuote(Trim(p_strSubNo)) & "','" & SqlQuote(Trim(strVIPName)) & "','修改密码','',0,'','','',1)"
        Return RunCommSql(sqlstr, False, False, False)
L0:
        Err.Clear()
        Return SMS_SendTextD
    End Function
    ''' <summary>
    ''' Follows the password-change flow for a profile change, using the 修改资料 template, a built-in
    ''' sentence about updated identity details and the Remarks label 信息修改. It returns False and
    ''' True under the same conditions as the password-change function.
    ''' </summary>
    Public Function SMS_SendTextE(ByVal p_strSubNo As String) As Boolean
        On Error GoTo L0
        '会员修改基本资料的时候,发送到客户的文本提醒
        SMS_SendTextE = False
        If Not main_ParamList.m_blnSMS_UseFlg Then
            Return True
        End If
        Dim strVIP_No As String = ""
        Dim strVIPName As String = ""
        Dim strTelNo As String = ""
        Dim blnSMS_Flag As Boolean = False
        Dim strNowTime As Date = Now
        Dim strSqlStr As String
        Dim strVipType As String = ""
        Dim dtmBorth As Date = "1900-01-01"
        Dim fltVIP_LiftSum As Double = 0
        Dim fltVIP_IntegVal As Double = 0
        Dim strPswd As String = ""
        strSqlStr = "Select a.VIP_No,a.Sub_Name,a.Sub_TelNo,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal,b.SMS_Flag,a.Sub_Borth,GetDate()AS ServerTime,a.Sub_Pswd From VIP_Item a,VIP_Main b"
        strSqlStr = strSqlStr & " Where a.VIP_No=b.VIP_No And Sub_No='" & SqlQuote(Trim(p_strSubNo)) & "'"
        mds = GetDateSet(strSqlStr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_No")) Then
                        strVIP_No = Trim(mds.Tables(0).Rows(0).Item("VIP_No").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Name")) Then
                        strVIPName = Trim(mds.Tables(0).Rows(0).Item("Sub_Name").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_Type")) Then
                        strVipType = Trim(mds.Tables(0).Rows(0).Item("VIP_Type").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_TelNo")) Then
                        strTelNo = Trim(mds.Tables(0).Rows(0).Item("Sub_TelNo").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_LiftSum")) Then
                        fltVIP_LiftSum = CDbl(mds.Tables(0).Rows(0).Item("VIP_LiftSum"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_IntegVal")) Then
                        fltVIP_IntegVal = CDbl(mds.Tables(0).Rows(0).Item("VIP_IntegVal"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Borth")) Then
                        dtmBorth = CDate(mds.Tables(0).Rows(0).Item("Sub_Borth"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                        strNowTime = CDate(mds.Tables(0).Rows(0).Item("ServerTime"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_Flag")) Then
                        If mds.Tables(0).Rows(0).Item("SMS_Flag") > 0 Then
                            blnSMS_Flag = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Pswd")) Then
                        strPswd = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_Pswd")))
                    End If
                End If
            End If
            mds.Clear()
        End If
        If blnSMS_Flag = False Then
            Return SMS_SendTextE
        End If
        If strTelNo.Length < 10 Then
            Return SMS_SendTextE
        End If
        Dim strTextModel As String
        ' This template name is shared with the phone-change function below, so editing the
        ' template changes both messages.
        strTextModel = SMS_GetModelText("修改资料")
        If strTextModel = "*+*" Then
            Return True
        End If
        If strTextModel.Length = 0 Then
            strSqlStr = "尊敬的" & Trim(strVIPName) & "您好,您尾数" & Trim(Right(p_strSubNo, 3)) & "会员卡的身份信息于" & strNowTime.ToString("yyyy-MM-dd HH:mm")
            strSqlStr = strSqlStr & "成功修改,敬请妥善保管好您的卡和密码！"
        Else
            strSqlStr = strTextModel.Replace("[%会员名称%]", strVIPName)
            strSqlStr = strSqlStr.Replace("[%会员账号%]", strVIP_No)
            strSqlStr = strSqlStr.Replace("[%会员号%]", p_strSubNo)
            strSqlStr = strSqlStr.Replace("[%会员类型%]", strVipType)
            strSqlStr = strSqlStr.Replace("[%操作日期%]", strNowTime.ToString("yyyy-MM-dd HH:mm"))
            strSqlStr = strSqlStr.Replace("[%账户余额%]", Trim(fltVIP_LiftSum.ToString))
            strSqlStr = strSqlStr.Replace("[%当前积分%]", Trim(fltVIP_IntegVal.ToString))
            strSqlStr = strSqlStr.Replace("[%消费金额%]", "")
            strSqlStr = strSqlStr.Replace("[%充值金额%]", "")
            strSqlStr = strSqlStr.Replace("[%赠送金额%]", "")
            strSqlStr = strSqlStr.Replace("[%会员生日%]", dtmBorth.ToString("yyyy-MM-dd"))
            strSqlStr = strSqlStr.Replace("[%分店名称%]", Trim(main_ParamList.m_strCurrentChainName))
            strSqlStr = strSqlStr.Replace("[%分店地址%]", Trim(main_ParamList.m_strCurrentChainAddres))
            strSqlStr = strSqlStr.Replace("[%分店电话%]", main_ParamList.m_strCurrentChainTelNo)
            strSqlStr = strSqlStr.Replace("[%积分调整值%]", "")
            strSqlStr = strSqlStr.Replace("[%卡号尾数%]", "*" & Right(p_strSubNo, 3))
            strSqlStr = strSqlStr.Replace("[%新手机号%]", "")
            strSqlStr = strSqlStr.Replace("[%消费点%]", "")
            strSqlStr = strSqlStr.Replace("[%会员密码%]", strPswd)
        End If
        '计算值入到短信发送列表
        sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,"
        sqlstr = sqlstr & "VIP_SubNo,VIP_SubName,Remarks,BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup)"
        sqlstr = sqlstr & "Values(" & "GetDate(),0,'" & SqlQuote(Trim(strTelNo)) & "','" & SqlQuote(Trim(strSqlStr)) & "',GetDate(),'" & SqlQuote(Trim(main_ParamList.m_strLocalChainNo)) & "','"
        ' The Remarks label 信息修改 distinguishes this row from the phone-change rows.
        sqlstr = sqlstr & SqlQuote(Trim(p_strSubNo)) & "','" & SqlQuote(Trim(strVIPName)) & "','信息修改','',0,'','','',1)"
        Return RunCommSql(sqlstr, False, False, False)
L0:
        Err.Clear()
        Return SMS_SendTextE
    End Function
    ''' <summary>
    ''' Queues the phone-change reminder to p_strTelNoA and to p_strTelNoB, the number that fills
    ''' the new-phone token. Each number is used only when it is longer than 10 characters. Only
    ''' SMS_Flag must be above zero. Both rows carry the same text and the Remarks label 信息电话.
    ''' </summary>
    Public Function SMS_SendTextF(ByVal p_strSubNo As String, ByVal p_strTelNoA As String, ByVal p_strTelNoB As String) As Boolean
        On Error GoTo L0
        '会员修改联系信息的时候,发送到客户的文本提醒,和新手机号
        SMS_SendTextF = False
        If Not main_ParamList.m_blnSMS_UseFlg Then
            Return True
        End If
        Dim strVIP_No As String = ""
        Dim strVIPName As String = ""
        Dim strTelNo As String = ""
        Dim blnSMS_Flag As Boolean = False
        Dim strNowTime As Date = Now
        Dim strSqlStr As String
        Dim strVipType As String = ""
        Dim dtmBorth As Date = "1900-01-01"
        Dim fltVIP_LiftSum As Double = 0
        Dim fltVIP_IntegVal As Double = 0
        Dim strPswd As String = ""
        strSqlStr = "Select a.VIP_No,a.Sub_Name,a.Sub_TelNo,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal,b.SMS_Flag,a.Sub_Borth,GetDate()AS ServerTime,a.Sub_Pswd From VIP_Item a,VIP_Main b"
        strSqlStr = strSqlStr & " Where a.VIP_No=b.VIP_No And Sub_No='" & SqlQuote(Trim(p_strSubNo)) & "'"
        mds = GetDateSet(strSqlStr, False, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_No")) Then
                        strVIP_No = Trim(mds.Tables(0).Rows(0).Item("VIP_No").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Name")) Then
                        strVIPName = Trim(mds.Tables(0).Rows(0).Item("Sub_Name").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_Type")) Then
                        strVipType = Trim(mds.Tables(0).Rows(0).Item("VIP_Type").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_TelNo")) Then
                        strTelNo = Trim(mds.Tables(0).Rows(0).Item("Sub_TelNo").ToString)
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_LiftSum")) Then
                        fltVIP_LiftSum = CDbl(mds.Tables(0).Rows(0).Item("VIP_LiftSum"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_IntegVal")) Then
                        fltVIP_IntegVal = CDbl(mds.Tables(0).Rows(0).Item("VIP_IntegVal"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Borth")) Then
                        dtmBorth = CDate(mds.Tables(0).Rows(0).Item("Sub_Borth"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ServerTime")) Then
                        strNowTime = CDate(mds.Tables(0).Rows(0).Item("ServerTime"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SMS_Flag")) Then
                        If mds.Tables(0).Rows(0).Item("SMS_Flag") > 0 Then
                            blnSMS_Flag = True
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Pswd")) Then
                        strPswd = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_Pswd")))
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' No stored-phone length test follows here; the two numbers passed in are tested before
        ' each insert instead.
        If blnSMS_Flag = False Then
            Return SMS_SendTextF
        End If

        Dim strTextModel As String
        ' Reuses the 修改资料 template, with the new-phone token filled from p_strTelNoB.
        strTextModel = SMS_GetModelText("修改资料")
        If strTextModel = "*+*" Then
            Return True
        End If
        If strTextModel.Length = 0 Then
            strSqlStr = "尊敬的" & Trim(strVIPName) & "您好,您尾数" & Trim(Right(p_strSubNo, 3)) & "会员卡的联系电话于" & strNowTime.ToString("yyyy-MM-dd HH:mm")
            ' The built-in sentence states the number p_strTelNoB exactly as passed, untrimmed.
            strSqlStr = strSqlStr & "成功修改为" & p_strTelNoB & ",敬请妥善保管好您的卡和密码！"
        Else
            strSqlStr = strTextModel.Replace("[%会员名称%]", strVIPName)
            strSqlStr = strSqlStr.Replace("[%会员账号%]", strVIP_No)
            strSqlStr = strSqlStr.Replace("[%会员号%]", p_strSubNo)
            strSqlStr = strSqlStr.Replace("[%会员类型%]", strVipType)
            strSqlStr = strSqlStr.Replace("[%操作日期%]", strNowTime.ToString("yyyy-MM-dd HH:mm"))
            strSqlStr = strSqlStr.Replace("[%账户余额%]", Trim(fltVIP_LiftSum.ToString))
            strSqlStr = strSqlStr.Replace("[%当前积分%]", Trim(fltVIP_IntegVal.ToString))
            strSqlStr = strSqlStr.Replace("[%消费金额%]", "")
            strSqlStr = strSqlStr.Replace("[%充值金额%]", "")
            strSqlStr = strSqlStr.Replace("[%赠送金额%]", "")
            strSqlStr = strSqlStr.Replace("[%会员生日%]", dtmBorth.ToString("yyyy-MM-dd"))
            strSqlStr = strSqlStr.Replace("[%分店名称%]", Trim(main_ParamList.m_strCurrentChainName))
            strSqlStr = strSqlStr.Replace("[%分店地址%]", Trim(main_ParamList.m_strCurrentChainAddres))
            strSqlStr = strSqlStr.Replace("[%分店电话%]", main_ParamList.m_strCurrentChainTelNo)
            strSqlStr = strSqlStr.Replace("[%积分调整值%]", "")
            strSqlStr = strSqlStr.Replace("[%卡号尾数%]", "*" & Right(p_strSubNo, 3))
            strSqlStr = strSqlStr.Replace("[%新手机号%]", p_strTelNoB)
            strSqlStr = strSqlStr.Replace("[%消费点%]", "")
            strSqlStr = strSqlStr.Replace("[%会员密码%]", strPswd)
        End If


        ' Length is measured before Trim and must exceed 10: 13812345678, with 11 characters,
        ' passes, while a 10-character number is skipped. This limit is one character stricter
        ' than the other functions' 10-character minimum.
        If p_strTelNoA.Length > 10 Then
            '计算值入到短信发送列表
            sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,"
            sqlstr = sqlstr & "VIP_SubNo,VIP_SubName,Remarks,BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup)"
            sqlstr = sqlstr & "Values(" & "GetDate(),0,'" & SqlQuote(Trim(p_strTelNoA)) & "','" & SqlQuote(Trim(strSqlStr)) & "',GetDate(),'" & SqlQuote(Trim(main_ParamList.m_strLocalChainNo)) & "','"
            sqlstr = sqlstr & SqlQuote(Trim(p_strSubNo)) & "','" & SqlQuote(Trim(strVIPName)) & "','信息电话','',0,'','','',1)"
            ' The first insert's result is kept in the function variable so the second branch can
            ' combine it with its own.
            SMS_SendTextF = RunCommSql(sqlstr, False, False, False)
        End If
        If p_strTelNoB.Length > 10 Then
            '计算值入到短信发送列表
            sqlstr = "Insert Into Web_SMS_Item(TradeTime,SMS_State,SMS_TelNo,SMS_Text,SMS_SendTime,Chain_No,"
            sqlstr = sqlstr & "VIP_SubNo,VIP_SubName,Remarks,BillListNo,SMS_Retry,SMS_GRP,SMS_AcconutNo,SMS_Result,SMS_IsGroup)"
            sqlstr = sqlstr & "Values(" & "GetDate(),0,'" & SqlQuote(Trim(p_strTelNoB)) & "','" & SqlQuote(Trim(strSqlStr)) & "',GetDate(),'" & SqlQuote(Trim(main_ParamList.m_strLocalChainNo)) & "','"
            sqlstr = sqlstr & SqlQuote(Trim(p_strSubNo)) & "','" & SqlQuote(Trim(strVIPName)) & "','信息电话','',0,'','','',1)"
            ' Overall success needs the second insert to succeed and, when the first number was
            ' long enough to be sent, the first insert too. First ok and second failed gives
            ' False; first skipped and second ok gives True. AndAlso runs the insert first, so the
            ' first result is consulted only when the insert succeeded.
            Return RunCommSql(sqlstr, False, False, False) AndAlso (p_strTelNoA.Length <= 10 OrElse SMS_SendTextF)
        End If
        ' Reached when the second number is too short; the result is the first insert's outcome,
        ' or False if neither number qualified.
        Return SMS_SendTextF
L0:
        ' A trapped error returns whatever the first insert recorded, or False if it had not run.
        Err.Clear()
        Return SMS_SendTextF
    End Function
    ''' <summary>
    ''' Runs the stored procedure VIP_SendVIPPswdSMS with the sub-number and the current chain
    ''' number. It consults neither m_blnSMS_UseFlg nor any template. The result is RunCommSql's, or
    ''' False after a trapped error, because the function variable is never set.
    ''' </summary>
    Public Function SMS_SendVipPswd(ByVal p_strSubNo As String) As Boolean
        On Error GoTo L0
        ' The sub-number is quoted but not trimmed, while the chain number is trimmed.
        sqlstr = "EXECUTE VIP_SendVIPPswdSMS '" & SqlQuote(p_strSubNo) & "','" & SqlQuote(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
        ' RunCommSql gets True as its first flag here, while the insert calls above pass False.
        Return RunCommSql(sqlstr, True, False, False)
L0:
        Err.Clear()
        Return SMS_SendVipPswd
    End Function
End Module
