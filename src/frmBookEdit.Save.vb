' Code-behind for the save path of the booking edit form. Button1_Click is the entry point. It
' validates the guest-source combo and, when the stay dates changed, checks the room-type list for
' over-booking. It then calls SaveOrderInform, which either creates the order or runs
' TR_SaveBookEdit. After a successful save it moves the stay dates onto assigned rooms and, for a
' new order with a default room, books and possibly confirms that room. It finishes by logging
' price changes through SaveRoomTypePriceChangeList. GetOrderVIPAndOther fills the member and
' account labels. All methods share the form-level dataset mds and the SQL buffer sqlstr, so each
' one overwrites whatever the previous step left there.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar.Rendering

Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Doubles every single quote so a value can sit inside a quoted SQL literal, for example
    ''' O'Neil becomes O''Neil; every user-supplied string concatenated into SQL in this class goes
    ''' through here, while dates and numbers are formatted directly.
    ''' </summary>
    Private Function SqlText(ByVal p_strValue As String) As String
        Return Replace(p_strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Fills LabelV2-V4 from the member number in LabelV1 and LabelX2-X4 from the account number in
    ''' LabelX1, using one UNION query whose constant MRID column (1 or 2) tells each result row
    ''' which label set it belongs to. Any error is swallowed, leaving the labels as they were.
    ''' </summary>
    Private Sub GetOrderVIPAndOther()

        On Error GoTo err_handle

        ' Nothing to look up when both keys are blank; if only one is blank its half of the UNION
        ' still runs with an empty key.
        If Microsoft.VisualBasic.Trim(LabelV1.Text).Length = 0 And Microsoft.VisualBasic.Trim(LabelX1.Text).Length = 0 Then
            Exit Sub
        End If

        '获取VIP和其他信息

        sqlstr = "SELECT 1 AS MRID,a.Sub_Name,b.VIP_Type,b.VIP_LiftSum FROM VIP_Item a,VIP_Main b WHERE a.VIP_No=b.VIP_No AND a.Sub_No='" & _
                 SqlText(Microsoft.VisualBasic.Trim(LabelV1.Text)) & "'"

        ' The account half is also filtered by the current chain number, and its remaining amount
        ' is computed in SQL as HangLimit minus HangSumAll, for example 5000 - 1200 gives 3800 in
        ' LabelX4.
        sqlstr = sqlstr & " UNION SELECT 2 AS MRID,CustomName AS Sub_Name,CustomType AS VIP_Type,(HangLimit-HangSumAll)AS VIP_LiftSum FROM TR_Custom_Inform" & _
                          " WHERE Chain_No='" & SqlText(Microsoft.VisualBasic.Trim(main_ParamList.m_strCurrentChainNo)) & "' AND CustomNo='" & _
                          SqlText(Microsoft.VisualBasic.Trim(LabelX1.Text)) & "'"

        sqlstr = sqlstr & " ORDER BY MRID ASC"

        ' mds is shared with other methods, so it is emptied before being replaced and again after
        ' reading.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        Dim dblLimit As Double
        If mds IsNot Nothing Then
            Dim i As Integer
            Dim intMRID As Integer
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim intEndRows As Integer = mds.Tables(0).Rows.Count - 1

                    ' If several rows share an MRID, the later row overwrites the labels, so the
                    ' last matching member or account wins.
                    For i = 0 To intEndRows
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("MRID")) Then
                            intMRID = mds.Tables(0).Rows(i).Item("MRID")
                        Else
                            ' A null MRID becomes 0, which matches no Case, so that row is
                            ' ignored.
                            intMRID = 0
                        End If
                        Select Case intMRID
                            Case 1
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Name")) Then LabelV2.Text = Microsoft.VisualBasic.Trim(mds.Tables(0).Rows(i).Item("Sub_Name"))
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Type")) Then LabelV3.Text = Microsoft.VisualBasic.Trim(mds.Tables(0).Rows(i).Item("VIP_Type"))

                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("VIP_LiftSum")) Then
                                    ' The trimmed text is implicitly converted back to Double; a
                                    ' null amount shows as 0 rather than leaving the old label
                                    ' value.
                                    dblLimit = Microsoft.VisualBasic.Trim(mds.Tables(0).Rows(i).Item("VIP_LiftSum"))
                                Else
                                    dblLimit = 0
                                End If
                                LabelV4.Text = Microsoft.VisualBasic.Trim(dblLimit.ToString)
                            Case 2
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Name")) Then LabelX2.Text = Microsoft.VisualBasic.Trim(mds.Tables(0).Rows(i).Item("Sub_Name"))
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Type")) Then LabelX3.Text = Microsoft.VisualBasic.Trim(mds.Tables(0).Rows(i).Item("VIP_Type"))

                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("VIP_LiftSum")) Then
                                    dblLimit = Microsoft.VisualBasic.Trim(mds.Tables(0).Rows(i).Item("VIP_LiftSum"))
                                Else
                                    dblLimit = 0
                                End If
                                LabelX4.Text = Microsoft.VisualBasic.Trim(dblLimit.ToString)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If

        Exit Sub

err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Closes the form without saving.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Save button handler. It disables itself first so a second click during a save is ignored,
    ''' and every exit path, including the error handler, enables it again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_handle

        Dim intPreCount As Integer
        Dim intRoomCount As Integer
        Dim intIndex As Integer
        Dim intIndex2 As Integer
        Dim strIndex As String

        Dim intSitedDays As Integer

        If Button1.Enabled = False Then Exit Sub
        Button1.Enabled = False

        ' The guest-source type is the only field checked here; the guest-name check lives in
        ' SaveOrderInform.
        If Microsoft.VisualBasic.Trim(ComboBoxMB2.Text) = "" Then
            ShowTostMessage(Me, "请选择客源类型！", 2000, True)
            If ComboBoxMB2.Enabled Then ComboBoxMB2.Focus()
            Button1.Enabled = True
            Exit Sub
        End If

        Dim blnIsNewFlag As Boolean

        ' The over-booking check runs only when the arrival or departure date (date part only)
        ' differs from the values captured at the last load or save.
        If (m_datOldStartTime.Date <> DateTimeMB1.Value.Date) Or _
            (m_datOldEndTime.Date <> DateTimeMB2.Value.Date) Then

            strIndex = ""
            intIndex2 = ListView1.Items.Count
            If intIndex2 > 1 Then
                ' Every row except the last is checked. Column 2's Tag holds one count, column 3
                ' the available rooms and column 4 the booked rooms.
                For intIndex = 0 To intIndex2 - 2
                    intPreCount = main_ParamList.StringToLong(ListView1.Items(intIndex).SubItems(2).Tag)
                    intRoomCount = main_ParamList.StringToLong(ListView1.Items(intIndex).SubItems(3).Text)
                    intSitedDays = main_ParamList.StringToLong(ListView1.Items(intIndex).SubItems(4).Text)
                    ' A row is rejected when booked rooms exceed available plus the Tag count, for
                    ' example available 2 + 1 = 3 < booked 4; a row with 0 booked rooms never
                    ' blocks.
                    If intRoomCount + intPreCount < intSitedDays And intSitedDays > 0 Then
                        'Have Beyond Room Count no Execute
                        strIndex = strIndex & Microsoft.VisualBasic.Trim(ListView1.Items(intIndex).Text) & " 可用房数:" & _
                                                Microsoft.VisualBasic.Trim(intRoomCount.ToString) & _
                                                ", 订房数:" & Microsoft.VisualBasic.Trim(intSitedDays.ToString) & vbCrLf
                    End If
                Next
            End If

            ' Each collected line contains the room type plus fixed labels and numbers, so it is
            ' always longer than 5 characters; any offending row therefore blocks the save.
            If strIndex.Length > 5 Then
                MsgBox("以下房型预订房数超过可用房数：不能继续保存！" & vbCrLf & vbCrLf & strIndex, MsgBoxStyle.Exclamation, "提示")
                Button1.Enabled = True
                Exit Sub
            End If
        End If

        ' Captured before SaveOrderInform, because that call clears m_blnNewFlag when it creates
        ' the order.
        blnIsNewFlag = m_blnNewFlag

        If SaveOrderInform() Then
            If ListViewA1.Items.Count > 0 Or ListViewA2.Items.Count > 0 Then
                ' Unlike the check above, the departure comparison here includes the time, so a
                ' changed departure time alone also moves the room records.
                If m_datOldStartTime.Date <> DateTimeMB1.Value.Date Or _
                    m_datOldEndTime <> DateTimeMB2.Value Then

                    'Changed OK
                    strIndex = DateTimeMB1.Value.ToString("yyyy-MM-dd") & " " & DateTimeMB3.Value.ToString("HH:mm")
                    intSitedDays = main_ParamList.StringToLong(TextBoxMB6.Text)
                    ' Moves every room record of this order whose bill state is 0 or 1 to the new
                    ' arrival date combined with the time in DateTimeMB3, for example 2024-05-01
                    ' 14:00. Departure is written as Cancel_Date, and the day count is taken from
                    ' TextBoxMB6.
                    sqlstr = "UPDATE TR_Order_Room_List SET Into_Date='" & strIndex & "',SelectRoomTime='" & strIndex & "',Cancel_Date='" & _
                             DateTimeMB2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

                    sqlstr = sqlstr & ",Sited_Days=" & Microsoft.VisualBasic.Trim(intSitedDays.ToString) & _
                                      " WHERE Order_No='" & SqlText(Microsoft.VisualBasic.Trim(m_strOrderNo)) & _
                                      "' AND (Room_BillState=0 OR Room_BillState=1)"

                    RunCommSql(sqlstr, True, True, False)

                    'Refresh CheckIn TabControl
                    If SuperTabControl1.SelectedTabIndex = 0 Or SuperTabControl1.SelectedTabIndex = 1 Then
                        ' The room list is reloaded immediately only when tab 0 or 1 is showing;
                        ' otherwise only m_blnIsRefreshRoomList is cleared.
                        RefreshCheckInRoomList()
                    Else
                        m_blnIsRefreshRoomList = False
                    End If
                End If
            End If

            ' Becomes the new baseline, so the next save only reacts to further date changes.
            m_datOldStartTime = DateTimeMB1.Value
            m_datOldEndTime = DateTimeMB2.Value

            If blnIsNewFlag Then
                'Add New Order Have Room No Define
                If m_strDefRoomNo.Length > 0 Then
                    ' Adds a one-room booking line at the default price for the default room type,
                    ' but only if this order has no line of that type yet, so repeating it cannot
                    ' duplicate the line.
                    sqlstr = "IF NOT EXISTS (SELECT a.ListNo FROM TR_Book_RoomType a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & _
                                SqlText(Microsoft.VisualBasic.Trim(main_ParamList.m_strCurrentChainNo)) & "' AND a.Room_Type='" & _
                                SqlText(Microsoft.VisualBasic.Trim(m_strDefRoomType)) & "' AND b.Order_No='" & _
                                SqlText(Microsoft.VisualBasic.Trim(m_strOrderNo)) & "')"

                    sqlstr = sqlstr & " INSERT INTO TR_Book_RoomType(Order_No,Room_Type,Room_Count,RoomPrice) VALUES ('" & _
                                      SqlText(Microsoft.VisualBasic.Trim(m_strOrderNo)) & "','" & SqlText(Microsoft.VisualBasic.Trim(m_strDefRoomType)) & "',1," & _
                                      Microsoft.VisualBasic.Trim(m_fltDefRoomPrice.ToString) & ")"

                    If RunCommSql(sqlstr, True, True, False) Then
                        ' The order's BookCount is recomputed as the sum of all its booking-line
                        ' room counts, not incremented, so it stays correct whether or not the
                        ' insert above added a row.
                        sqlstr = "UPDATE TR_Order_Inform SET BookCount=(SELECT SUM(Room_Count)AS SumCount FROM TR_Book_RoomType WHERE Order_No='" & _
                                 SqlText(Microsoft.VisualBasic.Trim(m_strOrderNo)) & "') WHERE Order_No='" & _
                                 SqlText(Microsoft.VisualBasic.Trim(m_strOrderNo)) & "'"

                        RunCommSql(sqlstr, True, True, False)

                    End If

                    Dim datStartTime As Date
                    Dim datEndTime As Date
                    ' Arrival is rebuilt from DateTimeMB1's date and DateTimeMB3's time, the same
                    ' composition used for the room-list update above.
                    datStartTime = CDate(DateTimeMB1.Value.ToString("yyyy-MM-dd") & " " & DateTimeMB3.Value.ToString("HH:mm"))
                    datEndTime = DateTimeMB2.Value
                    'Execute
                    sqlstr = "EXECUTE TR_AddNewRoomOrderBook '" & _
                                SqlText(Microsoft.VisualBasic.Trim(m_strOrderNo)) & "','" & _
                                SqlText(Microsoft.VisualBasic.Trim(m_strDefRoomNo)) & "','" & _
                                SqlText(Microsoft.VisualBasic.Trim(main_ParamList.m_strUserName)) & "'," & _
                                Microsoft.VisualBasic.Trim(m_fltDefRoomPrice.ToString) & _
                                ",'" & datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & _
                                "','" & datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "',0"

                    ' Books the default room for this order through the stored procedure; the
                    ' usage log is written only when the call reports success.
                    If RunCommSql(sqlstr, True, False, False) Then
                        WriteUsedInform("预订排房:" & m_strOrderNo & "," & m_strDefRoomNo & ",房态图预订")
                    End If

                    ' For a same-day arrival, the default room's booked record (bill state 0) is
                    ' looked up so it can be turned into a confirmed room assignment at once.
                    If DateTimeMB1.Value.Date = m_datServerTime.Date Then
                        'Update Today ReMark
                        strIndex = ""
                        sqlstr = "SELECT ListNo FROM TR_Order_Room_List WHERE Order_No='" & SqlText(Microsoft.VisualBasic.Trim(m_strOrderNo)) & _
                                 "' AND Room_No='" & SqlText(Microsoft.VisualBasic.Trim(m_strDefRoomNo)) & "' AND Room_BillState=0"

                        If mds IsNot Nothing Then mds.Clear()
                        mds = GetDateSet(sqlstr, True, False)

                        If mds IsNot Nothing Then
                            If mds.Tables.Count > 0 Then
                                If mds.Tables(0).Rows.Count > 0 Then
                                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                                        strIndex = Microsoft.VisualBasic.Trim(mds.Tables(0).Rows(0).Item("ListNo").ToString)
                                    End If
                                End If
                            End If
                            mds.Clear()
                        End If

                        ' A blank or missing ListNo is normalised to "0", which is then used as
                        ' the "nothing found" marker.
                        If Microsoft.VisualBasic.Trim(strIndex) = "" Then strIndex = "0"

                        If strIndex <> "0" Then

                            ' ListNo is inserted unquoted, as a numeric argument to the procedure.
                            sqlstr = "EXECUTE TR_BookRoomToBookOk '" & SqlText(Microsoft.VisualBasic.Trim(m_strDefRoomNo)) & _
                                              "'," & strIndex & ",'" & SqlText(Microsoft.VisualBasic.Trim(main_ParamList.m_strUserName)) & "'"
                            RunCommSql(sqlstr, True, False, False)

                            WriteUsedInform("预订排房转正式排房:" & m_strOrderNo & "," & m_strDefRoomNo & ",自动")
                        End If
                    End If

                    'Show BookOrCheckIn
                    RefreshCheckInRoomList()
                    ' Shows tab 1 for a same-day arrival and tab 0 otherwise.
                    If DateTimeMB1.Value.Date = m_datServerTime.Date Then
                        SuperTabControl1.SelectedTabIndex = 1
                    Else
                        SuperTabControl1.SelectedTabIndex = 0
                    End If
                End If
            End If

            ShowTostMessage(Me, "已经成功保存数据！", 500, True)

            ' Price-change logging runs last and only after a successful save; the original
            ' new-order flag tells it which log label to use.
            RefreshButtonEnabled()

            'Save RoomType Price Change List
            SaveRoomTypePriceChangeList(blnIsNewFlag)

        End If

        Button1.Enabled = True
        Exit Sub

' Errors are swallowed here, so a failure after the order was saved can leave later steps undone
' without any message.
err_handle:
        Button1.Enabled = True
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Writes one usage-log entry per room-type row whose price changed since the last logged
    ''' value. The new-order flag only selects the log label.
    ''' </summary>
    Private Sub SaveRoomTypePriceChangeList(ByVal p_blnIsNewFlag As Boolean)

        On Error GoTo err_handle

        Dim i As Integer
        Dim g As Integer
        Dim strLogText As String
        Dim strRoomType As String
        Dim curOldPrice As Double
        Dim curNewPrice As Double
        Dim intRoomCount As Integer

        g = ListView1.Items.Count

        If g > 1 Then
            strLogText = "预订价格调整"
            If p_blnIsNewFlag Then strLogText = "预订价格登记"
            'All Room Count Greater Than Create Index
            For i = 0 To g - 2
                strRoomType = Microsoft.VisualBasic.Trim(ListView1.Items(i).Text)
                ' Column 4's Tag holds the last logged price, column 2's text the current price,
                ' and column 4's text the room count.
                curOldPrice = main_ParamList.StringToDouble(ListView1.Items(i).SubItems(4).Tag)
                curNewPrice = main_ParamList.StringToDouble(ListView1.Items(i).SubItems(2).Text)
                ' StringToDouble's result is implicitly converted into the Integer count.
                intRoomCount = main_ParamList.StringToDouble(ListView1.Items(i).SubItems(4).Text)

                ' Rows with a blank type or no booked rooms are skipped, even if their price
                ' differs.
                If strRoomType.Length > 0 And intRoomCount > 0 Then
                    If curOldPrice <> curNewPrice Then
                        'Log
                        ListView1.Items(i).SubItems(4).Tag = Microsoft.VisualBasic.Trim(curNewPrice.ToString)

                        WriteUsedInform(strLogText & "," & m_strOrderNo & "," & strRoomType & _
                                        ",价格:" & Microsoft.VisualBasic.Trim(curOldPrice.ToString) & _
                                        "->" & Microsoft.VisualBasic.Trim(curNewPrice.ToString))
                    End If
                End If
            Next
        End If

        Exit Sub

err_handle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Creates the order when m_blnNewFlag is set, otherwise updates it through TR_SaveBookEdit.
    ''' Returns True only on a successful create or update; a validation stop, a failed update or
    ''' any error returns False.
    ''' </summary>
    Private Function SaveOrderInform() As Boolean
        On Error GoTo err_handle

        Dim strRegUid As String    'Order No
        Dim strNewSql As String
        Dim blnCheckInFlag As Integer

        Dim intVIPFlag As Integer
        Dim strLogText As String
        Dim strCustomName As String

        SaveOrderInform = False
        strCustomName = Microsoft.VisualBasic.Trim(TextBoxMB1.Text)

        strLogText = Microsoft.VisualBasic.Trim(ComboBoxMB2.Text)
        ' Taken from the same text box that Button1_Click uses as the day count for the room
        ' records.
        intVIPFlag = main_ParamList.StringToLong(TextBoxMB6.Text)

        ' A blank guest name blocks the save unless the chain setting allows nameless saves.
        If Not main_ParamList.m_blnCheckInCanNoNameSave Then
            If strCustomName.Length < 1 Then
                MsgBox("请输入宾客名称！", MsgBoxStyle.Exclamation, "提示")
                TextBoxMB1.Focus()
                Exit Function
            End If
        End If

        ' Passed to the database as 1 when checked and 0 otherwise.
        If CheckBox1.Checked Then blnCheckInFlag = 1

        If m_blnNewFlag Then
            ' CreateNewOrder returns the new order number, which becomes m_strOrderNo for every
            ' later statement in this save.
            strRegUid = CreateNewOrder(DateTimeMB1.Value, DateTimeMB2.Value,
                                       DateTimeMB3.Value, strLogText,
                                       Microsoft.VisualBasic.Trim(ComboBoxMB1.Text),
                                       Microsoft.VisualBasic.Trim(TextBoxMB1.Text),
                                       Microsoft.VisualBasic.Trim(TextBoxMB4.Text),
                                       IntInputMB1.Value, IntInputMB2.Value,
                                       Microsoft.VisualBasic.Trim(TextBoxMB2.Text),
                                       Microsoft.VisualBasic.Trim(TextBoxMB3.Text),
                                       Microsoft.VisualBasic.Trim(TextBoxMB5.Text),
                                       True, False, 0, Microsoft.VisualBasic.Trim(LabelV1.Text),
                                       Microsoft.VisualBasic.Trim(LabelX1.Text), intVIPFlag,
                                       Microsoft.VisualBasic.Trim(ComboBoxS1.Text), blnCheckInFlag,
                                       Microsoft.VisualBasic.Trim(ComboBoxMB3.Text), Microsoft.VisualBasic.Trim(TextBoxP1.Text), 0, False, Microsoft.VisualBasic.Trim(TextBoxMB7.Text))

            ' Puts the form into edit mode, so the next save takes the update branch instead of
            ' creating another order.
            m_blnUpdateFlag = True
            m_blnNewFlag = False
            m_strOrderNo = strRegUid
            LabelT1.Text = "单号: " & Microsoft.VisualBasic.Trim(m_strOrderNo)
            LabelT2.Text = "预订"
            ' The name snapshot is what the update branch later compares against when logging a
            ' rename.
            m_strOldName = Microsoft.VisualBasic.Trim(TextBoxMB1.Text)

            WriteUsedInform("预订登记:" & m_strOrderNo & "," & m_strOldName)

            ' The member's same-city value is computed in SQL by a database function and stored
            ' only when that option is on and a member number is present.
            If main_ParamList.m_blnUseVipSameCityFlag And _
                    Microsoft.VisualBasic.Trim(LabelV1.Text).Length > 0 Then

                sqlstr = "UPDATE TR_Order_Inform SET intVIPCity=dbo.TR_GetVipSameCity('" & SqlText(Microsoft.VisualBasic.Trim(LabelV1.Text)) & _
                         "','" & SqlText(Microsoft.VisualBasic.Trim(main_ParamList.m_strCurrentChainNo)) & "') WHERE Order_No='" & _
                         SqlText(Microsoft.VisualBasic.Trim(m_strOrderNo)) & "'"

                RunCommSql(sqlstr, True, True, False)
            End If

            'Refresh Main List View Item
            main_ParamList.m_blnHaveRefreshFormFlag(0) = True    'TList View

            Return True
        Else
            '保存新的人员
            strNewSql = "EXECUTE TR_SaveBookEdit '" & _
                        SqlText(Microsoft.VisualBasic.Trim(m_strOrderNo)) & "','" & _
                        SqlText(Microsoft.VisualBasic.Trim(TextBoxMB1.Text)) & "','" & _
                        SqlText(Microsoft.VisualBasic.Trim(TextBoxMB4.Text)) & "','" & _
                        SqlText(Microsoft.VisualBasic.Trim(TextBoxMB2.Text)) & "','" & _
                        SqlText(Microsoft.VisualBasic.Trim(TextBoxMB3.Text)) & "'"

            strNewSql = strNewSql & ",'" & SqlText(Microsoft.VisualBasic.Trim(ComboBoxMB1.Text)) & "','" & _
                        SqlText(Microsoft.VisualBasic.Trim(ComboBoxMB2.Text)) & "','" & _
                        DateTimeMB1.Value.ToString("yyyy-MM-dd HH:mm") & "','" & _
                        DateTimeMB2.Value.ToString("yyyy-MM-dd HH:mm") & "'"

            strNewSql = strNewSql & "," & Microsoft.VisualBasic.Trim(intVIPFlag.ToString) & _
                        ",'" & DateTimeMB3.Value.ToString("yyyy-MM-dd HH:mm") & "'," & _
                         Microsoft.VisualBasic.Trim(IntInputMB2.Value.ToString) & "," & _
                         Microsoft.VisualBasic.Trim(IntInputMB1.Value.ToString)

            strNewSql = strNewSql & ",'" & SqlText(Microsoft.VisualBasic.Trim(TextBoxMB5.Text)) & "','" & _
                        SqlText(Microsoft.VisualBasic.Trim(LabelV1.Text)) & "','" & _
                        SqlText(Microsoft.VisualBasic.Trim(LabelX1.Text)) & "','" & _
                        SqlText(Microsoft.VisualBasic.Trim(ComboBoxS1.Text)) & "'," & _
                        Microsoft.VisualBasic.Trim(blnCheckInFlag.ToString)

            strNewSql = strNewSql & ",'" & SqlText(Microsoft.VisualBasic.Trim(ComboBoxMB3.Text)) & "','" & SqlText(Microsoft.VisualBasic.Trim(TextBoxP1.Text)) & "','" & SqlText(Microsoft.VisualBasic.Trim(TextBoxMB7.Text)) & "'"

            ' On a failed update, control falls through to Exit Function and returns False without
            ' logging.
            If RunCommSql(strNewSql, True, False, False) Then
                'Write Open Inform
                strLogText = ""

                ' Only name, contact and phone changes are itemised in the log, for example
                ' ",名称:A->B"; any other edit is logged with a generic marker.
                If m_strOldName <> strCustomName Then
                    strLogText = strLogText & ",名称:" & m_strOldName & "->" & strCustomName
                End If

                If m_strOldLinkMan <> Microsoft.VisualBasic.Trim(TextBoxMB2.Text) Then
                    strLogText = strLogText & ",联系人:" & m_strOldLinkMan & "->" & Microsoft.VisualBasic.Trim(TextBoxMB2.Text)
                End If

                If m_strOldTelNo <> Microsoft.VisualBasic.Trim(TextBoxMB3.Text) Then
                    strLogText = strLogText & ",电话:" & m_strOldTelNo & "->" & Microsoft.VisualBasic.Trim(TextBoxMB3.Text)
                End If

                If strLogText.Length > 0 Then
                    WriteUsedInform("修改预订信息:" & m_strOrderNo & strLogText)
                Else
                    WriteUsedInform("修改预订信息:" & m_strOrderNo & ",单据修改")
                End If

                ' Refreshing the snapshots means the next save logs only changes made after this
                ' one.
                m_strOldName = strCustomName
                m_strOldLinkMan = Microsoft.VisualBasic.Trim(TextBoxMB2.Text)
                m_strOldTelNo = Microsoft.VisualBasic.Trim(TextBoxMB3.Text)
                m_blnUpdateFlag = True
                Return True
            End If
        End If

        Exit Function

err_handle:
        Err.Clear()
    End Function

End Class
