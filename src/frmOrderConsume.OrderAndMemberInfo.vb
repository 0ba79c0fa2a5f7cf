' Shows one order's header and its member, customer and money summaries on this consumption form.
' InitOrderInform runs first: it resets the order fields and labels, then reads the
' TR_Order_Inform row for m_strOrderNo. That row sets the state flags and the m_strVIPSubNo and
' m_strCustomNo keys. GetOrderVIPAndOther then uses those keys and the order number to query the
' member, customer, transfer, pre-authorization and invoice rows, or just one of them, chosen by
' p_intRefID. RefreshVIPLeave re-reads only the member row. All three methods overwrite the shared
' sqlstr and mds, and on any runtime error they exit quietly, keeping whatever they had set up to
' that point.
Partial Public Class frmOrderConsume
    Inherits DevComponents.DotNetBar.OfficeForm

    Friend WithEvents LabelA1 As System.Windows.Forms.Label
    Friend WithEvents LabelA3 As System.Windows.Forms.Label

    Friend WithEvents LabelA4 As System.Windows.Forms.Label
    Friend WithEvents LabelA6 As System.Windows.Forms.Label
    Friend WithEvents LabelA5 As System.Windows.Forms.Label

    ''' <summary>
    ''' The three member fields are filled only from an MRID 1 row, by GetOrderVIPAndOther or
    ''' RefreshVIPLeave, and InitOrderInform zeroes them. If no member row comes back they stay at
    ''' those reset values.
    ''' </summary>
    Private m_strVIPType As String           '单位、会员类型
    Private m_fltVIPValue As Double          '会员余额
    Private m_fltVIPIntegral As Double       '会员积分

    ''' <summary>
    ''' Filled only from an MRID 2 row in GetOrderVIPAndOther. InitOrderInform blanks both fields,
    ''' so they are empty until that query finds the customer.
    ''' </summary>
    Private m_strCustomName As String        '客户名称
    Private m_strCustomType As String        '客户类型

    '-----------------------------------------------------------
    '------------------------------------------------------------

    Private Sub InitOrderInform()
        '初始化客人信息
        On Error GoTo err_handle

        ' Resets everything before the query, so a missing order row or an error still leaves a
        ' blank form showing only the order number. The later reads fill each field only when its
        ' column is not NULL.
        Dim strCustomName As String

        ' The member and customer keys must be cleared here, because GetOrderVIPAndOther builds
        ' its WHERE clauses from them.
        m_strVIPSubNo = ""      '单位、会员编号
        m_strVIPSubName = ""    '单位、会员名称
        m_strVIPType = ""       '单位、会员类型
        m_fltVIPValue = 0       '会员余额
        m_fltVIPIntegral = 0    '会员积分

        m_strCustomNo = ""      '单位、会员编号
        m_strCustomName = ""    '单位、会员名称
        m_strCustomType = ""    '单位、会员类型

        LabelA1.Text = Trim(m_strOrderNo)   '订单号
        LabelA2.Text = ""       '入住方式
        LabelA3.Text = ""       '客人姓名
        LabelA4.Text = ""       '客人类型
        LabelA7.Text = ""       '选房状态
        TextBoxA1.Text = ""     '欠款
        TextBoxA2.Text = ""     '预授权
        TextBoxA3.Text = ""     '操作项目 

        ' The defaults are order state 0 and all three flags False. Only a positive column value
        ' further down turns a flag on.
        m_intOrderState = 0     '初始化入住方式      
        m_blnIsTemparyFlag = False
        m_blnIsTempFixFlag = False
        m_blnIsNoReckonFlag = False
        ' Now is the fallback departure time. It is replaced only when the order counts as
        ' departed and CheckOutTime is not NULL.
        m_datIsNoReckonTime = Now   '离店时间
        ButtonX1.Visible = False

        sqlstr = "SELECT Order_State,SelRoomState,Custom_Name,Custom_Type,Vip_SubNo,Custom_No,Remarks,TempFlag,ReckonTime,GETDATE() AS SerTime,OTANoShow,OTAOrderFlag,TempFix"
        sqlstr = sqlstr & ",CheckOutTime FROM TR_Order_Inform WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"

        ' mds is shared with the other two methods, so whatever it held before is cleared and
        ' replaced by this query's result.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    ' Set only when the order row exists. When nothing is found, this method
                    ' leaves it as it was.
                    m_blnHaveLinkServer = True

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) Then
                        ' A value outside 0 to 3 still becomes m_intOrderState, but LabelA2 then
                        ' stays blank.
                        m_intOrderState = CInt(mds.Tables(0).Rows(0).Item("Order_State"))
                        '订单状态        0预订1入住2取消3完成
                        Select Case m_intOrderState
                            Case 0
                                LabelA2.Text = "预订"
                            Case 1
                                LabelA2.Text = "入住"
                            Case 2
                                LabelA2.Text = "取消"
                            Case 3
                                LabelA2.Text = "完成"
                        End Select
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SelRoomState")) Then
                        ' Any other value leaves LabelA7 blank, and then the departed check below
                        ' cannot match.
                        Select Case mds.Tables(0).Rows(0).Item("SelRoomState")
                            Case 0
                                LabelA7.Text = "未选房"
                            Case 1
                                LabelA7.Text = "已选房"
                            Case 2
                                LabelA7.Text = "已离店"
                        End Select
                    End If

                    ' This test reads LabelA7's text, so it has to come after the SelRoomState
                    ' block. For example, Order_State 1 with SelRoomState 2 sets the flag, while
                    ' Order_State 3 with SelRoomState 2 does not.
                    If m_intOrderState = 1 And Trim(LabelA7.Text) = "已离店" Then
                        m_blnIsNoReckonFlag = True
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TempFlag")) Then
                        ' Any positive TempFlag, for example 1 or 2, sets the flag. A value of 0,
                        ' a negative value or NULL leaves it False. TempFix below follows the same
                        ' rule.
                        If mds.Tables(0).Rows(0).Item("TempFlag") > 0 Then
                            m_blnIsTemparyFlag = True
                        End If
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("TempFix")) Then
                        If mds.Tables(0).Rows(0).Item("TempFix") > 0 Then
                            m_blnIsTempFixFlag = True
                        End If
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Name")) Then
                        strCustomName = CStr(mds.Tables(0).Rows(0).Item("Custom_Name"))
                        ' The Tag keeps the raw name from the row, while the Text shows whatever
                        ' CreateGuestInformPSW returns for it.
                        LabelA3.Tag = strCustomName '客人姓名,不隐藏了
                        LabelA3.Text = main_ParamList.CreateGuestInformPSW(0, strCustomName) '客人姓名
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Type")) Then
                        LabelA4.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Custom_Type")))   '客人类型
                    End If
                    '会员卡、身份证、护照等编号

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Vip_SubNo")) Then
                        ' These two keys are what GetOrderVIPAndOther later looks up. If either
                        ' one is NULL, it stays empty and its query finds no row.
                        m_strVIPSubNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Vip_SubNo")))
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Custom_No")) Then
                        m_strCustomNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Custom_No")))
                    End If

                    ' Without m_blnCanViewRemarks, TextBoxA3 is forced empty even when the row has
                    ' remarks.
                    If m_blnCanViewRemarks = True Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                            TextBoxA3.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Remarks")))  '备注
                        End If
                    Else
                        TextBoxA3.Text = ""
                    End If

                    '计费日期
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReckonTime")) Then
                        ' ReckonTime and SerTime are not reset at the start of the method, so a
                        ' NULL here keeps the value from the previous load.
                        m_datReckonTime = CDate(mds.Tables(0).Rows(0).Item("ReckonTime"))
                    End If

                    '当前时间
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SerTime")) Then
                        m_datServerTime = CDate(mds.Tables(0).Rows(0).Item("SerTime"))
                    End If

                    If m_blnIsNoReckonFlag = True Then
                        '客人离店时间
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("CheckOutTime")) Then
                            ' CheckOutTime is only read for a departed check-in order. For every
                            ' other order, m_datIsNoReckonTime stays at the Now set during the
                            ' reset.
                            m_datIsNoReckonTime = CDate(mds.Tables(0).Rows(0).Item("CheckOutTime"))
                        End If
                    End If

                    ' ButtonX1 is hidden during the reset and only shown or enabled here. It is disabled
                    ' again when OTANoShow is positive.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("OTAOrderFlag")) Then
                        If mds.Tables(0).Rows(0).Item("OTAOrderFlag") > 0 Then
                            ButtonX1.Visible = True
                            ButtonX1.Enabled = True

                            If Not IsDBNull(mds.Tables(0).Rows(0).Item("OTANoShow")) Then
                                If mds.Tables(0).Rows(0).Item("OTANoShow") > 0 Then
                                    ButtonX1.Enabled = False
                                End If
                            End If
                        End If
                    End If

                End If
            End If
        End If

        ' Normal exit. The error label below only clears the error, so a failure midway leaves the
        ' fields that were already filled.
        Exit Sub
err_handle:
        Err.Clear()

    End Sub
    '******************************************************

    Private Sub GetOrderVIPAndOther(Optional ByVal p_intRefID As Integer = 0)
        ' p_intRefID picks the part to reload: 0 for all five, 1 for pre-authorization, 2 for
        ' invoice, 3 for transfer, 4 for member. Call it after InitOrderInform, because it uses
        ' m_strVIPSubNo, m_strCustomNo and m_strOrderNo.
        On Error GoTo err_handle

        Dim intTempCount, intCurRow, intMRID As Integer
        Dim fltTempValue As Double

        ' Each label is cleared only when this call reloads its row, and refilled only if a row
        ' with MRID 1 or 2 comes back. LabelA5 is reloaded for p_intRefID 0 and 4, LabelA6 for 0.
        If p_intRefID = 0 Or p_intRefID = 4 Then LabelA5.Text = "" '会员编号、姓名、类型
        If p_intRefID = 0 Then LabelA6.Text = "" '客户编号、姓名、类型 

        ' Every branch tags its rows with a constant MRID from 1 to 5. The loop below dispatches
        ' on that number, not on the table a row came from.
        If p_intRefID = 0 Then
            '---------------------------------------------------------------------------
            '------------------------和会员转账-----------------------------------------
            '2009-08-26编号11567:，对入账的款的处理，左边会员卡下面是，卡号、会员、余额，右边单位下面是，编号、单号姓名、信誉度
            '---------------------------------------------------------------------------
            sqlstr = "SELECT 1 AS MRID,a.Sub_Name,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal FROM VIP_Item a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Sub_No='" & Replace(Trim(m_strVIPSubNo), "'", "''") & "'"
            '客户
            sqlstr = sqlstr & " UNION SELECT 2 AS MRID,CustomName AS Sub_Name,CustomType AS VIP_Type,(HangLimit-HangSumAll)AS VIP_LiftSum,0 AS VIP_IntegVal FROM TR_Custom_Inform"
            ' The customer is matched on both the current chain number and m_strCustomNo, so a
            ' customer under another chain gives no MRID 2 row.
            sqlstr = sqlstr & " WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND CustomNo='" & Replace(Trim(m_strCustomNo), "'", "''") & "'"

            '显示转帐，若一笔转入到多个帐号的，只显示是转帐
            sqlstr = sqlstr & " UNION SELECT 3 AS MRID,'转账'AS Sub_Name,''AS VIP_Type,COUNT(ListNo)AS VIP_LiftSum,0 AS VIP_IntegVal FROM TR_Consume_TransList WHERE OrderNo_Old='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"

            ' Only pre-authorization rows whose StateFlag is 0 or NULL are added up.
            sqlstr = sqlstr & " UNION SELECT 4 AS MRID,'预授权'AS Sub_Name,''AS VIP_Type,Sum(CreditVal)AS VIP_LiftSum,0 AS VIP_IntegVal FROM TR_RoomCreditPre_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND (StateFlag=0 OR StateFlag IS NULL)"

            sqlstr = sqlstr & " UNION SELECT 5 AS MRID,'开票'AS Sub_Name,''AS VIP_Type,Sum(Inv_FactVal)AS VIP_LiftSum,0 AS VIP_IntegVal FROM TR_RoomInvoice_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"

        ElseIf p_intRefID = 1 Then
            sqlstr = "SELECT 4 AS MRID,'预授权'AS Sub_Name,''AS VIP_Type,Sum(CreditVal)AS VIP_LiftSum,0 AS VIP_IntegVal FROM TR_RoomCreditPre_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND (StateFlag=0 OR StateFlag IS NULL)"
        ElseIf p_intRefID = 2 Then
            sqlstr = "SELECT 5 AS MRID,'开票'AS Sub_Name,''AS VIP_Type,Sum(Inv_FactVal)AS VIP_LiftSum,0 AS VIP_IntegVal FROM TR_RoomInvoice_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        ElseIf p_intRefID = 3 Then
            sqlstr = "SELECT 3 AS MRID,'转账'AS Sub_Name,''AS VIP_Type,COUNT(ListNo)AS VIP_LiftSum,0 AS VIP_IntegVal FROM TR_Consume_TransList WHERE OrderNo_Old='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        ElseIf p_intRefID = 4 Then
            sqlstr = "SELECT 1 AS MRID,a.Sub_Name,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal FROM VIP_Item a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Sub_No='" & Replace(Trim(m_strVIPSubNo), "'", "''") & "'"
        End If

        ' Every branch ends with this sort, so the rows are handled in MRID order.
        sqlstr = sqlstr & " ORDER BY MRID ASC"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' This is the last row index. For example, three returned rows give 2, and the
                    ' loop visits indexes 0 to 2.
                    intTempCount = mds.Tables(0).Rows.Count - 1    '记算行数

                    For intCurRow = 0 To intTempCount
                        '1会员2客户3转账4预授权5开票

                        If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("MRID")) Then
                            intMRID = CInt(mds.Tables(0).Rows(intCurRow).Item("MRID"))
                        Else
                            ' A NULL MRID becomes 0, which no Case matches, so that row is
                            ' skipped.
                            intMRID = 0
                        End If

                        Select Case intMRID
                            Case 1  'Vip
                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("Sub_Name")) Then
                                    m_strVIPSubName = Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("Sub_Name")))
                                Else
                                    m_strVIPSubName = ""
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("VIP_Type")) Then
                                    m_strVIPType = Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("VIP_Type")))
                                Else
                                    m_strVIPType = ""
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum")) Then
                                    ' The value goes through a string before CDbl, so a NULL is
                                    ' turned into 0 first. If a member number matches several
                                    ' rows, each one overwrites the fields, and the last row in
                                    ' the result wins.
                                    fltTempValue = CDbl(Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum"))))
                                Else
                                    fltTempValue = 0
                                End If
                                m_fltVIPValue = fltTempValue

                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("VIP_IntegVal")) Then
                                    ' LabelA5 then joins the number, name, type and balance. For
                                    ' example, number 8001 with a balance of 150.5 shows
                                    ' "8001|<name>,  会员类型:<type>, 当前余额:150.5".
                                    m_fltVIPIntegral = CDbl(Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("VIP_IntegVal"))))
                                Else
                                    m_fltVIPIntegral = 0
                                End If
                                '会员编号、姓名、类型

                                LabelA5.Text = m_strVIPSubNo & "|" & m_strVIPSubName & ",  会员类型:" & m_strVIPType & ", 当前余额:" & Trim(fltTempValue.ToString)
                            Case 2  '客户
                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("Sub_Name")) Then
                                    m_strCustomName = Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("Sub_Name")))
                                Else
                                    m_strCustomName = ""
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("VIP_Type")) Then
                                    m_strCustomType = Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("VIP_Type")))
                                Else
                                    m_strCustomType = ""
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum")) Then
                                    fltTempValue = CDbl(Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum"))))
                                Else
                                    fltTempValue = 0
                                End If

                                ' For customers the balance column is HangLimit minus HangSumAll,
                                ' shown as the credit amount. For example, a limit of 5000 with
                                ' 1200 already hung shows 信誉额:3800.
                                LabelA6.Text = m_strCustomNo & "|" & m_strCustomName & ",  类型:" & m_strCustomType & ", 信誉额:" & Trim(fltTempValue.ToString)

                            Case 3
                                ' Here VIP_LiftSum holds the transfer COUNT, not an amount. A
                                ' count of 0 hides ButtonItemZZ.
                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum")) Then
                                    fltTempValue = CDbl(Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum"))))
                                Else
                                    fltTempValue = 0
                                End If

                                ' The transfer button is shown only when at least one transfer
                                ' row exists, and hidden otherwise.
                                If fltTempValue > 0 Then
                                    ButtonItemZZ.Visible = True
                                Else
                                    ButtonItemZZ.Visible = False
                                End If
                            Case 4  '预授权
                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum")) Then
                                    fltTempValue = CDbl(Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum"))))
                                Else
                                    fltTempValue = 0
                                End If

                                ' A zero or NULL sum leaves TextBoxA2 unchanged. Only
                                ' InitOrderInform blanks it, so this branch can only fill it in.
                                If fltTempValue <> 0 Then
                                    TextBoxA2.Text = Trim(fltTempValue.ToString)
                                End If

                            Case 5  '开票  
                                If Not IsDBNull(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum")) Then
                                    fltTempValue = CDbl(Trim(CStr(mds.Tables(0).Rows(intCurRow).Item("VIP_LiftSum"))))
                                Else
                                    fltTempValue = 0
                                End If

                                ' The invoice total goes into TextBoxA1 under the same rule: it is
                                ' written only when nonzero and never cleared here.
                                If fltTempValue <> 0 Then
                                    TextBoxA1.Text = Trim(fltTempValue.ToString)
                                End If
                        End Select

                    Next
                End If
            End If

            ' mds is cleared after reading, so later code does not find this result in it.
            mds.Clear()
        End If

        Exit Sub
err_handle:
        Err.Clear()
    End Sub
    '*************************************************************************
    Private Sub RefreshVIPLeave()
        ' Reloads only the member row, like the MRID 1 branch, but reads just the first row.
        ' Unlike GetOrderVIPAndOther with 4, it does not clear LabelA5 first, so when no row is
        ' found the label and member fields keep their earlier values.
        On Error GoTo err_handle

        sqlstr = "SELECT 1 AS MRID,a.Sub_Name,b.VIP_Type,b.VIP_LiftSum,b.VIP_IntegVal FROM VIP_Item a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Sub_No='" & Replace(Trim(m_strVIPSubNo), "'", "''") & "'"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Sub_Name")) Then
                        m_strVIPSubName = Trim(CStr(mds.Tables(0).Rows(0).Item("Sub_Name")))
                    Else
                        m_strVIPSubName = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_Type")) Then
                        m_strVIPType = Trim(CStr(mds.Tables(0).Rows(0).Item("VIP_Type")))
                    Else
                        m_strVIPType = ""
                    End If

                    Dim fltTempValue As Double

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_LiftSum")) Then
                        ' The balance is stored in m_fltVIPValue and also shown in LabelA5. A NULL
                        ' balance shows as 0.
                        fltTempValue = CDbl(Trim(CStr(mds.Tables(0).Rows(0).Item("VIP_LiftSum"))))
                    Else
                        fltTempValue = 0
                    End If
                    m_fltVIPValue = fltTempValue

                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("VIP_IntegVal")) Then
                        m_fltVIPIntegral = CDbl(Trim(CStr(mds.Tables(0).Rows(0).Item("VIP_IntegVal"))))
                    Else
                        m_fltVIPIntegral = 0
                    End If

                    LabelA5.Text = m_strVIPSubNo & "|" & m_strVIPSubName & ",  会员类型:" & m_strVIPType & ", 当前余额:" & Trim(fltTempValue.ToString)
                End If
            End If

            ' This result is cleared here too, because mds is the dataset the other methods reuse.
            mds.Clear()
        End If

        Exit Sub
err_handle:
        Err.Clear()

    End Sub
    '*************************************************************************
End Class
