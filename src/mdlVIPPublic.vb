''' <summary>
''' Looks up room prices, delay hours and rate names for VIP members and agreement customers, and
''' writes delay hours back to room orders. Each function builds SQL text, doubling single quotes in
''' string values and scoping by main_ParamList.m_strCurrentChainNo where the table has a chain
''' column. It runs the text through GetDateSet into the shared mds and reads only the first row,
''' clearing mds before and after. Because sqlstr and mds are shared, a result must be taken from
''' the ByRef or return values before another of these functions runs. Any runtime error jumps to
''' L0, where it is cleared, and the function returns whatever value it held at that point.
''' </summary>
Module mdlVIPPublic
    Public Function GetVIPRoomTypePrice2(ByVal p_strRoomType As String, ByVal p_strVipSubNo As String, ByRef p_fltRoomPrice As Double, ByRef p_fltTimePrice As Double, ByRef p_intDelayRZTime As Integer, ByRef p_intDelayZDTime As Integer) As Boolean
        On Error GoTo L0
        GetVIPRoomTypePrice2 = False

        ' Outputs are reset first, so a missing row, a NULL column or an early error leaves them
        ' at 0 rather than at the caller's old values.
        p_fltRoomPrice = 0
        p_fltTimePrice = 0
        p_intDelayRZTime = 0
        p_intDelayZDTime = 0

        sqlstr = "SELECT Modul_Price,Modul_PriceZD,Modul_DelayRZTime,Modul_DelayZDTime FROM VIP_Type_List a,VIP_Item b,VIP_Main c"
        ' Quotes are doubled so the value stays inside the literal, e.g. O'Neil becomes O''Neil.
        sqlstr = sqlstr & " WHERE b.VIP_No=c.VIP_No AND a.Type_Name=c.VIP_Type AND b.Sub_No='" & Replace(Trim(p_strVipSubNo), "'", "''") & "' AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        sqlstr = sqlstr & "' AND a.Modul_Name='" & Replace(Trim(p_strRoomType), "'", "''") & "'"

        ' The shared DataSet may still hold another query's result.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' If several rows match, only the first is used and the others are ignored.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Modul_Price")) Then p_fltRoomPrice = mds.Tables(0).Rows(0)("Modul_Price")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Modul_PriceZD")) Then p_fltTimePrice = mds.Tables(0).Rows(0)("Modul_PriceZD")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Modul_DelayRZTime")) Then p_intDelayRZTime = mds.Tables(0).Rows(0)("Modul_DelayRZTime")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Modul_DelayZDTime")) Then p_intDelayZDTime = mds.Tables(0).Rows(0)("Modul_DelayZDTime")
                    ' True means a row was found even when all four columns were NULL and every
                    ' output is still 0.
                    GetVIPRoomTypePrice2 = True
                End If
            End If
            mds.Clear()
        End If

        Exit Function
L0:
        Err.Clear()
    End Function

    Public Function GetVIPRateName(ByVal p_strSubVipNo As String) As String
        On Error GoTo L0
        GetVIPRateName = ""

        ' The rate name is taken only from the VIP_Type_List row with this fixed Modul_Name, for
        ' the types owned by the sub-card.
        sqlstr = "SELECT a.RateName FROM VIP_Type_List a,VIP_Type b WHERE a.Type_Name=b.Type_Name And a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And Modul_Name='T6房价代码'"
        sqlstr = sqlstr & " And b.Type_Name IN(SELECT VIP_Type FROM VIP_Main c,VIP_Item d WHERE c.VIP_No=d.VIP_No And d.Sub_No='" & Replace(Trim(p_strSubVipNo), "'", "''") & "')"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' An empty string is returned for no row, a NULL RateName or an error, so
                    ' callers cannot tell these cases apart.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RateName")) Then GetVIPRateName = mds.Tables(0).Rows(0)("RateName")
                End If
            End If

            mds.Clear()
        End If

        Exit Function
L0:
        Err.Clear()
    End Function

    Public Function GetCustomRateName(ByVal p_strCustomNo As String) As String
        On Error GoTo L0
        GetCustomRateName = ""

        ' Uses the same pattern as GetVIPRateName but keys on the customer number instead of a VIP
        ' sub-card.
        sqlstr = "SELECT RateName FROM TR_Custom_Inform WHERE CustomNo='" & Replace(Trim(p_strCustomNo), "'", "''") & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RateName")) Then GetCustomRateName = mds.Tables(0).Rows(0)("RateName")
                End If
            End If

            mds.Clear()
        End If

        Exit Function
L0:
        Err.Clear()
    End Function

    Public Function GetXYRoomTypePrice(ByVal p_strRoomType As String, ByVal p_lngCustomListNo As String, ByRef p_fltRoomPrice As Double) As Boolean
        On Error GoTo L0
        GetXYRoomTypePrice = False

        p_fltRoomPrice = 0

        ' The list number arrives as a string; Val keeps only its leading number, e.g. "12abc"
        ' gives 12 and "" gives 0. Unlike the other lookups, the room type is not trimmed here,
        ' and there is no chain filter.
        sqlstr = "SELECT RoomPrice FROM TR_Custom_RoomType_List WHERE CustomListNo=" & Val(p_lngCustomListNo) & " AND RoomType='" & Replace(p_strRoomType, "'", "''") & "'"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RoomPrice")) Then p_fltRoomPrice = mds.Tables(0).Rows(0)("RoomPrice")
                    GetXYRoomTypePrice = True
                End If
            End If
            mds.Clear()
        End If

        Exit Function
L0:
        Err.Clear()
    End Function

    Public Function GetXYRoomTypePricePriceCode(ByVal p_strRoomType As String, ByVal p_strRateName As String, ByRef p_fltRoomPrice As Double, ByRef p_intDelayRZTime As Integer, ByRef p_intDelayZDTime As Integer) As Boolean
        On Error GoTo L0
        GetXYRoomTypePricePriceCode = False

        p_fltRoomPrice = 0
        p_intDelayRZTime = 0
        p_intDelayZDTime = 0

        ' The price comes from the database function TR_GetRateDayRoomPrice, evaluated for the
        ' server's current date and time through GetDate().
        sqlstr = "SELECT dbo.TR_GetRateDayRoomPrice('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Replace(Trim(p_strRateName), "'", "''") & "','" & Replace(Trim(p_strRoomType), "'", "''") & "',GetDate()) AS RoomPrice"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RoomPrice")) Then p_fltRoomPrice = mds.Tables(0).Rows(0)("RoomPrice")
                    ' The return value reflects only this price query; the delay lookup below does
                    ' not change it.
                    GetXYRoomTypePricePriceCode = True
                End If
            End If
            mds.Clear()
        End If

        ' This query runs whatever the first one returned, so the delay hours can be filled even
        ' when the function returns False.
        sqlstr = "SELECT DelayRZ,DelayZD FROM TR_Room_Rate_List WHERE Room_Type='" & Replace(Trim(p_strRoomType), "'", "''") & "' And Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' And RateName='" & Replace(Trim(p_strRateName), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("DelayRZ")) Then p_intDelayRZTime = mds.Tables(0).Rows(0)("DelayRZ")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("DelayZD")) Then p_intDelayZDTime = mds.Tables(0).Rows(0)("DelayZD")
                End If
            End If
            mds.Clear()
        End If


        Exit Function
L0:
        Err.Clear()
    End Function

    Public Function UpdateRoomOrderDelayHour(ByVal p_strOrderNo As String, ByVal p_intDelayRZ As Integer, ByVal p_intDelayZD As Integer, Optional ByVal p_strBListNo As String = "") As Boolean
        On Error GoTo L0
        UpdateRoomOrderDelayHour = False

        ' With no list number, every row of the order is updated. Otherwise only the row whose
        ' ListNo equals Val(p_strBListNo) changes, e.g. "0" targets ListNo 0.
        If p_strBListNo = "" Then
            sqlstr = "UPDATE TR_Order_Room_List SET RZDelayHour=" & Trim(p_intDelayRZ.ToString) & ",ZDDelayHour=" & Trim(p_intDelayZD.ToString) & " WHERE Order_No='" & Replace(Trim(p_strOrderNo), "'", "''") & "'"
        Else
            sqlstr = "UPDATE TR_Order_Room_List SET RZDelayHour=" & Trim(p_intDelayRZ.ToString) & ",ZDDelayHour=" & Trim(p_intDelayZD.ToString) & " WHERE ListNo=" & Val(p_strBListNo)
        End If
        ' When RunCommSql reports failure, control falls through to Exit Function and the result
        ' stays False.
        If mdlDataBase.RunCommSql(sqlstr, True, False, False) Then
            Return True
        End If


        Exit Function
L0:
        Err.Clear()
    End Function
End Module
