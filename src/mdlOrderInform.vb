''' <summary>
''' Builds and runs SQL for the current chain and user taken from main_ParamList, working against
''' the order, room-list, customer and invoice tables. It also supplies two non-database helpers: a
''' ListView sort toggle and a Gregorian-to-lunar date conversion. Every database method builds its
''' statement in the shared sqlstr and reads results through the shared dataset mds (sds for
''' customer names), so these calls must not interleave. Each reused dataset is cleared before it is
''' refilled and after it is read. Writes go through RunCommSql and reads through GetDateSet, and
''' each method traps errors with On Error and returns its default result ("", False, 1 or the input
''' date) instead of raising. The two Display methods open modal forms and turn the user's choice
''' into a 0/1/2 code.
''' </summary>
Module mdlOrderInform

    Public Const main_strRoomNoTemp As String = "XXX"

    '取得订单号
    Public Function GetNewOrderNo() As String

        ' Any runtime error jumps to L0, which discards it and returns the empty string set below,
        ' so callers must treat "" as failure.
        On Error GoTo L0

        GetNewOrderNo = ""

        ' The number comes from the database function, fed with the chain and the server's
        ' GetDate(), so the client clock plays no part in it.
        sqlstr = "SELECT dbo.TR_GetNewOrderNo('" & Trim(main_ParamList.m_strCurrentChainNo) & "',GetDate())AS OrderNo"

        If Not (mds Is Nothing) Then
            mds.Clear()

        End If

        mds = GetDateSet(sqlstr, True, False)

        ' Only the first row's OrderNo is read; a missing dataset, table or row, or a NULL value,
        ' leaves the result empty.
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("OrderNo")) Then
                        GetNewOrderNo = Trim(mds.Tables(0).Rows(0).Item("OrderNo"))

                    End If

                End If

            End If

            mds.Clear()

        End If

        Exit Function

L0:
        Err.Clear()
        Return GetNewOrderNo

    End Function

    ''' <summary>
    ''' Inserts one TR_Order_Inform row and returns its Order_No. It returns "" if the insert fails,
    ''' the read-back finds nothing, or an error occurs. The number is generated inside the INSERT
    ''' itself, so the client never sees it directly and recovers it with a second query.
    ''' </summary>
    Public Function CreateNewOrder(ByVal p_datCheckIn As Date, ByVal p_datCheckOut As Date, ByVal p_datWillTime As Date, _
                                   ByVal p_strCustomType As String, ByVal p_strBookType As String, ByVal p_strCustomName As String, _
                                   ByVal p_strCommpany As String, ByVal p_intManCount As Integer, ByVal p_intLadyCount As Integer, _
                                   ByVal p_strBookMan As String, ByVal p_strTelNo As String, ByVal p_strRemarks As String, _
                                   ByVal p_blnIsBook As Boolean, ByVal p_blnIsTempFlag As Boolean, ByVal p_intSelRoomState As Integer, _
                                   ByVal p_strCutomNo As String, ByVal p_strVIPSubNo As String, ByVal p_intDyas As Integer, _
                                   ByVal p_strSalerName As String, p_intGuaran As Integer, ByVal p_CustomSource As String, _
                                   ByVal p_strRateName As String, ByVal p_intRoomViewFlag As Integer, Optional p_blnTempFix As Boolean = False, Optional p_strOTAOrderNo As String = "") As String

        On Error GoTo L0

        CreateNewOrder = ""

        Dim datNow As Date

        ' datNow is captured once and written as ReckonTime. The read-back query matches this
        ' exact second-precision text, which ties the lookup to this insert rather than to another
        ' order by the same user and customer.
        datNow = Now

        sqlstr = "Insert Into TR_Order_Inform(Order_No,Chain_No,MadeTime,MadeMan,Order_State,SelRoomState"
        sqlstr = sqlstr & ",CheckInTime,CheckOutTime,CheckDays,WillTime,Custom_Type,Book_Type,Custom_No"
        sqlstr = sqlstr & ",Vip_SubNo,Custom_Name,Custom_Company,Man_Count,Lady_Count,BookCount"
        sqlstr = sqlstr & ",Book_LinkMan,Book_LinkTel,Remarks,ReckonTime,ReckonMan,PayForTypeTemp,TempFlag,ReckListNo,RoomNoTemp,PrintTimes,InvoiceFlg,PayOtherListNo,PayUpListNo,HBCBType,SalerName,Custom_Source,RateName,RoomViewFlag,TempFix,OTAOrderNo)"

        ' Order_No is produced by dbo.TR_GetNewOrderNo inside the statement, the same function
        ' GetNewOrderNo calls. MadeTime uses the server's GetDate(), not datNow.
        sqlstr = sqlstr & " Values(dbo.TR_GetNewOrderNo('" & Trim(main_ParamList.m_strCurrentChainNo) & "',GetDate()),'" & Trim(main_ParamList.m_strCurrentChainNo)

        ' Order_State is 0 for a booking (p_blnIsBook) and 1 otherwise; the read-back query below
        ' must filter on the same value.
        If p_blnIsBook Then
            sqlstr = sqlstr & "',GetDate(),'" & Trim(main_ParamList.m_strUserName) & "',0," & Trim(p_intSelRoomState.ToString)

        Else
            sqlstr = sqlstr & "',GetDate(),'" & Trim(main_ParamList.m_strUserName) & "',1," & Trim(p_intSelRoomState.ToString)

        End If

        ' Check-in and check-out are sent to the second, WillTime only to the minute. CheckDays
        ' takes p_intDyas as given and is not derived from the two dates.
        sqlstr = sqlstr & ",'" & p_datCheckIn.ToString("yyyy-MM-dd HH:mm:ss") & "','" & p_datCheckOut.ToString("yyyy-MM-dd HH:mm:ss") & "'," & Trim(p_intDyas.ToString)
        sqlstr = sqlstr & ",'" & p_datWillTime.ToString("yyyy-MM-dd HH:mm") & "','" & Replace(Trim(p_strCustomType), "'", "''")

        sqlstr = sqlstr & "','" & Replace(Trim(p_strBookType), "'", "''") & "','" & Replace(Trim(p_strCutomNo), "'", "''") & "','" & Replace(Trim(p_strVIPSubNo), "'", "''") & "'"

        sqlstr = sqlstr & ",'" & Replace(Trim(p_strCustomName), "'", "''") & "','" & Replace(Trim(p_strCommpany), "'", "''") & "'," & Trim(p_intManCount.ToString)
        ' The trailing 0 fills BookCount.
        sqlstr = sqlstr & "," & Trim(p_intLadyCount.ToString) & ",0"

        ' The two branches differ only in TempFlag: 1 when p_blnIsTempFlag is set, else 0. Around
        ' it, ReckonMan, PayForTypeTemp and RoomNoTemp get '', and the remaining counters get 0.
        ' The 39 column names and 39 values pair by position, so add any new column in both lists
        ' at the same place.
        If p_blnIsTempFlag Then
            sqlstr = sqlstr & ",'" & Replace(Trim(p_strBookMan), "'", "''") & "','" & Replace(Trim(p_strTelNo), "'", "''") & "','" & Replace(Trim(p_strRemarks), "'", "''") & "','" & datNow.ToString("yyyy-MM-dd HH:mm:ss") & "','',''"
            sqlstr = sqlstr & ",1,0,'',0,0,0,0,0,'" & Replace(Trim(p_strSalerName), "'", "''") & "','" & Replace(Trim(p_CustomSource), "'", "''") & "'"
        Else
            sqlstr = sqlstr & ",'" & Replace(Trim(p_strBookMan), "'", "''") & "','" & Replace(Trim(p_strTelNo), "'", "''") & "','" & Replace(Trim(p_strRemarks), "'", "''") & "','" & datNow.ToString("yyyy-MM-dd HH:mm:ss") & "','',''"
            sqlstr = sqlstr & ",0,0,'',0,0,0,0,0,'" & Replace(Trim(p_strSalerName), "'", "''") & "','" & Replace(Trim(p_CustomSource), "'", "''") & "'"
        End If

        ' TempFix is 1 or 0 from p_blnTempFix. The OTA order number is the only text value here
        ' sent without Trim.
        If p_blnTempFix Then
            sqlstr = sqlstr & ",'" & Replace(Trim(p_strRateName), "'", "''") & "'," & Trim(p_intRoomViewFlag.ToString) + ",1,'" + Replace(p_strOTAOrderNo, "'", "''") + "')"
        Else
            sqlstr = sqlstr & ",'" & Replace(Trim(p_strRateName), "'", "''") & "'," & Trim(p_intRoomViewFlag.ToString) + ",0,'" + Replace(p_strOTAOrderNo, "'", "''") + "')"
        End If

        ' If the insert fails, nothing is read back and the function returns "".
        If RunCommSql(sqlstr, True, False, False) = False Then
            Exit Function
        End If

        Dim l_strOrderNo As String = ""

        ' The lookup first narrows to rows of this chain made in the last two minutes of server
        ' time. It then filters by the same user, state, customer name and ReckonTime, and takes
        ' the highest Order_No if several still match.
        sqlstr = "Select Top 1 Order_No From TR_Order_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And MadeTime>DATEADD(minute,-2,GetDate())"

        If p_blnIsBook Then
            sqlstr = sqlstr & " And MadeMan='" & Trim(main_ParamList.m_strUserName) & "' And Order_State=0 And Custom_Name='" & Replace(Trim(p_strCustomName), "'", "''") & "'"

        Else
            sqlstr = sqlstr & " And MadeMan='" & Trim(main_ParamList.m_strUserName) & "' And Order_State=1 And Custom_Name='" & Replace(Trim(p_strCustomName), "'", "''") & "'"
        End If

        sqlstr = sqlstr & " And ReckonTime='" & datNow.ToString("yyyy-MM-dd HH:mm:ss") & "' Order By Order_No DESC"

        If Not (mds Is Nothing) Then
            mds.Clear()

        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' A NULL Order_No or an empty result leaves l_strOrderNo as "", which becomes
                    ' the return value.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                        l_strOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))

                    End If
                End If

            End If

            mds.Clear()
        End If

        CreateNewOrder = l_strOrderNo

        Exit Function

L0:
        Err.Clear()
        Return CreateNewOrder

    End Function

    ''' <summary>
    ''' Returns the trimmed CustomName of the customer with this number in the current chain. It
    ''' returns "" when there is no row, the name is NULL, or an error occurs. It works in sds
    ''' rather than mds, so calling it does not clear a result held in mds.
    ''' </summary>
    Public Function GetCustomNameFromCustomNo(ByVal p_strCustomNo As String) As String

        On Error GoTo L0

        GetCustomNameFromCustomNo = ""

        If Not (sds Is Nothing) Then
            sds.Clear()

        End If

        ' p_strCustomNo is quote-escaped but not trimmed, so surrounding spaces must match the
        ' stored value.
        sds = GetDateSet("SELECT CustomName FROM TR_Custom_Inform Where Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And CustomNo='" & Replace(p_strCustomNo, "'", "''") & "'", True, False)
        If Not (sds Is Nothing) Then
            If sds.Tables.Count > 0 Then
                If sds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(sds.Tables(0).Rows(0).Item("CustomName")) Then
                        GetCustomNameFromCustomNo = Trim(sds.Tables(0).Rows(0).Item("CustomName"))
                    End If
                End If
            End If
            sds.Clear()
        End If


        Exit Function

L0:
        Err.Clear()
        Return GetCustomNameFromCustomNo

    End Function

    ''' <summary>
    ''' Recomputes InvoiceFlg from scratch in one batch: 1 if any TR_RoomInvoice_List row carries
    ''' this OrderNo, 0 otherwise. Calling it again after invoices change brings the flag back in
    ''' line. Returns True only when RunCommSql reports success.
    ''' </summary>
    Public Function SetOrderInvoiceState(ByVal p_strOrderNo As String) As Boolean

        On Error GoTo L0

        SetOrderInvoiceState = False

        sqlstr = "IF EXISTS (SELECT ListNo FROM TR_RoomInvoice_List WHERE OrderNo='" & Replace(p_strOrderNo, "'", "''") & "')"
        sqlstr = sqlstr & " UPDATE TR_Order_Inform SET InvoiceFlg=1 WHERE Order_No='" & Replace(Trim(p_strOrderNo), "'", "''") & "'"
        sqlstr = sqlstr & " ELSE UPDATE TR_Order_Inform SET InvoiceFlg=0 WHERE Order_No='" & Replace(Trim(p_strOrderNo), "'", "''") & "'"

        If RunCommSql(sqlstr, True, False, False) = False Then
            Exit Function
        End If

        SetOrderInvoiceState = True

        Exit Function

L0:
        Err.Clear()
        Return SetOrderInvoiceState

    End Function

    ''' <summary>
    ''' Records a room price change from p_fltOldPrice to p_fltNewPrice through TR_AddRoomPriceList.
    ''' Arguments are passed by position: chain, bill list number, old price, new price, user,
    ''' remarks.
    ''' </summary>
    Public Function AddRoomPriceList(ByVal p_strBListNo As String, ByVal p_fltOldPrice As Double, ByVal p_fltNewPrice As Double, ByVal p_strRemarks As String) As Boolean

        On Error GoTo L0

        AddRoomPriceList = False

        ' A blank list number is sent as 0. For example, "" becomes 0 and " 42 " parses to 42,
        ' while "4a" fails parsing and the method returns False without touching the database.
        If Trim(p_strBListNo) = "" Then
            p_strBListNo = "0"
        End If

        Dim l_lngBListNo As Long
        If Not Long.TryParse(Trim(p_strBListNo), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, l_lngBListNo) Then
            Exit Function
        End If

        ' The long is formatted with the invariant culture, so no group separators reach the SQL
        ' text.
        sqlstr = "EXECUTE TR_AddRoomPriceList '" & Trim(main_ParamList.m_strCurrentChainNo) & "'," & l_lngBListNo.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Trim(p_fltOldPrice.ToString) _
                                 & "," & Trim(p_fltNewPrice.ToString)

        sqlstr = sqlstr & ",'" & Trim(main_ParamList.m_strUserName) & "','" & Replace(p_strRemarks, "'", "''") & "'"

        If RunCommSql(sqlstr, True, False, False) = False Then
            Exit Function
        End If

        AddRoomPriceList = True

        Exit Function

L0:
        Err.Clear()
        Return AddRoomPriceList

    End Function

    ''' <summary>
    ''' Adds one TR_Order_Book_TakeIn row for an order and room, stamped with server time and the
    ''' current user, and returns RunCommSql's result.
    ''' </summary>
    Public Function AddToBookTakeInList(ByVal p_strOrderNo As String, ByVal p_strRoomNo As String, ByVal p_datTackIn As Date, ByVal p_strBListNo As String, ByVal p_intDoType As Integer) As Boolean

        On Error GoTo L0

        AddToBookTakeInList = False

        Dim l_lngBListNo As Long
        ' Unlike AddRoomPriceList, there is no blank-to-0 step here, so an empty p_strBListNo
        ' fails parsing and returns False.
        If Not Long.TryParse(Trim(p_strBListNo), System.Globalization.NumberStyles.Integer, System.Globalization.CultureInfo.InvariantCulture, l_lngBListNo) Then
            Exit Function
        End If

        ' TackInTime is stored only to the minute; DoType is passed through unchanged.
        sqlstr = "INSERT INTO TR_Order_Book_TakeIn(Order_No,TradeTime,TradeMan,Room_No,BListNo,DoType,TackInTime) VALUES('" & Replace(Trim(p_strOrderNo), "'", "''") & "',GETDATE()," & _
            "'" & Trim(main_ParamList.m_strUserName) & "','" & Replace(Trim(p_strRoomNo), "'", "''") & "'," & _
            "" & l_lngBListNo.ToString(System.Globalization.CultureInfo.InvariantCulture) & "," & Trim(p_intDoType.ToString) & ",'" & p_datTackIn.ToString("yyyy-MM-dd HH:mm") & "')"

        AddToBookTakeInList = RunCommSql(sqlstr, True, False, False)

        Exit Function

L0:
        Err.Clear()
        Return AddToBookTakeInList

    End Function

    ' 检查某房间是否有已入住的记录。
    Public Function DisplayRoomUseInform(ByVal p_strRoomNo As String, Optional ByVal p_strOrderNo As String = "") As Integer

        ' An error anywhere returns the value held at that moment, which is 1 unless a branch
        ' below has already changed it.
        On Error GoTo L0

        '返回值：1 ：承载业务；2 当前还在入住的; 0:取消本房间
        DisplayRoomUseInform = 1

        Dim blnTure As Boolean = True

        ' This occupancy check runs only when m_blnSelRoomSitedFlag is set. Any row for this room
        ' on an order in state 0 or 1 with Room_BillState 1 or 2 blocks the room outright with a
        ' return of 0.
        If main_ParamList.m_blnSelRoomSitedFlag Then
            sqlstr = "SELECT a.Order_No,a.Man_Name,a.SelectRoomTime FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1)"
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.Room_BillState=1 OR a.Room_BillState=2) AND a.Room_No='" & Replace(Trim(p_strRoomNo), "'", "''") & "'"

            ' Only an order number longer than 10 characters is treated as the caller's own order
            ' and excluded; an empty or shorter value excludes nothing.
            If p_strOrderNo.Length > 10 Then
                sqlstr = sqlstr & " AND b.Order_No<>'" & Replace(Trim(p_strOrderNo), "'", "''") & "'"
            End If

            If Not (mds Is Nothing) Then
                mds.Clear()
            End If

            mds = GetDateSet(sqlstr, True, False)

            Dim l_strOrderNo, l_strCustomName As String
            Dim l_datCheckIn As Date

            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' Only the first matching row is reported. NULL fields fall back to empty
                        ' text, and a NULL SelectRoomTime shows the current time.
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                            l_strOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                        Else
                            l_strOrderNo = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) Then
                            l_strCustomName = Trim(mds.Tables(0).Rows(0).Item("Man_Name"))
                        Else
                            l_strCustomName = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) Then
                            l_datCheckIn = CType(Trim(mds.Tables(0).Rows(0).Item("SelectRoomTime")), Date)
                        Else
                            l_datCheckIn = Now
                        End If
                        ' sqlstr is reused here to hold the message text rather than a query; it
                        ' is shown only after mds is cleared.
                        sqlstr = "房间:" & p_strRoomNo & ", 已经有入住的单据！不能再次入住！" + vbCrLf + vbCrLf + _
                                              "单号:" & l_strOrderNo & vbCrLf + _
                                              "姓名:" & l_strCustomName & vbCrLf + _
                                              "入住:" & l_datCheckIn.ToString("yyyy-MM-dd HH:mm")
                        blnTure = False
                    End If
                End If
                mds.Clear()
            End If

            If blnTure = False Then
                MsgBox(sqlstr, MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "入住提示")
                Return 0
            End If

        End If

        ' This second check runs whenever the first did not block the room. It finds booked orders
        ' (state 0) holding this room with Room_BillState 0 or 1 and a Cancel_Date still in the
        ' future.
        sqlstr = "SELECT a.Order_No,a.Room_No,b.Custom_Name,b.CheckInTime,b.CheckOutTime,b.WillTime,a.Room_BillState FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No"
        sqlstr = sqlstr & " AND b.Order_State=0 AND (a.Room_BillState=0 OR a.Room_BillState=1) AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Cancel_Date>GETDATE()"

        If p_strOrderNo.Length > 10 Then
            sqlstr = sqlstr & " AND a.Room_No='" & Replace(Trim(p_strRoomNo), "'", "''") & "' AND b.Order_No<>'" & Replace(Trim(p_strOrderNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " AND a.Room_No='" & Replace(Trim(p_strRoomNo), "'", "''") & "'"
        End If

        If Not (mds Is Nothing) Then
            mds.Clear()

        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' When such a booking exists, frmRoomDisplayUsed is shown modally for the
                    ' room. After it closes, its m_blnUpdateFlag picks 2 (flag set) or 0, and the
                    ' form is disposed. With no match the result stays 1.
                    Dim fromDisplayUsed As frmRoomDisplayUsed
                    fromDisplayUsed = New frmRoomDisplayUsed()
                    fromDisplayUsed.m_strRoomNo = Trim(p_strRoomNo)
                    fromDisplayUsed.ShowDialog()

                    If fromDisplayUsed.m_blnUpdateFlag = True Then
                        DisplayRoomUseInform = 2
                    Else
                        DisplayRoomUseInform = 0
                    End If
                    fromDisplayUsed.Dispose()

                End If

            End If

            mds.Clear()

        End If

        Exit Function

L0:
        Err.Clear()
        Return DisplayRoomUseInform

    End Function

    ' 判断指定预订名称是否有其相应的预订单存在，如果有，则显示。
    Public Function DisplayManNameBookInform(ByVal p_strManName As String) As Integer

        ' Errors return the current value, which is 1 unless the dialog below has already set 2 or
        ' 0.
        On Error GoTo L0
        '返回值：1 ：承载业务；2 当前还在入住的; 0:取消本房间
        DisplayManNameBookInform = 1
        Dim blnTure As Boolean = True
        blnTure = True
        sqlstr = "SELECT Order_No,MadeTime,CheckInTime,CheckOutTime,WillTime,CheckDays,BookCount,Custom_Type,Custom_Name,Book_LinkMan,Remarks"

        ' Matches booked orders (state 0) of this chain whose Custom_Name or Book_LinkMan equals
        ' the untrimmed name exactly. CheckInTime must be later than two days before now, so
        ' recent past and all future bookings qualify.
        sqlstr = sqlstr & " FROM TR_Order_Inform WHERE Order_State=0 AND (Custom_Name='" & Replace(p_strManName, "'", "''") & "' OR Book_LinkMan='" & Replace(p_strManName, "'", "''")

        sqlstr = sqlstr & "') AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND CheckInTime>DATEADD(day,-2,GETDATE())"

        If Not (mds Is Nothing) Then
            mds.Clear()

        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                ' Any match opens frmRoomDisplayBook with the trimmed name. After it closes, its
                ' m_blnUpdateFlag maps to 2, otherwise 0, and the form is disposed.
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim fromDisplayBook As frmRoomDisplayBook
                    fromDisplayBook = New frmRoomDisplayBook()
                    fromDisplayBook.m_strManName = Trim(p_strManName)
                    fromDisplayBook.ShowDialog()

                    If fromDisplayBook.m_blnUpdateFlag Then
                        DisplayManNameBookInform = 2
                    Else
                        DisplayManNameBookInform = 0
                    End If
                    fromDisplayBook.Dispose()


                End If
            End If
            mds.Clear()
        End If


        Exit Function

L0:
        Err.Clear()
        Return DisplayManNameBookInform

    End Function

    Public Sub ListViewSetOrder(ByVal p_lvListView As ListView, ByVal p_intColumn As Integer)


        On Error GoTo L0

        ' The sorter is built for the given column and told the direction that was in effect
        ' before this call.
        Dim lvwOrder As clsListViewSort = New clsListViewSort(p_intColumn)

        lvwOrder.bAscending = (p_lvListView.Sorting = Windows.Forms.SortOrder.Ascending)

        ' Sorting is flipped on every call, so repeated calls for a column alternate the
        ' direction.
        If (lvwOrder.bAscending) Then
            p_lvListView.Sorting = Windows.Forms.SortOrder.Descending

        Else
            p_lvListView.Sorting = Windows.Forms.SortOrder.Ascending

        End If

        ' Assigning ListViewItemSorter makes the ListView sort its items with that comparer at
        ' once. Clearing it next keeps later item additions or edits from re-sorting through
        ' lvwOrder.
        p_lvListView.ListViewItemSorter = lvwOrder
        p_lvListView.ListViewItemSorter = Nothing
        lvwOrder = Nothing

        Exit Sub
L0:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Converts a Gregorian date to a lunar year, month and day and returns them packed into a
    ''' Date. If any step raises an error, it returns p_datNow itself.
    ''' </summary>
    Public Function GetNongLiDate(ByVal p_datNow As Date) As Date

        On Error GoTo L0

        Dim iY, iM, iD, iSpil, i, iSunD, sun, BaseDate, baseY As Integer
        Dim strRq, solarM(11), solarF(30), Lunar(12), Lunar1(99) As String
        'iY算农历的年，iM算农历年的月，iD算农历年月的日

        solarF(0) = "00" : solarF(1) = "01" : solarF(2) = "02" : solarF(3) = "03" : solarF(4) = "04" : solarF(5) = "05"
        solarF(6) = "06" : solarF(7) = "07" : solarF(8) = "08" : solarF(9) = "09" : solarF(10) = "10" : solarF(11) = "11"
        solarF(12) = "12" : solarF(13) = "13" : solarF(14) = "14" : solarF(15) = "15" : solarF(16) = "16" : solarF(17) = "17"
        solarF(18) = "18" : solarF(19) = "19" : solarF(20) = "20" : solarF(21) = "21" : solarF(22) = "22" : solarF(23) = "23"
        solarF(24) = "24" : solarF(25) = "25" : solarF(26) = "26" : solarF(27) = "27" : solarF(28) = "28" : solarF(29) = "29" : solarF(30) = "30"

        Lunar(0) = "00" : Lunar(1) = "01" : Lunar(2) = "02" : Lunar(3) = "03" : Lunar(4) = "04" : Lunar(5) = "05"
        Lunar(6) = "06" : Lunar(7) = "07" : Lunar(8) = "08" : Lunar(9) = "09" : Lunar(10) = "10" : Lunar(11) = "11" : Lunar(12) = "12"

        ' solarM(k) holds the days in a common year before month k+1; for example, solarM(2) = 59
        ' for March.
        solarM(0) = "0" : solarM(1) = "31" : solarM(2) = "59" : solarM(3) = "90" : solarM(4) = "120" : solarM(5) = "151"
        solarM(6) = "181" : solarM(7) = "212" : solarM(8) = "243" : solarM(9) = "273" : solarM(10) = "304" : solarM(11) = "334"

        ' Entry baseY is used below for year 1921 + baseY and read bit by bit. These String values
        ' are compared and divided as numbers through implicit conversion.
        Lunar1(0) = "2635" : Lunar1(1) = "333387" : Lunar1(2) = "1701" : Lunar1(3) = "1748" : Lunar1(4) = "267701"
        Lunar1(5) = "694" : Lunar1(6) = "2391" : Lunar1(7) = "133423" : Lunar1(8) = "1175" : Lunar1(9) = "396438"
        Lunar1(10) = "3402" : Lunar1(11) = "3749" : Lunar1(12) = "331177" : Lunar1(13) = "1453" : Lunar1(14) = "694"
        Lunar1(15) = "201326" : Lunar1(16) = "2350" : Lunar1(17) = "465197" : Lunar1(18) = "3221" : Lunar1(19) = "3402"
        Lunar1(20) = "400202" : Lunar1(21) = "2901" : Lunar1(22) = "1386" : Lunar1(23) = "267611" : Lunar1(24) = "605"
        Lunar1(25) = "2349" : Lunar1(26) = "137515" : Lunar1(27) = "2709" : Lunar1(28) = "464533" : Lunar1(29) = "1738"
        Lunar1(30) = "2901" : Lunar1(31) = "330421" : Lunar1(32) = "1242" : Lunar1(33) = "2651" : Lunar1(34) = "199255"
        Lunar1(35) = "1323" : Lunar1(36) = "529706" : Lunar1(37) = "3733" : Lunar1(38) = "1706" : Lunar1(39) = "398762"
        Lunar1(40) = "2741" : Lunar1(41) = "1206" : Lunar1(42) = "267438" : Lunar1(43) = "2647" : Lunar1(44) = "1318"
        Lunar1(45) = "204070" : Lunar1(46) = "3477" : Lunar1(47) = "461653" : Lunar1(48) = "1386" : Lunar1(49) = "2413"
        Lunar1(50) = "330077" : Lunar1(51) = "1197" : Lunar1(52) = "2637" : Lunar1(53) = "268877" : Lunar1(54) = "3365"
        Lunar1(55) = "531109" : Lunar1(56) = "2900" : Lunar1(57) = "2922" : Lunar1(58) = "398042" : Lunar1(59) = "2395"
        Lunar1(60) = "1179" : Lunar1(61) = "267415" : Lunar1(62) = "2635" : Lunar1(63) = "661067" : Lunar1(64) = "1701"
        Lunar1(65) = "1748" : Lunar1(66) = "398772" : Lunar1(67) = "2742" : Lunar1(68) = "2391" : Lunar1(69) = "330031"
        Lunar1(70) = "1175" : Lunar1(71) = "1611" : Lunar1(72) = "200010" : Lunar1(73) = "3749" : Lunar1(74) = "527717"
        Lunar1(75) = "1452" : Lunar1(76) = "2742" : Lunar1(77) = "332397" : Lunar1(78) = "2350" : Lunar1(79) = "3222"
        Lunar1(80) = "268949" : Lunar1(81) = "3402" : Lunar1(82) = "3493" : Lunar1(83) = "133973" : Lunar1(84) = "1386"
        Lunar1(85) = "464219" : Lunar1(86) = "605" : Lunar1(87) = "2349" : Lunar1(88) = "334123" : Lunar1(89) = "2709"
        Lunar1(90) = "2890" : Lunar1(91) = "267946" : Lunar1(92) = "2773" : Lunar1(93) = "592565" : Lunar1(94) = "1210"
        Lunar1(95) = "2651" : Lunar1(96) = "395863" : Lunar1(97) = "1323" : Lunar1(98) = "2707" : Lunar1(99) = "265877"

        '以下是把日期转成正规的字符串形式，如2005年10月15日
        iY = p_datNow.Year
        iM = p_datNow.Month
        iD = p_datNow.Day
        strRq = iY & "年"
        If iM < 10 Then
            strRq = strRq & "0" & iM & "月"
        Else
            strRq = strRq & iM & "月"
        End If


        If iD < 10 Then
            strRq = strRq & "0" & iD & "日"
        Else
            strRq = strRq & iD & "日"
        End If


        ' Worked example for 1921-03-01: 0*365 + Int(0/4) + 1 + 59 - 38 = 22. The term
        ' Int((iY-1921)/4) adds one day for each fourth year passed.
        iSunD = (iY - 1921) * 365 + Int((iY - 1921) / 4) + iD + solarM(iM - 1) - 38
        ' The leap-year test uses only Mod 4, so century years follow the same rule.
        If iY Mod 4 = 0 And iM > 2 Then iSunD = iSunD + 1

        'iSunD为从1921年农历正月初一起算的天数，if中是判断闰年。

        BaseDate = 0 : baseY = 0

        Do While True
            ' An entry below 4095 gives sun = 11, so the month loop tests bits 11 down to 0 (12
            ' months). Otherwise sun = 12 and it tests bits 12 down to 0 (13 months).
            If Lunar1(baseY) < 4095 Then
                sun = 11
            Else : sun = 12
            End If
            iSpil = sun

            Do While iSpil >= 0
                BaseDate = Lunar1(baseY) 'BaseDate为1是大月（30天），为0是小月（29天）
                ' Halving iSpil times and taking Mod 2 reads bit iSpil, so the first month of the
                ' year uses the highest tested bit.
                For i = 1 To iSpil
                    BaseDate = Int(BaseDate / 2)
                Next
                BaseDate = BaseDate Mod 2
                '依次减去每个农历月的天数，剩余天数不超过当月天数时即为该月
                If iSunD <= 29 + BaseDate Then Exit Do
                ' Example: with iSunD = 40 and a first-month bit of 1, 40 exceeds 30, so 30 is
                ' subtracted and the next month is tested with 10 days left.
                iSunD = iSunD - 29 - BaseDate
                iSpil = iSpil - 1
            Loop

            ' iSpil reaches -1 only when every month of the entry was subtracted, and then the
            ' next entry is tried. A day count beyond the last entry indexes past Lunar1(99) and
            ' raises, so the handler returns p_datNow.
            If iSpil <> -1 Then Exit Do

            baseY = baseY + 1
        Loop

        iY = 1921 + baseY
        ' The month number comes from the bit position: with sun = 11, iSpil = 11 gives month 1
        ' and iSpil = 0 gives month 12.
        iM = sun - iSpil + 1
        iD = iSunD

        If sun = 12 Then
            ' In 13-month years, k = Int(Lunar1(baseY) / 65536) marks a position. Month k+1
            ' becomes 1 - iM (k = 4 turns 5 into -4), and later months shift down by one (7
            ' becomes 6).
            If iM = Int(Lunar1(baseY) / 65536) + 1 Then
                iM = 1 - iM
            ElseIf iM > Int(Lunar1(baseY) / 65536) + 1 Then
                iM = iM - 1
            End If
        End If

        ' A zero or negative month or day (for example "-04") cannot form a date, so CDate raises
        ' and the input date is returned. Dates before the base also end this way, because iSunD
        ' is then zero or negative.
        strRq = iY.ToString("0000") & "-" & iM.ToString("00") & "-" & iD.ToString("00")

        Return CDate(strRq)

L0:
        Err.Clear()
        Return p_datNow

    End Function


End Module
