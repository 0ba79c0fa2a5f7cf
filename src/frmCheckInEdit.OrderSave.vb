' Saves the guest check-in form to the database, either as a new check-in on the current room or
' as an edit of an existing one. SaveOrderInform first checks the guest name and reads the counts,
' prices and flags from the controls. If m_blnNewFlag is set, it checks the room for conflicts,
' creates or reuses the order and inserts one TR_Order_Room_List row. It then sets the room state,
' writes the log and price history, and clears m_blnNewFlag so the next save edits that row. In
' edit mode it may rewrite the order header, then updates the room row with only the fields that
' differ from the m_objMan snapshot. The shared fields sqlstr and mds carry each statement and
' result, and the m_str/m_flt "old" fields keep the baseline for the next save's change log.
Imports DevComponents.DotNetBar
Imports System.net.mail
Imports Microsoft.VisualBasic.DateAndTime
Imports Microsoft.VisualBasic.Compatibility

Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "客人调入单"
    ''' <summary>
    ''' Doubles single quotes so a value can sit inside a quoted SQL literal built by string
    ''' concatenation. Nothing becomes an empty string, so callers can pass unset control text
    ''' without a check. Example: O'Neil becomes O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        Return strValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns True after a successful new insert, a successful room-row update, or an edit of an
    ''' order that has no room row yet (after logging). Returns False when the name check fails, the
    ''' user declines a prompt, the order number comes back empty, or the insert or update fails.
    ''' </summary>
    Private Function SaveOrderInform() As Boolean
        On Error GoTo L0
        Dim fltPriceR, fltPriceC, fltTypePrice As Double
        Dim intIsGuaran, intRoomViewFlag As Integer
        Dim strCustomName, strMainRoomNo, strOrderNo, strCustomCard As String
        Dim intMaleCount, intFemelCount, intSitedDays As Integer
        Dim intBreakfast As Integer
        ' Default result; every early "Return SaveOrderInform" below returns this False.
        SaveOrderInform = False

        intRoomViewFlag = 0
        intBreakfast = 0
        ' CheckBox8 is stored as RoomViewFlag 1 or 0 on the order (CreateNewOrder argument or
        ' header UPDATE).
        If CheckBox8.Checked = True Then intRoomViewFlag = 1
        ' The breakfast count is read from the first character of the combo text. "无早餐" (no
        ' breakfast) or a blank gives 0. Example: a text starting with "2" gives intBreakfast 2,
        ' which is written to the Breakfast column.
        If Trim(ComboBox8.Text) = "无早餐" Or Trim(ComboBox8.Text) = "" Then
            intBreakfast = 0
        Else
            intBreakfast = main_ParamList.StringToLong(Mid(Trim(ComboBox8.Text), 1, 1))
        End If

        ' When editing an order that has no room row yet (m_strBListNo empty or "0"), the name
        ' comes from the order header box TextBoxMB1 instead of the guest box TextBoxM1.
        strCustomName = Trim(Me.TextBoxM1.Text)
        If m_blnNewFlag = False AndAlso (m_strBListNo = "" Or m_strBListNo = "0") Then
            strCustomName = Trim(Me.TextBoxMB1.Text)
        End If
        ' A blank guest name is accepted only when the parameter m_blnCheckInCanNoNameSave is set.
        ' Otherwise the user is warned, focus moves to the name box and False is returned.
        If main_ParamList.m_blnCheckInCanNoNameSave = False AndAlso strCustomName.Length < 1 Then
            MsgBox("请输入宾客名称！", MsgBoxStyle.Exclamation, "提示")
            Me.TextBoxM1.Focus()
            Return SaveOrderInform
        End If
        ' The whole count in ComboBox6 goes to one sex, chosen by ComboBox1. "女" (female) fills
        ' the female count and any other text fills the male count. Example: ComboBox1 "男" and
        ' ComboBox6 "3" give 3 male and 0 female. The sum is what gets stored as Man_Count.
        If Trim(ComboBox1.Text) = "女" Then
            intMaleCount = 0
            intFemelCount = main_ParamList.StringToLong(ComboBox6.Text)
        Else
            intMaleCount = main_ParamList.StringToLong(ComboBox6.Text)
            intFemelCount = 0
        End If
        fltPriceR = main_ParamList.StringToDouble(TextBox2.Text)
        fltPriceC = main_ParamList.StringToDouble(TextBox3.Text)
        intSitedDays = main_ParamList.StringToLong(TextBox1.Text)
        If CheckBox7.Checked Then
            intIsGuaran = 1
        Else
            intIsGuaran = 0
        End If
        If m_blnNewFlag = True Then
            Dim intState, intUsedState As Integer, strOrderNo2 As String = ""
            Dim intCount As Integer, blnNoFoundHistory As Boolean, i As Integer
            Dim blnHadDirty As Boolean, blnHadFault As Boolean, blnHadKeep As Boolean

            intUsedState = 0
            intCount = 0
            blnNoFoundHistory = False
            blnHadDirty = False
            blnHadFault = False
            blnHadKeep = False
            ' Two-part UNION. The TRID=1 part returns an open order (Order_State 0 or 1) in this
            ' chain that already holds this room with Room_BillState 2. The TRID=2 part returns
            ' the room's own row with its state and its dirty, fault and keep flags, with
            ' Keep_Mark in the Order_No column. Ordering by TRID puts a conflicting order first.
            sqlstr = "SELECT TOP 1 a.Order_No,a.Room_BillState AS Room_State,0 AS Dirty_Flag,0 AS Fault_Flag,0 AS Keep_Flag,1 AS TRID"
            sqlstr = sqlstr + " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
            sqlstr = sqlstr + " AND (b.Order_State=0 OR b.Order_State=1) AND a.Room_BillState=" & 2 & " AND a.Room_No='" & SqlText(m_strRoomNo) & "'"
            sqlstr = sqlstr & " UNION SELECT a.Keep_Mark AS Order_No,a.Room_State,a.Dirty_Flag,a.Fault_Flag,a.Keep_Flag,2 As TRID FROM TR_Room_Inform a,TR_Room_Type b"
            sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo AND a.Room_No='" & SqlText(m_strRoomNo) & "' AND b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
            sqlstr = sqlstr & " ORDER BY TRID ASC"

            ' mds is a dataset field shared by every query in this method, so it is cleared before
            ' each refill.
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr,)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    intCount = mds.Tables(0).Rows.Count
                    If intCount > 0 Then
                        For i = 0 To intCount - 1
                            If mds.Tables(0).Rows(i).Item("Order_No") Is System.DBNull.Value = False Then
                                strOrderNo2 = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                            End If
                            If mds.Tables(0).Rows(i).Item("TRID") Is System.DBNull.Value = False Then
                                If mds.Tables(0).Rows(i).Item("TRID") = 1 Then
                                    blnNoFoundHistory = True
                                    Exit For
                                Else
                                    If mds.Tables(0).Rows(i).Item("Room_State") Is System.DBNull.Value = False Then
                                        intUsedState = mds.Tables(0).Rows(i).Item("Room_State")
                                    End If
                                    If mds.Tables(0).Rows(i).Item("Dirty_Flag") Is System.DBNull.Value = False Then
                                        If mds.Tables(0).Rows(i).Item("Dirty_Flag") > 0 Then
                                            blnHadDirty = True
                                        End If
                                    End If
                                    If mds.Tables(0).Rows(i).Item("Fault_Flag") Is System.DBNull.Value = False Then
                                        If mds.Tables(0).Rows(i).Item("Fault_Flag") > 0 Then
                                            blnHadFault = True
                                        End If
                                    End If
                                    If mds.Tables(0).Rows(i).Item("Keep_Flag") Is System.DBNull.Value = False Then
                                        If mds.Tables(0).Rows(i).Item("Keep_Flag") > 0 Then
                                            blnHadKeep = True
                                        End If
                                    End If
                                End If
                            End If
                        Next i
                    End If
                End If
            End If
            If blnNoFoundHistory = True Then
                MsgBox("对不起,房号 " & m_strRoomNo & " 已经有客人入住,不能重复入住！" & vbCrLf & "单号:" & strOrderNo2, MsgBoxStyle.Exclamation, "提示")
                Return SaveOrderInform
            End If
            blnNoFoundHistory = True
            ' Each room state is handled as its message says. State 1 (already reserved) asks
            ' whether to continue. States 2 and 3 (occupied) refuse. States 5 (dirty) and 6
            ' (maintenance) ask. State 7 (temporarily locked) refuses unless m_strDefCustomName is
            ' set. State 4 (self-use) refuses. Any other value passes, including 0, which
            ' intUsedState keeps when no room row came back.
            Select Case intUsedState
                Case 1
                    If MsgBox("客房 " & m_strRoomNo & " 已被预订排房,是否继续创建新入住登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                        blnNoFoundHistory = False
                    End If
                Case 2
                    MsgBox("客房 " & m_strRoomNo & " 已有客人入住,不能重复入住登记！", MsgBoxStyle.Exclamation, "提示")
                    blnNoFoundHistory = False
                Case 3
                    MsgBox("客房 " & m_strRoomNo & " 已有客人入住,不能重复入住登记！", MsgBoxStyle.Exclamation, "提示")
                    blnNoFoundHistory = False
                Case 5
                    If MsgBox("客房 " & m_strRoomNo & " 是脏房状态,是否继续入住登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                        blnNoFoundHistory = False
                    End If
                Case 6
                    If MsgBox("客房 " & m_strRoomNo & " 是维修状态,是否继续入住登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                        blnNoFoundHistory = False
                    End If
                Case 7
                    If Trim(m_strDefCustomName).Length = 0 Then
                        MsgBox("客房 " & m_strRoomNo & " 已被临时锁房,不能重复入住登记！", MsgBoxStyle.Exclamation, "提示")
                        blnNoFoundHistory = False
                    End If
                Case 4
                    MsgBox("客房 " & m_strRoomNo & " 是自用房,不能重复入住登记！", MsgBoxStyle.Exclamation, "提示")
                    blnNoFoundHistory = False
            End Select
            If blnNoFoundHistory = False Then
                Return SaveOrderInform
            End If

            blnNoFoundHistory = True
            If blnHadDirty = True Then
                If MsgBox("客房 " & m_strRoomNo & " 是脏房状态,是否继续入住登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                    blnNoFoundHistory = False
                End If
            End If

            If blnHadFault = True Then
                If MsgBox("客房 " & m_strRoomNo & " 是维修状态,是否继续入住登记？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                    blnNoFoundHistory = False
                End If
            End If

            If blnHadKeep = True Then
                If Trim(m_strDefCustomName).Length = 0 Then
                    MsgBox("客房 " & m_strRoomNo & " 已被临时锁房,不能重复入住登记！" & vbCrLf & "说明:" & strOrderNo2, MsgBoxStyle.Exclamation, "提示")
                    blnNoFoundHistory = False
                End If
            End If
            If blnNoFoundHistory = False Then
                Return SaveOrderInform
            End If
            If m_strOrderNo = "" Then
                If Trim(Me.TextBoxMB1.Text).Length = 0 Then Me.TextBoxMB1.Text = Me.TextBoxM1.Text
                If Trim(Me.TextBoxMB2.Text).Length = 0 Then Me.TextBoxMB2.Text = Me.TextBoxM1.Text
                If Trim(Me.TextBoxMB3.Text).Length = 0 Then Me.TextBoxMB3.Text = Me.TextBoxM4.Text
                If Trim(Me.TextBoxMB4.Text).Length = 0 Then Me.TextBoxMB4.Text = Me.TextBoxM6.Text
                If Trim(Me.TextBoxMB5.Text).Length = 0 Then Me.TextBoxMB5.Text = Me.TextBoxM11.Text
                If Me.IntInputMB1.Value = 0 Then Me.IntInputMB1.Value = intMaleCount
                If Me.IntInputMB2.Value = 0 Then Me.IntInputMB2.Value = intFemelCount
                Dim strClintName, strCompantName, strBookLinkMan, strBookLinkTel As String
                Dim intClintMale, intClintFemale As Integer
                strClintName = Trim(Me.TextBoxMB1.Text)
                strCompantName = Trim(Me.TextBoxMB4.Text)
                strBookLinkMan = Trim(Me.TextBoxMB3.Text)
                strBookLinkTel = Trim(Me.TextBoxMB5.Text)
                intClintMale = Me.IntInputMB1.Value
                intClintFemale = Me.IntInputMB2.Value
                intClintMale = 0
                intClintFemale = 0
                ' Any header value that is still blank falls back to the matching guest field:
                ' name, company (TextBoxM6), contact (TextBoxM4) and remark (TextBoxM11).
                If strClintName.Length = 0 Then strClintName = strCustomName
                If strCompantName.Length = 0 Then strCompantName = Trim(Me.TextBoxM6.Text)
                If strBookLinkMan.Length = 0 Then strBookLinkMan = Trim(Me.TextBoxM4.Text)
                If strBookLinkTel.Length = 0 Then strBookLinkTel = Trim(Me.TextBoxM11.Text)
                If intClintMale = 0 Then intClintMale = intMaleCount
                If intClintFemale = 0 Then intClintFemale = intFemelCount
                ' The arguments are positional, so their order must stay in step with
                ' CreateNewOrder's parameter list.
                strOrderNo = CreateNewOrder(Me.DateTime3.Value, Me.DateTime4.Value, "1900-01-01 18:00", Trim(Me.ComboBox2.Text), Trim(Me.ComboBoxMB1.Text), strClintName, strCompantName, intClintMale, intClintFemale, _
                                            strClintName, strBookLinkMan, strBookLinkTel, _
                                            False, False, 1, Trim(Me.LabelX1.Text), Trim(Me.LabelV1.Text), intSitedDays, Trim(Me.ComboBoxS1.Text), intIsGuaran, Trim(Me.ComboBox7.Text), Trim(Me.LabelR5.Text), intRoomViewFlag, False, Trim(Me.TextBoxMB7.Text))
            Else
                strOrderNo = m_strOrderNo
            End If
            strOrderNo = Trim(strOrderNo)
            If strOrderNo.Length > 0 Then
                m_datOrderMadeTime = m_datServerTime
                m_strOrderNo = strOrderNo
                If Trim(Me.LabelR3.Text).Length = 0 Then
                    sqlstr = "SELECT b.Room_Type,b.Room_Price,b.Room_PriceT,b.Room_PriceS,b.Room_Service FROM TR_Room_Inform a,TR_Room_Type b "
                    sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'" & " AND a.Room_No='" & SqlText(Trim(m_strRoomNo)) & "'"
                    If mds IsNot Nothing Then mds.Clear()
                    mds = GetDateSet(sqlstr,)
                    If mds IsNot Nothing Then
                        If mds.Tables.Count > 0 Then
                            If mds.Tables(0).Rows.Count > 0 Then
                                If mds.Tables(0).Rows(0).Item("Room_Type") Is System.DBNull.Value = False Then Me.LabelR3.Text = Trim(mds.Tables(0).Rows(0).Item("Room_Type"))
                                If mds.Tables(0).Rows(0).Item("Room_Price") Is System.DBNull.Value = False Then
                                    fltTypePrice = mds.Tables(0).Rows(0).Item("Room_Price")
                                    Me.LabelR4.Text = Trim(fltTypePrice.ToString)
                                End If
                                If mds.Tables(0).Rows(0).Item("Room_PriceT") Is System.DBNull.Value = False Then m_fltRoomPriceT = mds.Tables(0).Rows(0).Item("Room_PriceT")
                                If mds.Tables(0).Rows(0).Item("Room_PriceS") Is System.DBNull.Value = False Then m_fltRoomPriceS = mds.Tables(0).Rows(0).Item("Room_PriceS")
                                If mds.Tables(0).Rows(0).Item("Room_Service") Is System.DBNull.Value = False Then
                                    fltPriceC = mds.Tables(0).Rows(0).Item("Room_Service")
                                    Me.TextBox3.Text = Trim(fltPriceC.ToString)
                                End If
                            End If
                        End If
                        mds.Clear()
                    End If
                End If
                If m_strBListNo = "" Then
                    ' The column list and the VALUES appended below are matched by position. Every
                    ' conditional branch appends exactly one value, so any added column needs a
                    ' value at the same place.
                    sqlstr = "INSERT INTO TR_Order_Room_List(Order_No,Room_No,Room_Type,Room_Price,Room_PriceT,Room_PriceS,RoomPrice,Room_Service,RateName"
                    sqlstr = sqlstr & ",Room_BedCount,Room_OldState,Room_BillState,Into_Date,Cancel_Date,SelectRoomTime,DefCancel_Time,Sited_Days"
                    sqlstr = sqlstr & ",Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Sited_FazeFlag,Sited_AddBedFlag,HadNightCheck"
                    sqlstr = sqlstr & ",Remarks,RoomBorrowTemp,Room_SetOkFlag,Room_SetOkUser,WebVipFlag,IsMainRoom"
                    sqlstr = sqlstr & ",Man_Name,Man_Sex,Man_Count,Man_Nation,Man_Nationality,Man_IDType,Man_IDNo"
                    sqlstr = sqlstr & ",Man_Borth,Man_Area,Man_Address,Man_Company,Man_Reason,Man_From,Man_To,Man_TelNo"
                    sqlstr = sqlstr & ",Man_NameA,Man_SexA,Man_BorthA,Man_IDTypeA,Man_IDNoA,Man_AddressA,Man_TelNoA,Man_NationA"
                    sqlstr = sqlstr & ",Man_NameB,Man_SexB,Man_BorthB,Man_IDTypeB,Man_IDNoB,Man_AddressB,Man_TelNoB,Man_NationB,RZDelayHour,ZDDelayHour,AddNextFlag,MorningIn,TimeID,wxid,TradeMan,Breakfast,SecrecyFlag)"
                    sqlstr = sqlstr & " VALUES('" & SqlText(Trim(strOrderNo)) & "','" & SqlText(Trim(m_strRoomNo)) & "','" & SqlText(Trim(LabelR3.Text)) & "'," & Trim(LabelR4.Text)
                    If Trim(LabelV1.Text).Length > 0 Then
                        sqlstr = sqlstr & "," & Trim(m_fltVipPriceT.ToString) & "," & Trim(m_fltVipPrice.ToString) & "," & Trim(fltPriceR.ToString) & "," & Trim(fltPriceC.ToString)
                    Else
                        sqlstr = sqlstr & "," & Trim(m_fltRoomPriceT.ToString) & "," & Trim(m_fltRoomPriceS.ToString) & "," & Trim(fltPriceR.ToString) & "," & Trim(fltPriceC.ToString)
                    End If
                    sqlstr = sqlstr & ",'" & SqlText(Trim(LabelR5.Text)) & "'," & Trim(m_intRoomBedCount.ToString)
                    sqlstr = sqlstr & ",dbo.TR_GetRoomState('" & SqlText(Trim(m_strRoomNo)) & "','" & SqlText(Trim(main_ParamList.m_strCurrentChainNo))
                    ' Dates are sent as yyyy-MM-dd HH:mm text. The check-out date fills both
                    ' Cancel_Date and DefCancel_Time, and SelectRoomTime is the server's
                    ' GetDate().
                    sqlstr = sqlstr & "'),2,'" & Me.DateTime3.Value.ToString("yyyy-MM-dd HH:mm") & "','" & Me.DateTime4.Value.ToString("yyyy-MM-dd HH:mm") & "',GetDate(),'" & Me.DateTime4.Value.ToString("yyyy-MM-dd HH:mm") & "'," & Trim(intSitedDays.ToString)
                    ' CheckBox3 becomes Sited_LongFlag and CheckBox2 becomes Sited_TimeFlag
                    ' (hourly room).
                    If CheckBox3.Checked Then
                        sqlstr = sqlstr & ",1"
                    Else
                        sqlstr = sqlstr & ",0"
                    End If

                    If CheckBox2.Checked Then
                        sqlstr = sqlstr & ",1"
                    Else
                        sqlstr = sqlstr & ",0"
                    End If
                    ' Sited_FreeFlag is 1 only when CheckBox1 is checked and CheckBox2 is not, so
                    ' an hourly room is never stored as free. Example: both checked gives
                    ' Sited_TimeFlag 1 and Sited_FreeFlag 0.
                    If CheckBox1.Checked Then
                        If CheckBox2.Checked Then
                            sqlstr = sqlstr & ",0"
                        Else
                            sqlstr = sqlstr & ",1"
                        End If
                    Else
                        sqlstr = sqlstr & ",0"
                    End If
                    ' CheckBox4 becomes Sited_FazeFlag and CheckBox5 becomes Sited_AddBedFlag.
                    If CheckBox4.Checked Then
                        sqlstr = sqlstr & ",1"
                    Else
                        sqlstr = sqlstr & ",0"
                    End If
                    If CheckBox5.Checked Then
                        sqlstr = sqlstr & ",1"
                    Else
                        sqlstr = sqlstr & ",0"
                    End If
                    ' In order these are: HadNightCheck 0, Remarks from TextBoxM11, RoomBorrowTemp
                    ' from TextBoxM10, Room_SetOkFlag 0, Room_SetOkUser empty and WebVipFlag 0.
                    ' IsMainRoom 1 follows on the next line.
                    sqlstr = sqlstr & ",0,'" & SqlText(Trim(Me.TextBoxM11.Text)) & "','" & SqlText(Trim(Me.TextBoxM10.Text)) & "',0,''" & ",0"
                    sqlstr = sqlstr & ",1"

                    sqlstr = sqlstr & ",'" & SqlText(strCustomName) & "','" & SqlText(Trim(Me.ComboBox1.Text)) & "'," & Trim((intMaleCount + intFemelCount).ToString)
                    sqlstr = sqlstr & ",'" & SqlText(Trim(Me.ComboBox4.Text)) & "','" & SqlText(Trim(Me.ComboBox3.Text)) & "','" & SqlText(Trim(Me.ComboBox5.Text)) & "','" & SqlText(Trim(Me.TextBoxM2.Text))
                    sqlstr = sqlstr & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "','" & SqlText(Trim(Me.TextBoxM3.Text)) & "','" & SqlText(Trim(Me.TextBoxM5.Text))
                    sqlstr = sqlstr & "','" & SqlText(Trim(Me.TextBoxM6.Text)) & "','" & SqlText(Trim(Me.TextBoxM7.Text)) & "','" & SqlText(Trim(Me.TextBoxM8.Text)) & "','" & SqlText(Trim(Me.TextBoxM9.Text))

                    sqlstr = sqlstr & "','" & SqlText(Trim(Me.TextBoxM4.Text)) & "','" & SqlText(Trim(Me.TextBoxA1.Text)) & "','" & SqlText(Trim(Me.ComboBoxA1.Text)) & "','" & Me.DateTimeA.Value.ToString("yyyy-MM-dd")
                    sqlstr = sqlstr & "','" & SqlText(Trim(Me.ComboBoxA2.Text)) & "','" & SqlText(Trim(Me.TextBoxA2.Text)) & "','" & SqlText(Trim(Me.TextBoxA3.Text)) & "','" & SqlText(Trim(Me.TextBoxA4.Text)) & "','" & SqlText(Trim(Me.ComboBoxA3.Text))

                    sqlstr = sqlstr & "','" & SqlText(Trim(Me.TextBoxB1.Text)) & "','" & SqlText(Trim(Me.ComboBoxB1.Text)) & "','" & Me.DateTimeB.Value.ToString("yyyy-MM-dd")
                    sqlstr = sqlstr & "','" & SqlText(Trim(Me.ComboBoxB2.Text)) & "','" & SqlText(Trim(Me.TextBoxB2.Text)) & "','" & SqlText(Trim(Me.TextBoxB3.Text)) & "','" & SqlText(Trim(Me.TextBoxB4.Text)) & "','" & SqlText(Trim(Me.ComboBoxB3.Text)) & "'"

                    ' The two delay-hour values, then AddNextFlag 0 and MorningIn from
                    ' dbo.TR_GetNowTimeIsMornint for this chain at GETDATE().
                    sqlstr = sqlstr & "," & Trim(m_intVipDelayHourRZ.ToString) & "," & Trim(m_intVipDelayHourZD.ToString)
                    sqlstr = sqlstr & ",0,dbo.TR_GetNowTimeIsMornint('" & SqlText(Trim(main_ParamList.m_strCurrentChainNo))
                    ' The two branches differ only in SecrecyFlag, taken from CheckBox9. TimeID is
                    ' CheckBox2's Tag read as a number, wxid is empty and TradeMan is the current
                    ' user name.
                    If Me.CheckBox9.Checked Then
                        sqlstr = sqlstr & "',GETDATE())" & "," & Trim(main_ParamList.StringToLong(Trim(CheckBox2.Tag)).ToString) & ",''" & ",'" & SqlText(Trim(main_ParamList.m_strUserName)) & "'," & Trim(intBreakfast.ToString) & ",1)"
                    Else
                        sqlstr = sqlstr & "',GETDATE())" & "," & Trim(main_ParamList.StringToLong(Trim(CheckBox2.Tag)).ToString) & ",''" & ",'" & SqlText(Trim(main_ParamList.m_strUserName)) & "'," & Trim(intBreakfast.ToString) & ",0)"
                    End If
                    ' After a successful insert, the new row's key is read back as the largest
                    ' ListNo for this order and room, and becomes m_strBListNo.
                    If RunCommSql(sqlstr) Then
                        sqlstr = "SELECT MAX(ListNo)AS BListNo FROM TR_Order_Room_List WHERE Order_No='" & SqlText(Trim(m_strOrderNo)) & "' AND Room_No='" & SqlText(Trim(m_strRoomNo)) & "'"
                        If mds IsNot Nothing Then mds.Clear()
                        mds = GetDateSet(sqlstr,)
                        If mds IsNot Nothing Then
                            If mds.Tables.Count > 0 Then
                                If mds.Tables(0).Rows.Count > 0 Then
                                    If mds.Tables(0).Rows(0).Item("BListNo") Is System.DBNull.Value = False Then
                                        m_strBListNo = Trim(mds.Tables(0).Rows(0).Item("BListNo").ToString)
                                    End If
                                End If
                            End If
                            mds.Clear()
                        End If
                        ' Clearing m_blnNewFlag makes the next save take the edit path against the
                        ' row just inserted. m_intIsMainRoom matches the IsMainRoom 1 that was
                        ' written.
                        m_blnUpdateFlag = True
                        m_blnNewFlag = False
                        m_strOldName = strCustomName
                        m_intIsMainRoom = 1
                        Me.LabelT1.Text = "单号: " & Trim(m_strOrderNo)
                        Me.LabelT2.Text = "入住"

                        ' The log line holds the order number, room, guest name and the new row
                        ' number.
                        WriteUsedInform("入住登记:" & m_strOrderNo & "," & m_strRoomNo & "," & strCustomName & "," & m_strBListNo)
                        Dim strPriceNote As String
                        If Trim(m_strDefCustomName).Length > 0 Then
                            strPriceNote = "锁房转"
                        Else
                            strPriceNote = ""
                        End If
                        If Me.CheckBox2.Checked Then
                            sqlstr = "EXECUTE TR_SetRoomState '" & SqlText(m_strRoomNo) & "',3,0,'" & SqlText(Trim(main_ParamList.m_strUserName)) & "','','" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "','" & SqlText(strPriceNote) & "钟点房',0,0"
                        Else
                            sqlstr = "EXECUTE TR_SetRoomState '" & SqlText(m_strRoomNo) & "',2,0,'" & SqlText(Trim(main_ParamList.m_strUserName)) & "','','" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "','" & SqlText(strPriceNote) & "入住',0,0"
                        End If
                        If RunCommSql(sqlstr) = False Then
                            RunCommSql(sqlstr)
                        End If
                        m_blnIsTimeFlag = Me.CheckBox2.Checked
                        If Trim(m_strDefCustomName).Length > 0 Then
                            sqlstr = "UPDATE TR_Room_Inform SET Keep_OldState=0,Keep_Flag=0,Keep_Mark='' FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND a.Room_No='" & SqlText(Trim(m_strRoomNo))
                            sqlstr = sqlstr & "' AND b.Chain_No='" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "'"
                            If RunCommSql(sqlstr, , True) = False Then RunCommSql(sqlstr, , True)
                        End If
                        ' These become the "before" values that later edits compare with for the
                        ' change log and price history.
                        m_fltOldRoomPrice = main_ParamList.StringToDouble(Me.TextBox2.Text)
                        m_blnOldTimeFlag = Me.CheckBox2.Checked
                        m_blnOldFreeFlag = Me.CheckBox1.Checked
                        SaveManInformToBack()
                        ' The price-history note names the check-in kind: hourly takes precedence
                        ' over free, and a daily room adds nothing.
                        strPriceNote = "入住登记"
                        If Me.CheckBox2.Checked Then
                            strPriceNote = strPriceNote & ":钟点房"
                        ElseIf Me.CheckBox1.Checked Then
                            strPriceNote = strPriceNote & ":免费房"
                        End If
                        ' Records the opening price move from the type's Room_PriceS value to the
                        ' agreed price under the new row.
                        AddRoomPriceList(m_strBListNo, m_fltRoomPriceS, fltPriceR, strPriceNote)
                        Return True
                    End If
                End If
                Return SaveOrderInform
            End If
            Return SaveOrderInform
        End If

        ' Edit path. Each blank header box is filled from the guest box and marks the header for
        ' saving. In a single-line If the statement after ":" also belongs to the Then part.
        If Trim(Me.TextBoxMB1.Text).Length = 0 Then Me.TextBoxMB1.Text = Trim(Me.TextBoxM1.Text) : m_blnSaveMainBill = True
        If Trim(Me.TextBoxMB3.Text).Length = 0 Then Me.TextBoxMB3.Text = Trim(Me.TextBoxM4.Text) : m_blnSaveMainBill = True
        If Trim(Me.TextBoxMB4.Text).Length = 0 Then Me.TextBoxMB4.Text = Trim(Me.TextBoxM6.Text) : m_blnSaveMainBill = True
        If Trim(Me.TextBoxMB5.Text).Length = 0 Then Me.TextBoxMB5.Text = Trim(Me.TextBoxM11.Text) : m_blnSaveMainBill = True
        ' The order's check-out time is moved forward so it is never earlier than this room's
        ' check-out date.
        If Me.DateTimeMB2.Value < Me.DateTime4.Value Then
            Me.DateTimeMB2.Value = Me.DateTime4.Value
            m_blnSaveMainBill = True
        End If
        ' When m_blnSaveMainBill is set, the whole header row is rewritten from the header boxes,
        ' keyed by m_strOrderNo.
        If m_blnSaveMainBill = True Then
            sqlstr = "UPDATE TR_Order_Inform SET Custom_Type='" & SqlText(Trim(Me.ComboBox2.Text)) & "',Custom_Name='" & SqlText(Trim(Me.TextBoxMB1.Text)) & "',Custom_Company='" & SqlText(Trim(Me.TextBoxMB4.Text)) & "',Book_LinkMan='" & SqlText(Trim(Me.TextBoxMB2.Text)) & "',Book_LinkTel='" & SqlText(Trim(Me.TextBoxMB3.Text))
            sqlstr = sqlstr & "',Book_Type='" & SqlText(Trim(Me.ComboBoxMB1.Text)) & "',Man_Count=" & Trim(Me.IntInputMB1.Value.ToString) & ",Lady_Count=" & Trim(Me.IntInputMB2.Value.ToString) & ",Remarks='" & SqlText(Trim(Me.TextBoxMB5.Text))
            sqlstr = sqlstr & "',CheckOutTime='" & Trim(Me.DateTimeMB2.Value.ToString("yyyy-MM-dd HH:mm")) & "',SalerName='" & SqlText(Trim(Me.ComboBoxS1.Text)) & "'"
            sqlstr = sqlstr & ",intGuaran=" & Trim(intIsGuaran.ToString)
            sqlstr = sqlstr & ",Custom_Source='" & SqlText(Trim(Me.ComboBox7.Text)) & "',RoomViewFlag=" & Trim(intRoomViewFlag.ToString)
            sqlstr = sqlstr & ",OTAOrderNo='" & SqlText(Trim(Me.TextBoxMB7.Text)) & "' WHERE Order_No='" & SqlText(Trim(m_strOrderNo)) & "'"
            RunCommSql(sqlstr,, True)
        End If
        ' With no room row, only the header is saved. The log lists any old->new name and customer
        ' type, and True is returned.
        If m_strBListNo = "" Or m_strBListNo = "0" Then
            Dim strValue As String
            strValue = m_strOrderNo
            If m_strOldName <> strCustomName Then strValue = strValue & "," & m_strOldName & "->" & strCustomName
            If m_strOldCustomType <> Trim(Me.ComboBox2.Text) Then strValue = strValue & "," & m_strOldCustomType & "->" & Trim(Me.ComboBox2.Text)
            WriteUsedInform("修改单据信息:" & strValue & ",没有选房.")
            m_strOldName = strCustomName
            Return True
        End If
        ' blnChangeFlag marks changes to identity fields: the check-out date, all names, sexes, ID
        ' types and numbers, and the main phone. When it is set, UpdateID=2 is written with the
        ' row.
        Dim blnChangeFlag As Boolean
        blnChangeFlag = False
        ' The SET list holds only the fields that differ from the m_objMan snapshot, each followed
        ' by a comma. RateName is always written, so the list is never empty.
        sqlstr = "UPDATE TR_Order_Room_List SET RateName='" & SqlText(Trim(Me.LabelR5.Text)) & "',"
        If m_objMan.m_fltRoomPrice <> fltPriceR Then sqlstr = sqlstr & "RoomPrice=" & Trim(fltPriceR.ToString) & ","
        If m_objMan.m_fltRoomService <> fltPriceC Then sqlstr = sqlstr & "Room_Service=" & Trim(fltPriceC.ToString) & ","
        If m_objMan.m_datIntoDate <> Me.DateTime3.Value Then sqlstr = sqlstr & "Into_Date='" & Me.DateTime3.Value.ToString("yyyy-MM-dd HH:mm") & "',"
        If m_objMan.m_datCancelDate <> Me.DateTime4.Value Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Cancel_Date='" & Me.DateTime4.Value.ToString("yyyy-MM-dd HH:mm") & "',DefCancel_Time='" & Me.DateTime4.Value.ToString("yyyy-MM-dd HH:mm") & "',"
        End If

        If m_objMan.m_intSitedDays <> intSitedDays Then sqlstr = sqlstr & "Sited_Days=" & Trim(intSitedDays.ToString) & ","

        If m_objMan.m_blnSitedLong <> Me.CheckBox3.Checked Then
            If Me.CheckBox3.Checked Then
                sqlstr = sqlstr & "Sited_LongFlag=1,"
            Else
                sqlstr = sqlstr & "Sited_LongFlag=0,"
            End If
        End If
        If m_objMan.m_blnSitedFree <> Me.CheckBox1.Checked Then
            If Me.CheckBox1.Checked Then
                If Me.CheckBox2.Checked Then
                    sqlstr = sqlstr & "Sited_FreeFlag=0,"
                Else
                    sqlstr = sqlstr & "Sited_FreeFlag=1,"
                End If
            Else
                sqlstr = sqlstr & "Sited_FreeFlag=0,"
            End If
        End If
        ' The time flag follows CheckBox2 alone. It is written only when that differs from the
        ' snapshot.
        If m_objMan.m_blnSitedTime <> Me.CheckBox2.Checked Then
            If Me.CheckBox2.Checked Then
                If Me.CheckBox1.Checked Then
                    sqlstr = sqlstr & "Sited_TimeFlag=1,"
                Else
                    sqlstr = sqlstr & "Sited_TimeFlag=1,"
                End If
            Else
                sqlstr = sqlstr & "Sited_TimeFlag=0,"
            End If
        End If
        If m_objMan.m_blnSitedFaze <> Me.CheckBox4.Checked Then
            If Me.CheckBox4.Checked Then
                sqlstr = sqlstr & "Sited_FazeFlag=1,"
            Else
                sqlstr = sqlstr & "Sited_FazeFlag=0,"
            End If
        End If
        If m_objMan.m_blnSitedAddBed <> Me.CheckBox5.Checked Then
            If Me.CheckBox5.Checked Then
                sqlstr = sqlstr & "Sited_AddBedFlag=1,"
            Else
                sqlstr = sqlstr & "Sited_AddBedFlag=0,"
            End If
        End If
        If m_objMan.m_strRemarks <> Trim(Me.TextBoxM11.Text) Then sqlstr = sqlstr & "Remarks='" & SqlText(Trim(Me.TextBoxM11.Text)) & "',"
        If m_objMan.m_strRoomBorrow <> Trim(Me.TextBoxM10.Text) Then sqlstr = sqlstr & "RoomBorrowTemp='" & SqlText(Trim(Me.TextBoxM10.Text)) & "',"
        If m_objMan.m_strManName <> strCustomName Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_Name='" & SqlText(strCustomName) & "',"
        End If
        If m_objMan.m_strManSex <> Trim(Me.ComboBox1.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_Sex='" & SqlText(Trim(Me.ComboBox1.Text)) & "',"
        End If
        If m_objMan.m_intManCount <> intMaleCount + intFemelCount Then sqlstr = sqlstr & "Man_Count=" & Trim((intMaleCount + intFemelCount).ToString) & ","
        If m_objMan.m_strManNation <> Trim(Me.ComboBox4.Text) Then sqlstr = sqlstr & "Man_Nation='" & SqlText(Trim(Me.ComboBox4.Text)) & "',"
        If m_objMan.m_strManNationality <> Trim(Me.ComboBox3.Text) Then sqlstr = sqlstr & "Man_Nationality='" & SqlText(Trim(Me.ComboBox3.Text)) & "',"
        If m_objMan.m_strManIDType <> Trim(Me.ComboBox5.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_IDType='" & SqlText(Trim(Me.ComboBox5.Text)) & "',"
        End If
        If m_objMan.m_strManIDNo <> Trim(Me.TextBoxM2.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_IDNo='" & SqlText(Trim(Me.TextBoxM2.Text)) & "',"
        End If
        If m_objMan.m_datManBorth <> Me.DateTime1.Value Then sqlstr = sqlstr & "Man_Borth='" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "',"
        If m_objMan.m_strManArea <> Trim(Me.TextBoxM3.Text) Then sqlstr = sqlstr & "Man_Area='" & SqlText(Trim(Me.TextBoxM3.Text)) & "',"
        If m_objMan.m_strManAddress <> Trim(Me.TextBoxM5.Text) Then sqlstr = sqlstr & "Man_Address='" & SqlText(Trim(Me.TextBoxM5.Text)) & "',"
        If m_objMan.m_strManCompany <> Trim(Me.TextBoxM6.Text) Then sqlstr = sqlstr & "Man_Company='" & SqlText(Trim(Me.TextBoxM6.Text)) & "',"
        If m_objMan.m_strManReason <> Trim(Me.TextBoxM7.Text) Then sqlstr = sqlstr & "Man_Reason='" & SqlText(Trim(Me.TextBoxM7.Text)) & "',"
        If m_objMan.m_strManFrom <> Trim(Me.TextBoxM8.Text) Then sqlstr = sqlstr & "Man_From='" & SqlText(Trim(Me.TextBoxM8.Text)) & "',"
        If m_objMan.m_strManTo <> Trim(Me.TextBoxM9.Text) Then sqlstr = sqlstr & "Man_To='" & SqlText(Trim(Me.TextBoxM9.Text)) & "',"

        If m_objMan.m_strManTelNo <> Trim(Me.TextBoxM4.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_TelNo='" & SqlText(Trim(Me.TextBoxM4.Text)) & "',"
        End If
        If m_objMan.m_strManNameA <> Trim(Me.TextBoxA1.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_NameA='" & SqlText(Trim(Me.TextBoxA1.Text)) & "',"
        End If
        If m_objMan.m_strManSexA <> Trim(Me.ComboBoxA1.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_SexA='" & SqlText(Trim(Me.ComboBoxA1.Text)) & "',"
        End If
        If m_objMan.m_datManBorthA <> Me.DateTimeA.Value Then sqlstr = sqlstr & "Man_BorthA='" & Me.DateTimeA.Value.ToString("yyyy-MM-dd") & "',"
        If m_objMan.m_strManIDTypeA <> Trim(Me.ComboBoxA2.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_IDTypeA='" & SqlText(Trim(Me.ComboBoxA2.Text)) & "',"
        End If
        If m_objMan.m_strManIDNoA <> Trim(Me.TextBoxA2.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_IDNoA='" & SqlText(Trim(Me.TextBoxA2.Text)) & "',"
        End If
        If m_objMan.m_strManAddressA <> Trim(Me.TextBoxA3.Text) Then sqlstr = sqlstr & "Man_AddressA='" & SqlText(Trim(Me.TextBoxA3.Text)) & "',"
        If m_objMan.m_strManTelNoA <> Trim(Me.TextBoxA4.Text) Then sqlstr = sqlstr & "Man_TelNoA='" & SqlText(Trim(Me.TextBoxA4.Text)) & "',"
        If m_objMan.m_strManNationA <> Trim(Me.ComboBoxA3.Text) Then sqlstr = sqlstr & "Man_NationA='" & SqlText(Trim(Me.ComboBoxA3.Text)) & "',"

        If m_objMan.m_strManNameB <> Trim(Me.TextBoxB1.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_NameB='" & SqlText(Trim(Me.TextBoxB1.Text)) & "',"
        End If
        If m_objMan.m_strManSexB <> Trim(Me.ComboBoxB1.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_SexB='" & SqlText(Trim(Me.ComboBoxB1.Text)) & "',"
        End If
        If m_objMan.m_datManBorthB <> Me.DateTimeB.Value Then sqlstr = sqlstr & "Man_BorthB='" & Me.DateTimeB.Value.ToString("yyyy-MM-dd") & "',"
        If m_objMan.m_strManIDTypeB <> Trim(Me.ComboBoxB2.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_IDTypeB='" & SqlText(Trim(Me.ComboBoxB2.Text)) & "',"
        End If
        If m_objMan.m_strManIDNoB <> Trim(Me.TextBoxB2.Text) Then
            blnChangeFlag = True
            sqlstr = sqlstr & "Man_IDNoB='" & SqlText(Trim(Me.TextBoxB2.Text)) & "',"
        End If
        If m_objMan.m_strManAddressB <> Trim(Me.TextBoxB3.Text) Then sqlstr = sqlstr & "Man_AddressB='" & SqlText(Trim(Me.TextBoxB3.Text)) & "',"
        If m_objMan.m_strManTelNoB <> Trim(Me.TextBoxB4.Text) Then sqlstr = sqlstr & "Man_TelNoB='" & SqlText(Trim(Me.TextBoxB4.Text)) & "',"
        If m_objMan.m_strManNationB <> Trim(Me.ComboBoxB3.Text) Then sqlstr = sqlstr & "Man_NationB='" & SqlText(Trim(Me.ComboBoxB3.Text)) & "',"


        ' CheckBox6 maps to AddNextFlag. It is written only when it differs from the snapshot.
        If m_objMan.m_blnAddNextFlag <> Me.CheckBox6.Checked Then
            If Me.CheckBox6.Checked Then sqlstr = sqlstr & "AddNextFlag=1," Else sqlstr = sqlstr & "AddNextFlag=0,"
        End If

        If blnChangeFlag = True Then sqlstr = sqlstr & "UpdateID=2,"

        Dim intLen As Integer
        ' The last trailing comma is dropped. SecrecyFlag, TimeID and Breakfast are then always
        ' appended with a leading comma. Example: "…RateName='A',Remarks='B'," becomes
        ' "…Remarks='B',SecrecyFlag=0,TimeID=0,Breakfast=1 WHERE ListNo=12".
        intLen = Len(sqlstr)
        If Mid(sqlstr, intLen, 1) = "," Then sqlstr = Mid(sqlstr, 1, sqlstr.Length - 1)

        If Me.CheckBox9.Checked Then
            sqlstr = sqlstr & ",SecrecyFlag=1"
        Else
            sqlstr = sqlstr & ",SecrecyFlag=0"
        End If

        sqlstr = sqlstr & ",TimeID=" & Trim(main_ParamList.StringToLong(Trim(Me.CheckBox2.Tag)).ToString) & ",Breakfast=" & Trim(intBreakfast.ToString) + " WHERE ListNo=" & Trim(m_strBListNo)
        ' The room state, logs, snapshots and the True result are updated only when this UPDATE
        ' succeeds. On failure the remark logs below still run and False is returned.
        If RunCommSql(sqlstr,, True) Then
            m_blnUpdateFlag = True
            ' Switching between daily and hourly moves the room state between 2 and 3, with the
            ' direction as the note. A failed call is retried once.
            If m_blnIsTimeFlag <> Me.CheckBox2.Checked Then
                If Me.CheckBox2.Checked Then
                    sqlstr = "EXECUTE TR_SetRoomState '" & SqlText(m_strRoomNo) & "',3,0,'" & SqlText(Trim(main_ParamList.m_strUserName)) & "','','" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "','日租->钟点',0,0"
                Else
                    sqlstr = "EXECUTE TR_SetRoomState '" & SqlText(m_strRoomNo) & "',2,0,'" & SqlText(Trim(main_ParamList.m_strUserName)) & "','','" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "','钟点->日租',0,0"
                End If
                If RunCommSql(sqlstr) = False Then RunCommSql(sqlstr)
                m_blnIsTimeFlag = Me.CheckBox2.Checked
            End If

            ' The log holds the order and room, then only what changed. Example: a name changed
            ' from A to B adds ",姓名:A->B".
            strMainRoomNo = m_strOrderNo & "," & m_strRoomNo
            If m_strOldName <> strCustomName Then strMainRoomNo = strMainRoomNo & ",姓名:" & m_strOldName & "->" & strCustomName
            If m_strOldCustomType <> Trim(Me.ComboBox2.Text) Then strMainRoomNo = strMainRoomNo & ",客源:" & m_strOldCustomType & "->" & Trim(Me.ComboBox2.Text)
            If m_fltOldRoomPrice <> fltPriceR Then strMainRoomNo = strMainRoomNo & ",房价:" & Trim(m_fltOldRoomPrice.ToString) & "->" & Trim(fltPriceR.ToString)
            WriteUsedInform("修改入住信息:" & strMainRoomNo & ",B" & m_strBListNo)
            ' A price change also adds a price-history entry naming the old and new rate kinds,
            ' with hourly taking precedence over free. Example: old daily price 200, now hourly at
            ' 80, gives "改房价:日租房->钟点房" with 200 and 80.
            If m_fltOldRoomPrice <> fltPriceR Then
                strMainRoomNo = "改房价:"
                If m_blnOldTimeFlag = True Then
                    strMainRoomNo = strMainRoomNo & "钟点房"
                ElseIf m_blnOldFreeFlag = True Then
                    strMainRoomNo = strMainRoomNo & "免费房"
                Else
                    strMainRoomNo = strMainRoomNo & "日租房"
                End If
                If Me.CheckBox2.Checked Then
                    strMainRoomNo = strMainRoomNo & "->钟点房"
                ElseIf Me.CheckBox1.Checked Then
                    strMainRoomNo = strMainRoomNo & "->免费房"
                Else
                    strMainRoomNo = strMainRoomNo & "->日租房"
                End If
                AddRoomPriceList(m_strBListNo, m_fltOldRoomPrice, fltPriceR, strMainRoomNo)
            End If
            ' The current values become the baseline for the next save's change log.
            m_strOldName = strCustomName
            m_strOldCustomType = Trim(Me.ComboBox2.Text)
            m_fltOldRoomPrice = main_ParamList.StringToDouble(Me.TextBox2.Text)
            m_blnOldTimeFlag = Me.CheckBox2.Checked
            m_blnOldFreeFlag = Me.CheckBox1.Checked
            SaveManInformToBack()
            ' After every successful update, TR_RefCheckInRoomState is run with the room, row
            ' number, chain and user. Its result is not checked.
            sqlstr = "EXECUTE TR_RefCheckInRoomState '" & SqlText(m_strRoomNo) & "'," & m_strBListNo & ",'" & SqlText(Trim(main_ParamList.m_strCurrentChainNo)) & "','" & SqlText(Trim(main_ParamList.m_strUserName)) & "'"
            RunCommSql(sqlstr)
            SaveOrderInform = True
        End If
        ' Changes to the reminder (TextBoxM10) and description (TextBoxM11) are logged with the
        ' old text cut to 210 characters. This happens whether or not the update succeeded, and
        ' the current texts then become the baseline.
        Dim strTempText, strTempText2 As String
        strTempText = Trim(Me.TextBoxM10.Text)
        strTempText2 = Trim(Me.TextBoxM11.Text)
        If strTempText <> m_strOldTextTX Then WriteUsedInform("修改入住提醒,修改前:" & Mid(m_strOldTextTX, 1, 210) & ",B" & m_strBListNo)
        If strTempText2 <> m_strOldTextMS Then WriteUsedInform("修改入住描述,修改前:" & Mid(m_strOldTextMS, 1, 210) & ",B" & m_strBListNo)
        m_strOldTextTX = strTempText
        m_strOldTextMS = strTempText2

        Return SaveOrderInform

' Error target: after clearing the error, control reaches End Function, so the current
' SaveOrderInform is returned.
L0:
        Err.Clear()

    End Function
#End Region


End Class
