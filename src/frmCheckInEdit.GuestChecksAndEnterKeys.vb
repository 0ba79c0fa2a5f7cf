' Looks up a guest typed into the check-in form in three sources: rows of TR_His_Custom_Inform,
' orders in TR_Order_Inform and TR_Order_Room_List that pass state filters, and TR_BlackList for
' the current chain. For each source with matches it opens a dialog, and a record chosen from
' TR_His_Custom_Inform is copied back into the guest fields. Enter in the name box (TextBoxM1) or
' the ID box (TextBoxM2) starts GetGuestCheckInform. That function then derives the area and birth
' date from the ID and, for ID searches, calls JudgeSitedCustomByManID to list other current
' orders that hold the same ID. All the lookups share the form-level sqlstr and mds, so each
' method reads what it needs from mds before calling another method that reloads it. The rest of
' the file moves focus on Enter, checks a typed room price against a lower limit, and opens the
' consumption and next-room dialogs.
Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Returns False when the trimmed text is empty or an error is raised, and True once the whole
    ''' check has run. p_blnIsManID selects the ID columns instead of the name columns.
    ''' p_blnShowHisFlag adds the TR_His_Custom_Inform count to the combined query, and p_blnOnlyHis
    ''' runs that count on its own. Focus ends on TextBoxM8 for ID searches and on TextBoxM4 for
    ''' name searches.
    ''' </summary>
    Private Function GetGuestCheckInform(ByVal p_strFindText As String, Optional ByVal p_blnIsManID As Boolean = False, _
                                         Optional ByVal p_blnShowHisFlag As Boolean = True, _
                                         Optional ByVal p_blnOnlyHis As Boolean = False) As Boolean
        On Error GoTo L0
        GetGuestCheckInform = False
        p_strFindText = Trim(p_strFindText)
        ' Blank input only moves focus, and the result stays False as set on the line above.
        If p_strFindText.Length = 0 Then
            If Not p_blnIsManID Then
                Me.TextBoxM4.Focus()
            Else
                Me.TextBoxM8.Focus()
            End If
            Exit Function
        End If
        Dim m_intHisMRCount As Integer = 0
        Dim m_intMHLMRCount As Integer = 0
        Dim m_intBlackMRCount As Integer = 0
        Dim j As Integer
        Dim m_intMRID As Integer
        Dim m_intMRCount As Integer
        ' Single quotes are doubled so the text stays inside the SQL literal; for example ab'c
        ' becomes ab''c.
        Dim m_strSqlFind As String = Replace(p_strFindText, "'", "''")

        ' Each branch yields up to three one-row counts, tagged by MRID. MRID 1 counts
        ' TR_His_Custom_Inform rows. MRID 2 counts distinct orders with Order_State 0 or 1,
        ' SelRoomState 2 and a room at Room_BillState 3. MRID 3 counts TR_BlackList rows for the
        ' current chain or with a blank Chain_No. The MRID tag keeps rows with equal counts
        ' distinct, so UNION does not merge them.
        If p_blnOnlyHis Then
            ''只查历史客户信息
            If p_blnIsManID Then
                sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount FROM TR_His_Custom_Inform WHERE His_IDNo='" & m_strSqlFind & "'"
            Else
                sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount FROM TR_His_Custom_Inform WHERE His_Name='" & m_strSqlFind & "'"
            End If
        Else
            If p_blnIsManID Then
                If p_blnShowHisFlag = True Then
                    sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount FROM TR_His_Custom_Inform WHERE His_IDNo='" & m_strSqlFind & "' UNION "
                Else
                    ' Without the MRID 1 part, the history counter below stays 0 and no history
                    ' dialog opens.
                    sqlstr = ""
                End If
                sqlstr = sqlstr & "SELECT 2 AS MRID,COUNT(t.Order_No)AS MRCount FROM(SELECT a.Order_No FROM TR_Order_Inform a,TR_Order_Room_List b"
                sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND a.SelRoomState=2 AND " & _
                    "(b.Room_BillState=3) AND b.Man_IDNo='" & m_strSqlFind & "' GROUP BY a.Order_No) t"
                sqlstr = sqlstr & " UNION SELECT 3 AS MRID,COUNT(ListNo)AS MRCount FROM TR_BlackList WHERE BlackIDNo='" & m_strSqlFind & "' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='') ORDER BY MRID ASC"
            Else
                If p_blnShowHisFlag = True Then
                    sqlstr = "SELECT 1 AS MRID,COUNT(ListNo)AS MRCount FROM TR_His_Custom_Inform WHERE His_Name='" & m_strSqlFind & "' UNION "
                Else
                    sqlstr = ""
                End If
                sqlstr = sqlstr & " SELECT 2 AS MRID,COUNT(t.Order_No)AS MRCount FROM(SELECT a.Order_No FROM TR_Order_Inform a,TR_Order_Room_List b"
                sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND a.SelRoomState=2 AND " & _
                    "(b.Room_BillState=3) AND b.Man_Name='" & m_strSqlFind & "' GROUP BY a.Order_No) t"
                sqlstr = sqlstr & " UNION SELECT 3 AS MRID,COUNT(ListNo)AS MRCount FROM TR_BlackList WHERE BlackName='" & m_strSqlFind & "' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='') ORDER BY MRID ASC"

            End If
        End If

        ' mds is shared with the other lookups in this form, so it is cleared and then replaced
        ' here.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing AndAlso mds.Tables.Count > 0 Then
            If mds.Tables(0).Rows.Count > 0 Then
                ' Rows are matched by MRID rather than by position, so a query that leaves out
                ' MRID 1 still fills the right counters. A null MRID becomes 0 and is ignored.
                For j = 0 To mds.Tables(0).Rows.Count - 1
                    If Not IsDBNull(mds.Tables(0).Rows(j)("MRID")) Then
                        m_intMRID = CType(mds.Tables(0).Rows(j)("MRID"), Integer)
                    Else
                        m_intMRID = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j)("MRCount")) Then
                        m_intMRCount = CType(mds.Tables(0).Rows(j)("MRCount"), Integer)
                    Else
                        m_intMRCount = 0
                    End If
                    If m_intMRID = 1 Then
                        m_intHisMRCount = m_intMRCount
                    ElseIf m_intMRID = 2 Then
                        m_intMHLMRCount = m_intMRCount
                    ElseIf m_intMRID = 3 Then
                        m_intBlackMRCount = m_intMRCount
                    End If
                Next j
            End If
        End If
        ' With no match in any source only focus moves, but the area, birth date and other-order
        ' checks further down still run.
        If m_intHisMRCount = 0 And m_intMHLMRCount = 0 And m_intBlackMRCount = 0 Then
            If Not p_blnIsManID Then
                Me.TextBoxM4.Focus()
            Else
                Me.TextBoxM8.Focus()
            End If
        Else
            If m_intHisMRCount > 0 Then '历史客户资料
                Dim m_strSelListNo As String = ""
                ' With several matches, the list dialog picks one ListNo. If that dialog closes
                ' without m_blnUpdateFlag, the selection stays empty and the single-record dialog
                ' below searches by the typed text instead.
                If m_intHisMRCount > 1 Then
                    Dim vOne As New frmHisCustomSelList
                    vOne.m_strDefText = Trim(p_strFindText)
                    vOne.ShowDialog(Me)
                    If vOne.m_blnUpdateFlag Then
                        m_strSelListNo = Trim(vOne.m_strSelListNo)
                    End If
                    vOne.Dispose()
                    vOne = Nothing
                End If
                ' Opens for any match count above zero. It receives either the chosen ListNo, with
                ' ID mode off, or the typed text together with this call's ID/name mode.
                Dim vHis As New frmHisCustomSelOne
                If m_strSelListNo.Length > 0 Then
                    vHis.m_strListNo = Trim(m_strSelListNo)
                    vHis.m_blnByManID = False
                    vHis.m_strManName = ""
                Else
                    vHis.m_strListNo = ""
                    vHis.m_blnByManID = p_blnIsManID
                    vHis.m_strManName = Trim(p_strFindText)
                End If

                vHis.ShowDialog(Me)
                If vHis.m_blnUpdateFlag Then
                    ' These copies run before the order and blacklist dialogs, so those dialogs
                    ' receive the name and ID just taken from the chosen record.
                    Me.TextBoxM1.Text = Trim(vHis.m_strSelManName)
                    Me.TextBoxM2.Text = Trim(vHis.m_strSelIDNo)
                    Me.TextBoxM3.Text = Trim(vHis.m_strSelArea)
                    Me.TextBoxM4.Text = Trim(vHis.m_strSelTelNo)
                    Me.TextBoxM5.Text = Trim(vHis.m_strSelAddres)
                    Me.TextBoxM6.Text = Trim(vHis.m_strSelCompany)
                    Me.m_strHisRemarks = Trim(Me.TextBoxM11.Text)
                    Me.DateTime1.Value = vHis.m_datSelBorth
                    Me.ComboBox1.Text = Trim(vHis.m_strSelManSex)
                    Me.ComboBox3.Text = Trim(vHis.m_strSelGuoJi)
                    Me.ComboBox4.Text = Trim(vHis.m_strSelMinZu)
                    Me.ComboBox5.Text = Trim(vHis.m_strSelIDType)
                End If
                vHis.Dispose()
                vHis = Nothing
            End If
            ' The next two dialogs only display data, and their result is not read. They take the
            ' name and ID from the form fields, not from the search text.
            If m_intMHLMRCount > 0 Then
                Dim vNot As New frmCustomNoReckList
                vNot.m_blnByManIDNo = p_blnIsManID
                vNot.m_strManName = Trim(Me.TextBoxM1.Text)
                vNot.m_strManIDNo = Trim(Me.TextBoxM2.Text)
                vNot.ShowDialog(Me)
                vNot.Dispose()
                vNot = Nothing
            End If
            If m_intBlackMRCount > 0 Then
                Dim vBlack As New frmBlackDisplay
                vBlack.m_blnByManIDNo = p_blnIsManID
                vBlack.m_strManName = Trim(Me.TextBoxM1.Text)
                vBlack.m_strManIDNo = Trim(Me.TextBoxM2.Text)
                vBlack.ShowDialog(Me)
                vBlack.Dispose()
                vBlack = Nothing
            End If
        End If

        ' When TextBoxM3 is blank and the ID has more than 5 characters, the area is looked up
        ' from the first six ID characters.
        If Trim(Me.TextBoxM3.Text).Length = 0 And Trim(Me.TextBoxM2.Text).Length > 5 Then '获取所属地址
            Me.TextBoxM3.Text = GetManAreaFromManID(Trim(Me.TextBoxM2.Text))
        End If
        ' Year 1900 is what GetManBorthFromManID returns when it cannot parse an ID, so it is
        ' treated here as no birth date yet. The ID must be longer than 10 characters.
        If Me.DateTime1.Value.Year = 1900 And Trim(Me.TextBoxM2.Text).Length > 10 Then '获取生日
            Me.DateTime1.Value = GetManBorthFromManID(Trim(Me.TextBoxM2.Text))
        End If
        ' Only ID searches check for other orders that hold the same ID.
        If p_blnIsManID Then
            JudgeSitedCustomByManID(p_strFindText)
        End If
        If Not p_blnIsManID Then
            Me.TextBoxM4.Focus()
        Else
            Me.TextBoxM8.Focus()
        End If

        ' Return leaves before the L0 label, so the handler runs only after an error.
        Return True
L0:
        Err.Clear()
        Return False
    End Function

    ''' <summary>
    ''' Does nothing unless main_ParamList.m_blnCheckInManIDScanFlag is True. It lists rooms of
    ''' other orders (not m_strOrderNo) in the current chain with Order_State 1 and Room_BillState 1
    ''' to 3 where the ID appears in any of the three guest ID columns, and shows them all in one
    ''' message box.
    ''' </summary>
    Private Sub JudgeSitedCustomByManID(ByVal p_strManID As String)
        On Error GoTo L0
        If main_ParamList.m_blnCheckInManIDScanFlag = False Then Exit Sub
        Dim vDate As Date, k As Integer
        Dim m_RoomBillState As Integer
        Dim rowCount As Integer = 0
        Dim msgTip As String = "此证件号已有登记入住的房间信息："
        Dim chkIDNo As String = ""
        Dim m_strSqlManID As String = Replace(p_strManID, "'", "''")
        sqlstr = "SELECT a.Order_No,b.Room_No,b.SelectRoomTime,b.Room_BillState,b.Man_Name,b.Man_IDNo,b.Man_NameA,b.Man_IDNoA,b.Man_NameB,b.Man_IDNoB"
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No And a.Order_State=1 "
        sqlstr = sqlstr & " And (b.Room_BillState>0 And b.Room_BillState<4) And a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) _
                    & "' And a.Order_No<>'" & Trim(m_strOrderNo) & "'"
        sqlstr = sqlstr & " And (b.Man_IDNo='" & m_strSqlManID & "' Or b.Man_IDNoA='" & m_strSqlManID & "' Or b.Man_IDNoB='" & m_strSqlManID & "')"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                rowCount = mds.Tables(0).Rows.Count
                ' Each row adds a separator, the room number, a state label for Room_BillState 1,
                ' 2 or 3 (any other value keeps the unknown label), SelectRoomTime as yyyy-MM-dd
                ' HH:mm, and the name tied to the matching ID. For example, Room_No 305 with state
                ' 2 starts the entry with 房号:305 followed by the state-2 label.
                For k = 0 To rowCount - 1
                    If Not IsDBNull(mds.Tables(0).Rows(k)("Room_BillState")) Then
                        m_RoomBillState = CType(mds.Tables(0).Rows(k)("Room_BillState"), Integer)
                    Else
                        m_RoomBillState = 0
                    End If
                    Dim m_StateInfo As String = "状态: 未知"
                    If m_RoomBillState = 1 Then
                        m_StateInfo = "状态: 预订"
                    ElseIf m_RoomBillState = 2 Then
                        m_StateInfo = "状态: 在住"
                    ElseIf m_RoomBillState = 3 Then
                        m_StateInfo = "状态: 退房"
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(k)("Room_No")) Then
                        m_StateInfo = "房号:" & mds.Tables(0).Rows(k)("Room_No") & "," & m_StateInfo
                    Else
                        m_StateInfo = "房号: ," & m_StateInfo
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(k)("SelectRoomTime")) Then
                        vDate = CType(mds.Tables(0).Rows(k)("SelectRoomTime"), Date)
                        m_StateInfo = m_StateInfo & ",入住时间:" & vDate.ToString("yyyy-MM-dd HH:mm")
                    Else
                        m_StateInfo = m_StateInfo & ",入住时间:"
                    End If
                    ' ID columns are tried in the order Man_IDNo, Man_IDNoA, Man_IDNoB. The first
                    ' whose trimmed value equals p_strManID supplies the name, and if none equals
                    ' it here, the entry has no name line.
                    m_StateInfo = m_StateInfo & vbCrLf

                    '判断姓名与证件号
                    If Not IsDBNull(mds.Tables(0).Rows(k)("Man_IDNo")) Then
                        chkIDNo = Trim(CType(mds.Tables(0).Rows(k)("Man_IDNo"), String))
                    Else
                        chkIDNo = ""
                    End If
                    If chkIDNo = p_strManID Then
                        If Not IsDBNull(mds.Tables(0).Rows(k)("Man_Name")) Then
                            chkIDNo = Trim(CType(mds.Tables(0).Rows(k)("Man_Name"), String)) & ",证件号:" & chkIDNo
                        Else
                            chkIDNo = ",证件号:" & chkIDNo
                        End If
                        m_StateInfo = m_StateInfo & "姓名:" & chkIDNo
                    Else
                        If Not IsDBNull(mds.Tables(0).Rows(k)("Man_IDNoA")) Then
                            chkIDNo = Trim(CType(mds.Tables(0).Rows(k)("Man_IDNoA"), String))
                        Else
                            chkIDNo = ""
                        End If
                        If chkIDNo = p_strManID Then
                            If Not IsDBNull(mds.Tables(0).Rows(k)("Man_NameA")) Then
                                chkIDNo = Trim(CType(mds.Tables(0).Rows(k)("Man_NameA"), String)) & ",证件号:" & chkIDNo
                            Else
                                chkIDNo = ",证件号:" & chkIDNo
                            End If
                            m_StateInfo = m_StateInfo & "姓名:" & chkIDNo
                        Else
                            If Not IsDBNull(mds.Tables(0).Rows(k)("Man_IDNoB")) Then
                                chkIDNo = Trim(CType(mds.Tables(0).Rows(k)("Man_IDNoB"), String))
                            Else
                                chkIDNo = ""
                            End If
                            If chkIDNo = p_strManID Then
                                If Not IsDBNull(mds.Tables(0).Rows(k)("Man_NameB")) Then
                                    chkIDNo = Trim(CType(mds.Tables(0).Rows(k)("Man_NameB"), String)) & ",证件号:" & chkIDNo
                                Else
                                    chkIDNo = ",证件号:" & chkIDNo
                                End If
                                m_StateInfo = m_StateInfo & "姓名:" & chkIDNo
                            End If
                        End If
                    End If

                    msgTip = msgTip & vbCrLf & "-------------------------------------------------------------------"
                    msgTip = msgTip & vbCrLf & m_StateInfo
                Next k
            End If
            ' mds is cleared before the message appears, because the message needs only rowCount
            ' and msgTip.
            mds.Clear()
        End If
        ' rowCount stays 0 when the query fails or returns nothing, so no box appears.
        If rowCount > 0 Then
            MsgBox(msgTip, MsgBoxStyle.Information, "提示")
        End If

' Normal execution also falls through to this label, where clearing Err has no effect.
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs in two passes. The first checks only TR_His_Custom_Inform by name, which may fill
    ''' TextBoxM2 from a chosen record. The second is the full check without history: by ID when
    ''' TextBoxM2 holds more than 5 characters, otherwise by name. History is left out of the second
    ''' pass because the first already offered it.
    ''' </summary>
    Private Sub TextBoxM1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxM1.KeyDown
        On Error GoTo L0
        If e.KeyCode = Keys.Enter Then
            GetGuestCheckInform(Trim(Me.TextBoxM1.Text), False, True, True)
            If Trim(Me.TextBoxM2.Text).Length > 5 Then
                GetGuestCheckInform(Trim(Me.TextBoxM2.Text), True, False, False)
            Else
                GetGuestCheckInform(Trim(Me.TextBoxM1.Text), False, False, False)
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub TextBoxM1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBoxM1.TextChanged
        On Error GoTo L0
        ' When m_intIsMainRoom is above 0, the name is mirrored into TextBoxMB1 on every change.
        If m_intIsMainRoom > 0 Then
            Me.TextBoxMB1.Text = Me.TextBoxM1.Text
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' This handler has no On Error line. The order is ReadVIPAndRefreshOrder, then the full ID
    ''' check including history, then area, birth date and sex taken from the ID.
    ''' </summary>
    Private Sub TextBoxM2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxM2.KeyDown
        If e.KeyCode = Keys.Enter Then
            ReadVIPAndRefreshOrder(Me.TextBoxM2.Text)
            GetGuestCheckInform(Trim(Me.TextBoxM2.Text), True, True, False)
            ' The area is looked up again when TextBoxM3 has fewer than 5 characters, a looser
            ' test than the blank check in GetGuestCheckInform.
            If Trim(Me.TextBoxM3.Text).Length < 5 Then
                Me.TextBoxM3.Text = GetManAreaFromManID(Trim(Me.TextBoxM2.Text))
            End If
            ' Assigned unconditionally, so an ID that cannot be parsed sets the 1900-01-01
            ' default.
            Me.DateTime1.Value = GetManBorthFromManID(Trim(Me.TextBoxM2.Text))
            ' The parity of the 17th character picks the sex. 110101199003071234 has 3 there,
            ' which is odd and gives 男. An even nonzero digit gives 女, and a value of 0 leaves
            ' ComboBox1 unchanged.
            Dim m_intMOD As Integer = CInt(main_ParamList.StringToLong(Mid(Me.TextBoxM2.Text, 17, 1)))
            If m_intMOD > 0 Then
                If (m_intMOD Mod 2) = 0 Then
                    Me.ComboBox1.Text = "女"
                Else
                    Me.ComboBox1.Text = "男"
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns 1900-01-01 for IDs shorter than 12 characters or on error. If characters 7-8 are 19
    ''' or 20 and the ID is not 15 characters long, the 18-digit layout is used: 110101199003071234
    ''' gives 1990-03-07. Otherwise a two-digit year is used, with values above 30 (or 19 and 20 in a
    ''' 15-character ID) mapped to 19xx and the rest to 20xx. For example 110101900307123 gives
    ''' 1990-03-07, and 05 in that position gives 2005.
    ''' </summary>
    Private Function GetManBorthFromManID(ByVal p_strManID As String) As Date
        On Error GoTo L0
        ' This default is what the early exit and the error path return, and callers test its year
        ' 1900.
        GetManBorthFromManID = CType("1900-01-01", Date)

        Dim sh As String, sd As String
        Dim strManID As String = Trim(p_strManID)
        If strManID.Length < 12 Then Exit Function
        Dim m_strByYearFlag As String = Mid(strManID, 7, 2)
        Dim m_strYear As String
        If (m_strByYearFlag = "19" Or m_strByYearFlag = "20") And strManID.Length <> 15 Then
            m_strYear = Mid(strManID, 7, 4)
            sh = Mid(strManID, 11, 2)
            sd = Mid(strManID, 13, 2)
            Return main_ParamList.StringToDate(m_strYear & "-" & sh & "-" & sd)
        End If
        ' Reached when characters 7-8 are not 19 or 20, or when the length is 15. The year then
        ' comes from two digits, and month and day sit two places earlier than in the 18-digit
        ' layout.
        If main_ParamList.StringToLong(m_strByYearFlag) > 30 Or (strManID.Length = 15 And (m_strByYearFlag = "19" Or m_strByYearFlag = "20")) Then
            m_strYear = Mid(strManID, 7, 2)
            Dim m_strNewYear As Long = 1900 + main_ParamList.StringToLong(m_strYear)
            m_strYear = m_strNewYear.ToString("0000")
        Else
            m_strYear = Mid(strManID, 7, 2)
            Dim m_strNewYear As Long = 2000 + main_ParamList.StringToLong(m_strYear)
            m_strYear = m_strNewYear.ToString("0000")
        End If
        sh = Mid(strManID, 9, 2)
        sd = Mid(strManID, 11, 2)
        Return main_ParamList.StringToDate(m_strYear & "-" & sh & "-" & sd)
L0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Returns Area_Name from the first TR_Area_List row whose Area_Code or Area_CodeB equals the
    ''' first six ID characters, for example 110101 for 110101199003071234. Returns an empty string
    ''' for input under six characters, no row, a null name or an error.
    ''' </summary>
    Private Function GetManAreaFromManID(ByVal p_strManID As String) As String
        On Error GoTo L0
        GetManAreaFromManID = ""

        Dim strManID As String = Trim(p_strManID)
        If strManID.Length < 6 Then Exit Function
        strManID = Mid(strManID, 1, 6)

        sqlstr = "SELECT Area_Name FROM TR_Area_List WHERE Area_Code='" & Replace(Trim(strManID), "'", "''") & "' OR Area_CodeB='" & Replace(Trim(strManID), "'", "''") & "'"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("Area_Name")) Then
                    GetManAreaFromManID = Trim(CType(mds.Tables(0).Rows(0)("Area_Name"), String))
                End If
            End If
            mds.Clear()
        End If
        ' Exit Function keeps the normal path away from L0.
        Exit Function
L0:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Opens the consumption view for this order and bill. A True result marks the form updated,
    ''' and the form closes either way.
    ''' </summary>
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        On Error GoTo L0

        If ShowOrderConsume(Trim(m_strOrderNo), Trim(m_strBListNo), False, _
                            m_blnReadOnlyFlag, Me, False) Then
            m_blnUpdateFlag = True
        End If
        Me.Close()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button10.Click
        On Error GoTo L0
        ' When the bill number is blank or "0" while a room number is set, a toast shows for 3500
        ' ms and no dialog opens.
        If (Trim(m_strBListNo) = "" Or m_strBListNo = "0") And m_strRoomNo.Length > 0 Then
            ShowTostMessage(Me, "获取单据信息失败,请重新打开单据！", 3500, True)
            Exit Sub
        End If
        Dim m_frmRReckon As New frmOrderRoomNext
        m_frmRReckon.m_strOrderNo = Trim(m_strOrderNo)
        m_frmRReckon.m_strBListNo = Trim(m_strBListNo)
        m_frmRReckon.ShowDialog(Me)
        ' After a change, the room and bill data are reloaded. The consumption list is rebuilt now
        ' only when tab index 1 is showing; otherwise m_blnIsRefreshConsume is set False.
        If m_frmRReckon.m_blnUpdateFlag Then
            m_blnUpdateFlag = True
            Call InitOrderBillRoomInform()
            If Me.SuperTabControl1.SelectedTabIndex = 1 Then
                RefreshConsumeList()
            Else
                m_blnIsRefreshConsume = False
            End If
        End If
        m_frmRReckon.Dispose()
        m_frmRReckon = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A price below m_fltRoomRatePrice1 is rejected, and only that lower limit is compared. With a
    ''' limit of 200, typing 180 shows the range message and restores m_fltOldFocusPrice, while 250
    ''' is kept and clears the modify flag.
    ''' </summary>
    Private Sub TextBox2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.LostFocus
        On Error GoTo L0
        If m_blnRoomPriceModify Then
            Dim m_fltPrice As Double = main_ParamList.StringToDouble(Me.TextBox2.Text)
            If m_fltPrice < m_fltRoomRatePrice1 Then
                MsgBox("您没有此价格的权限,价格权限:" & Trim(m_fltRoomRatePrice1.ToString) & "至" & Trim(m_fltRoomRatePrice2.ToString), MsgBoxStyle.Exclamation, "提示")
                ' Changing the text here raises TextChanged, which sets m_blnRoomPriceModify True
                ' again unless m_blnIsFristRef is True.
                Me.TextBox2.Text = CStr(m_fltOldFocusPrice)
            Else
                m_blnRoomPriceModify = False
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' While m_blnIsFristRef is True, text changes made during loading do not count as user edits.
    ''' </summary>
    Private Sub TextBox2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox2.TextChanged
        If m_blnIsFristRef Then Exit Sub
        m_blnRoomPriceModify = True
    End Sub

    ''' <summary>
    ''' Enter moves between guest fields only when the target is enabled: TextBoxM4 to M3, M3 to M2,
    ''' M8 to M9, M9 to M6, and M5 and M6 to each other. Enter in M2 runs the ID check, which ends
    ''' on M8.
    ''' </summary>
    Private Sub TextBoxM4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxM4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.TextBoxM3.Enabled Then
                Me.TextBoxM3.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxM3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxM3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.TextBoxM2.Enabled Then
                Me.TextBoxM2.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxM8_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxM8.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.TextBoxM9.Enabled Then
                Me.TextBoxM9.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxM5_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxM5.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.TextBoxM6.Enabled Then
                Me.TextBoxM6.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' TextBoxM5 sends Enter back to this box, so repeated Enter alternates between the two.
    ''' </summary>
    Private Sub TextBoxM6_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxM6.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.TextBoxM5.Enabled Then
                Me.TextBoxM5.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxM9_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxM9.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Me.TextBoxM6.Enabled Then
                Me.TextBoxM6.Focus()
            End If
        End If
    End Sub

End Class
