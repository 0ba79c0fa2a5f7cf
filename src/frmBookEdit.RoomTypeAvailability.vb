' Supports the booking edit form: it cancels an order once several checks pass, moves focus
' through the entry boxes on Enter, opens a deposit entry dialog, and fills the room-type grid in
' ListView1. RefreshRoomTypeList builds one row per room type plus a trailing "合计:" total row, and
' stores room counts, book-up values and prices in sub-item Tags. RefreshRoomTypeFree and
' RefreshRoomTypeFree's rate step, and RefreshBookRoomCount through SetRoomTypeListBookCount,
' later find rows by their text and read those Tags, so RefreshRoomTypeList must run first. Every
' method shares the form-level mds dataset and sqlstr string, and On Error swallows failures
' silently, which can leave the grid only partly updated.
Option Explicit On 

Partial Public Class frmBookEdit
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "Windows 窗体设计器生成的代码 "
#End Region 

    ''' <summary>
    ''' Cancels the order only when every check passes: it must not be a new order, a guaranteed
    ''' order (CheckBox1) needs an extra confirmation, no room may have been selected longer ago
    ''' than the configured limit, and no consumption or pre-authorisation total may be nonzero.
    ''' Only then does it call the cancel procedure.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        '取消单据
        Dim datSelectRoom As DateTime

        ' Any runtime error jumps to PROC_ERR and is cleared without a message, so a failed query
        ' or cast leaves the order uncancelled and the user is not told.
        On Error GoTo PROC_ERR

        If m_blnNewFlag Then Exit Sub

        If (CheckBox1.Checked = True) Then
            If MsgBox("该单据为 担保订单 确实要取消吗！" & vbCrLf & "请核实后再取消，一旦取消不能恢复！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        End If

        If MsgBox("确实要取消该单据吗,一旦取消不能恢复！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub


        ' A 1900 placeholder remains when no room line with Room_BillState=2 exists or its time is
        ' NULL; the Year > 2010 test below then skips the elapsed-time check.
        datSelectRoom = CDate("1900-01-01")
        sqlstr = "SELECT Min(SelectRoomTime)AS SelectRoomTime FROM TR_Order_Room_List WHERE Room_BillState=2 AND Order_No='" & Replace(m_strOrderNo, "'", "''") & "'"
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) Then
                        datSelectRoom = CDate(mds.Tables(0).Rows(0).Item("SelectRoomTime"))
                    End If
                End If
            End If
            mds.Clear()
        End If

        If datSelectRoom.Year > 2010 Then
            m_datServerTime = GetServerDate()
            Dim iMinutes As Integer
            ' Elapsed minutes are measured against the server clock. Example: a room selected at
            ' 10:00 and a server time of 11:30 give 90 minutes, which blocks cancellation when
            ' m_intTempTimeOrderMinute is 60.
            iMinutes = DateDiff(DateInterval.Minute, datSelectRoom, m_datServerTime)
            If iMinutes > main_ParamList.m_intTempTimeOrderMinute Then
                MsgBox("对不起,该单据已经有房间入住超过" & iMinutes & "分钟,不能取消单据！", MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
        End If

        Dim sngChainScore As Double
        Dim sngChainPayFor As Double
        sngChainScore = 0.0#
        sngChainPayFor = 0.0#

        ' The inner query returns one row of consumption totals and one row of pre-authorisation
        ' credits with StateFlag < 1. The outer SUM adds them, so a deposit on either side makes
        ' SumPayFor nonzero.
        sqlstr = "SELECT SUM(SumScore)AS SumScore,Sum(SumPayFor)AS SumPayFor FROM("
        sqlstr = sqlstr & "SELECT SUM(Item_Value)AS SumScore,SUM(PayFor_Value)AS SumPayFor FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        sqlstr = sqlstr & " UNION SELECT 0 AS SumScore,SUM(CreditVal)AS SumPayFor FROM TR_RoomCreditPre_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "' And StateFlag<1)t"

        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumScore")) Then
                        sngChainScore = mds.Tables(0).Rows(0).Item("SumScore")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumPayFor")) Then
                        sngChainPayFor = mds.Tables(0).Rows(0).Item("SumPayFor")
                    End If
                End If
            End If
            mds.Clear()
        End If

        ' Only the net totals are tested. Entries that add up to exactly zero, such as +100 and
        ' -100, do not block cancellation.
        If (sngChainScore <> 0) Or (sngChainPayFor <> 0) Then
            MsgBox("该单据已有账目或 预授权 产生,不能取消单据！", MsgBoxStyle.Exclamation, "提示")
            Exit Sub
        End If

        sqlstr = "EXECUTE TR_CancelOrderNo '" & Replace(m_strOrderNo, "'", "''") & "','" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','预订取消单据'"
        ' The label, update flag, usage log, take-in list entry and button states change only when
        ' the stored procedure reports success.
        If RunCommSql(sqlstr, True, False, False) = True Then
            LabelT2.Text = "取消"
            m_blnUpdateFlag = True
            WriteUsedInform("取消预订单据:" & m_strOrderNo & "," & m_strOldName)
            Call AddToBookTakeInList(m_strOrderNo, "", Now, "0", 1)
            RefreshButtonEnabled()
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Tag is cleared first so a value left by an earlier Enter cannot pick the wrong branch. The
    ''' first lookup may leave a longer key in Tag. A key of more than 5 characters is looked up
    ''' with the first flag set; otherwise the typed text is looked up again with all flags off.
    ''' </summary>
    Private Sub TextBoxMB1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxMB1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBoxMB1.Tag = ""
            GetGuestCheckInform(Trim(TextBoxMB1.Text), False, True, True)
            If Trim(CStr(TextBoxMB1.Tag)).Length > 5 Then
                GetGuestCheckInform(Trim(CStr(TextBoxMB1.Tag)), True, False, False)
            Else
                GetGuestCheckInform(Trim(TextBoxMB1.Text), False, False, False)
            End If

            If TextBoxMB2.Enabled Then TextBoxMB2.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Enter moves focus forward through the chain MB2 → MB3 → MB4 → MB5. When the next box is
    ''' disabled, focus stays where it is.
    ''' </summary>
    Private Sub TextBoxMB2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxMB2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxMB3.Enabled Then TextBoxMB3.Focus()
        End If
    End Sub

    Private Sub TextBoxMB3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxMB3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxMB4.Enabled Then TextBoxMB4.Focus()
        End If
    End Sub

    Private Sub TextBoxMB4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxMB4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxMB5.Enabled Then TextBoxMB5.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the consume editor as a new pay-for-only entry on the order's master bill (room "主单",
    ''' bill list "0"), with the item preset as a booking deposit.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        '输入预授权金额单据
        Dim frmChild As frmConsumeEdit

        On Error GoTo PROC_ERR

        frmChild = New frmConsumeEdit
        frmChild.m_blnIsNewFlag = True
        frmChild.m_blnShowPayFor = True
        frmChild.m_blnShowSocre = False
        frmChild.m_strOrderNo = Trim(m_strOrderNo)
        frmChild.m_strRoomNo = "主单"
        frmChild.m_strBListNo = "0"
        frmChild.m_strListNo = ""
        frmChild.m_strItemName = "预订金"
        frmChild.ShowDialog(Me)
        ' When the dialog saved something, the consume list is reloaded at once only if its tab
        ' (index 2) is showing. Otherwise only m_blnIsRefreshConsume is cleared, and the list on
        ' the hidden tab is not touched now.
        If frmChild.m_blnUpdateFlag Then
            m_blnUpdateFlag = True
            If SuperTabControl1.SelectedTabIndex = 2 Then
                RefreshConsumeList()
            Else
                m_blnIsRefreshConsume = False
            End If
        End If
        frmChild.Dispose()
        frmChild = Nothing
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ButtonT1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonT1.Click
        '刷新某个房型的所有房间空闲
        On Error GoTo PROC_ERR

        ' Free counts are computed against the rows already in ListView1, so this button has no
        ' effect on an empty grid.
        ShowTostMessage(Me, "正在刷新房型房源信息...", 100, True)
        RefreshRoomTypeFree()
        If ListView1.Enabled Then ListView1.Focus()
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    '刷新房型数据
    Private Sub RefreshRoomTypeList()
        ' Rebuilds the grid with these columns: text = room type, sub 1 = price, sub 2 = hourly
        ' price, sub 3 = room count (later replaced by the free count), sub 4 = booked count
        ' (blank here), sub 5 = count with book-up. The item Tag holds ListNo, sub 1 Tag holds the
        ' room count, sub 2 Tag holds the book-up value and sub 4 Tag starts at "0".
        Dim myrow As ListViewItem
        Dim iSelectIndex As Integer
        Dim sngPrice As Double
        Dim intTotalRoomCount As Integer
        Dim lngTempCount As Long
        Dim intRoomCount As Integer
        Dim intBookUpVal As Integer

        On Error GoTo PROC_ERR

        intTotalRoomCount = 0
        iSelectIndex = 0
        ' The selected index is remembered by position and reselected after the rebuild. If the
        ' new list is shorter, nothing is selected.
        If ListView1.SelectedItems.Count > 0 Then
            iSelectIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' The inner join on TR_Room_Inform counts rooms per type in the current chain, so a room
        ' type with no rooms produces no row at all.
        sqlstr = "SELECT a.ListNo,a.Room_Type,a.Room_Price,a.Room_PriceS,a.Room_BookUpVal,COUNT(b.Room_No)AS RoomCount FROM TR_Room_Type a,TR_Room_Inform b WHERE b.TypeListNo=a.ListNo"
        sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' GROUP BY a.ListNo,a.Room_Type,a.Room_Price,a.Room_PriceS,a.Room_BookUpVal Order By a.Room_Type ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngTempCount = mds.Tables(0).Rows.Count
                If lngTempCount > 0 Then
                    Dim lngRowIndex As Long
                    lngTempCount = lngTempCount - 1
                    For lngRowIndex = 0 To lngTempCount
                        myrow = New ListViewItem
                        '房型
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("Room_Type")) Then
                            myrow.Text = Trim(mds.Tables(0).Rows(lngRowIndex).Item("Room_Type"))
                        Else
                            myrow.Text = " "
                        End If
                        '房价
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("Room_Price")) Then
                            sngPrice = mds.Tables(0).Rows(lngRowIndex).Item("Room_Price")
                            myrow.SubItems.Add(sngPrice.ToString)
                        Else
                            myrow.SubItems.Add(" ")
                        End If
                        '钟点房价
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("Room_PriceS")) Then
                            sngPrice = mds.Tables(0).Rows(lngRowIndex).Item("Room_PriceS")
                            myrow.SubItems.Add(sngPrice.ToString)
                        Else
                            myrow.SubItems.Add(" ")
                        End If
                        '房间数
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("RoomCount")) Then
                            intRoomCount = mds.Tables(0).Rows(lngRowIndex).Item("RoomCount")
                            myrow.SubItems.Add(intRoomCount.ToString)
                            intTotalRoomCount = intTotalRoomCount + intRoomCount
                        Else
                            intRoomCount = 0
                            myrow.SubItems.Add(" ")
                        End If
                        ' RefreshRoomTypeFree later reads this Tag as the total number of rooms. A
                        ' NULL count stores "0", so that type shows no free rooms beyond zero
                        ' minus its usage.
                        myrow.SubItems(1).Tag = Trim(intRoomCount.ToString)
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("Room_BookUpVal")) Then
                            intBookUpVal = mds.Tables(0).Rows(lngRowIndex).Item("Room_BookUpVal")
                            myrow.SubItems(2).Tag = Trim(intBookUpVal.ToString)
                        Else
                            intBookUpVal = 0
                            myrow.SubItems(2).Tag = "0"
                        End If
                        myrow.SubItems.Add(" ")
                        ' Example: 10 rooms with a book-up value of 2 show "10+2", with 0 show
                        ' "10", and with -1 show "10-1", because the negative number already
                        ' carries its own sign.
                        If intBookUpVal = 0 Then
                            myrow.SubItems.Add(Trim(intRoomCount.ToString))
                        ElseIf intBookUpVal > 0 Then
                            myrow.SubItems.Add(Trim(intRoomCount.ToString) & "+" & Trim(intBookUpVal.ToString))
                        Else
                            myrow.SubItems.Add(Trim(intRoomCount.ToString) & Trim(intBookUpVal.ToString))
                        End If
                        '房型编号
                        If Not IsDBNull(mds.Tables(0).Rows(lngRowIndex).Item("ListNo")) Then
                            myrow.Tag = Trim(mds.Tables(0).Rows(lngRowIndex).Item("ListNo").ToString)
                        Else
                            myrow.Tag = "0"
                        End If
                        myrow.SubItems(4).Tag = "0"

                        myrow.SubItems(3).BackColor = Color.FloralWhite
                        myrow.SubItems(4).BackColor = Color.Beige
                        myrow.SubItems(3).Font = TextBoxMB6.Font
                        myrow.SubItems(4).Font = TextBoxMB6.Font

                        myrow.SubItems(5).BackColor = Color.WhiteSmoke
                        myrow.SubItems(5).Font = LabelF1.Font
                        myrow.SubItems(1).Font = LabelF1.Font
                        myrow.SubItems(2).Font = LabelF1.Font

                        myrow.UseItemStyleForSubItems = False
                        ListView1.Items.Add(myrow)

                    Next
                    ' The total row is added only when at least one type row exists. Other methods
                    ' recognise it by the text "合计:" and by its position as the last row. Its sub
                    ' 3 holds the total room count.
                    myrow = New ListViewItem
                    myrow.Text = "合计:"
                    myrow.SubItems.Add(" ")
                    myrow.SubItems.Add(" ")
                    myrow.SubItems.Add(Trim(intTotalRoomCount.ToString))
                    myrow.SubItems.Add(" ")
                    myrow.SubItems.Add(" ")
                    myrow.SubItems(3).Font = TextBoxMB6.Font
                    myrow.SubItems(4).Font = TextBoxMB6.Font
                    myrow.BackColor = Color.Cyan
                    myrow.SubItems(1).BackColor = Color.Cyan
                    myrow.SubItems(2).BackColor = Color.Cyan
                    myrow.SubItems(3).BackColor = Color.Cyan
                    myrow.SubItems(4).BackColor = Color.Cyan
                    myrow.SubItems(5).BackColor = Color.Cyan
                    myrow.UseItemStyleForSubItems = False
                    myrow.SubItems(4).Tag = "0"

                    ListView1.Items.Add(myrow)
                End If
            End If
            mds.Clear()
        End If

        If ListView1.Items.Count > iSelectIndex Then
            ListView1.Items(iSelectIndex).Selected = True
        End If
        myrow = Nothing
        Exit Sub
PROC_ERR:
        ' An error part way through the loop leaves the rows added so far and no total row.
        myrow = Nothing
        Err.Clear()
    End Sub

    '刷新可用的房间数
    Private Sub RefreshRoomTypeFree()
        ' Computes free rooms per type as that type's room count minus its peak usage over the
        ' chosen nights. The peak comes from one TR_RoomTypeUsedTJ query per night, combined with
        ' UNION and reduced to MAX per type. The result is written into sub 3, and the optional
        ' rate-plan step then overwrites prices.
        Dim iChildRowI As Integer
        Dim dtmBeginTime As DateTime
        Dim dtmEndTime As DateTime
        Dim intDayCount As Integer
        Dim intDayLoop As Integer
        Dim strSql As String
        Dim strSqlItem As String

        Dim sRoomType As String
        Dim sngRatePrice As Double
        Dim intMAXRoomCount As Integer

        Dim intMaxRowCount As Integer
        Dim intTotalRoomCount As Integer
        Dim intTotalUseCount As Integer
        Dim intRowIndex As Integer

        On Error GoTo PROC_ERR

        ' Each night's window runs from 23.99 hours into day D (23:59:24, formatted as 23:59) to
        ' 12:30 on day D+1. Both bounds then move forward one day per loop.
        dtmBeginTime = DateTimeMB1.Value.Date.AddHours(23.99)
        dtmEndTime = DateTimeMB1.Value.Date.AddHours(36.5)
        ' A day count of 0 becomes 1, and anything above 30 is capped at 30. A negative count
        ' makes the loop below run zero times, so strSql stays empty and the free-count step is
        ' skipped.
        intDayCount = main_ParamList.StringToLong(TextBoxMB6.Text)
        If intDayCount = 0 Then
            intDayCount = 1
        End If
        If intDayCount > 30 Then intDayCount = 30

        strSql = ""
        For intDayLoop = 1 To intDayCount
            strSqlItem = "SELECT Room_Type,RoomCount FROM dbo.TR_RoomTypeUsedTJ('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & dtmBeginTime.ToString("yyyy-MM-dd HH:mm") & "','" & dtmEndTime.ToString("yyyy-MM-dd HH:mm") & "')"
            If strSql.Length = 0 Then
                strSql = String.Concat(strSql, strSqlItem)
            Else
                strSql = String.Concat(strSql, " UNION ", strSqlItem)
            End If
            dtmBeginTime = dtmBeginTime.AddDays(1)
            dtmEndTime = dtmEndTime.AddDays(1)
        Next
        If strSql.Length > 0 Then
            ' UNION drops duplicate (type, count) rows, which cannot change the MAX taken here.
            strSql = String.Concat("SELECT t.Room_Type,Max(t.RoomCount) AS MaxRoomCount FROM (", strSql, ") t GROUP BY t.Room_Type ORDER BY t.Room_Type ASC")
            If Not (mds Is Nothing) Then
                mds.Clear()
            End If
            mds = GetDateSet(strSql, True, False)

            intTotalUseCount = 0
            intMaxRowCount = ListView1.Items.Count
            Dim strTempolis As String
            If intMaxRowCount > 1 Then
                ' The last row (the total row) is excluded by the loop bound. The "合计:" check also
                ' covers a total row found earlier in the list.
                For iChildRowI = 0 To intMaxRowCount - 2
                    strTempolis = Trim(ListView1.Items(iChildRowI).Text)
                    If strTempolis = "合计:" Then
                        ListView1.Items(iChildRowI).SubItems(3).Text = Trim(intTotalUseCount.ToString)
                    Else
                        intMAXRoomCount = 0
                        If Not (mds Is Nothing) Then
                            If (mds.Tables.Count > 0) Then
                                If (mds.Tables(0).Rows.Count > 0) Then
                                    intTotalRoomCount = mds.Tables(0).Rows.Count
                                    For intRowIndex = 0 To intTotalRoomCount - 1
                                        If Not IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("Room_Type")) Then
                                            sRoomType = Trim(CStr(mds.Tables(0).Rows(intRowIndex).Item("Room_Type")))
                                        Else
                                            sRoomType = ""
                                        End If
                                        If sRoomType = strTempolis Then
                                            If Not IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("MaxRoomCount")) Then
                                                intMAXRoomCount = CInt(mds.Tables(0).Rows(intRowIndex).Item("MaxRoomCount"))
                                            End If
                                            ' The matched result row is removed so later scans are
                                            ' shorter. This is safe because Exit For leaves the
                                            ' loop immediately after RemoveAt.
                                            mds.Tables(0).Rows.RemoveAt(intRowIndex)
                                            Exit For
                                        End If
                                    Next
                                End If
                            End If
                        End If
                        intTotalRoomCount = main_ParamList.StringToLong(CStr(ListView1.Items(iChildRowI).SubItems(1).Tag))
                        ' Example: a type with 12 rooms (sub 1 Tag) and a peak usage of 5 gets 7
                        ' in sub 3. A type with no matching result row keeps its full count.
                        intTotalRoomCount = intTotalRoomCount - intMAXRoomCount
                        ListView1.Items(iChildRowI).SubItems(3).Text = Trim(intTotalRoomCount.ToString)
                        ListView1.Items(iChildRowI).SubItems(3).Tag = Trim(intTotalRoomCount.ToString)
                        intTotalUseCount = intTotalUseCount + intTotalRoomCount
                    End If
                Next
                ' The last row receives the sum of the free counts of all type rows.
                ListView1.Items(ListView1.Items.Count - 1).SubItems(3).Text = Trim(intTotalUseCount.ToString)
            End If
        End If
        ' Rate-plan prices are applied only when price cases are enabled and a rate code is
        ' entered in TextBoxP1. Each returned type's price for the chosen date replaces that row's
        ' sub 2 text.
        If main_ParamList.m_blnRoomPriceCaseOn Then
            If Trim(TextBoxP1.Text).Length < 1 Then Exit Sub

            sqlstr = "SELECT Room_Type,RatePrice FROM dbo.TR_GetRateDayRoomTypePrice('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Replace(Trim(TextBoxP1.Text), "'", "''") & "','" & DateTimeMB1.Value.ToString("yyyy-MM-dd") & "')"

            If Not (mds Is Nothing) Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        intMaxRowCount = mds.Tables(0).Rows.Count
                        For intRowIndex = 0 To intMaxRowCount - 1
                            If Not IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("Room_Type")) Then
                                sRoomType = Trim(CStr(mds.Tables(0).Rows(intRowIndex).Item("Room_Type")))
                            Else
                                sRoomType = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intRowIndex).Item("RatePrice")) Then
                                sngRatePrice = mds.Tables(0).Rows(intRowIndex).Item("RatePrice")
                            Else
                                sngRatePrice = 0.0#
                            End If
                            If sRoomType.Length > 0 Then
                                SetRoomTypeCasePrice(sRoomType, sngRatePrice)
                            End If
                        Next
                    End If
                End If
                mds.Clear()
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub


    '计算已预订的房量数
    Private Sub RefreshBookRoomCount()
        ' Fills the booked counts for an existing order. Rows are grouped by room type and price,
        ' so one type can arrive more than once. Example: Deluxe 2 rooms at 300 and 1 room at 280
        ' add 3 to sub 3 Tag, but sub 4 shows only whichever row came last. The grand total goes
        ' into the total row's sub 4.
        Dim iRowIndex As Integer
        Dim iRowCount As Integer
        Dim iRoomCount As Integer
        Dim intTotalNumber As Integer
        Dim strRoomType As String
        Dim sngPrice As Double
        intTotalNumber = 0
        sngPrice = 0
        On Error GoTo PROC_ERR
        ' A new order has nothing saved yet, so the grid keeps the values set by the other
        ' refreshes.
        If m_blnNewFlag Then Exit Sub
        sqlstr = "SELECT Room_Type,RoomPrice,SUM(Room_Count)AS SumCount FROM TR_Book_RoomType WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' GROUP BY Room_Type,RoomPrice ORDER BY Room_Type ASC"
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    iRowCount = mds.Tables(0).Rows.Count
                    For iRowIndex = 0 To iRowCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(iRowIndex).Item("Room_Type")) Then
                            strRoomType = Trim(CStr(mds.Tables(0).Rows(iRowIndex).Item("Room_Type")))
                        Else
                            strRoomType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iRowIndex).Item("SumCount")) Then
                            iRoomCount = mds.Tables(0).Rows(iRowIndex).Item("SumCount")
                        Else
                            iRoomCount = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(iRowIndex).Item("RoomPrice")) Then
                            sngPrice = mds.Tables(0).Rows(iRowIndex).Item("RoomPrice")
                        Else
                            sngPrice = 0.0#
                        End If
                        intTotalNumber = intTotalNumber + iRoomCount
                        SetRoomTypeListBookCount(strRoomType, iRoomCount, sngPrice)
                    Next
                    If ListView1.Items.Count > 0 Then
                        ListView1.Items(ListView1.Items.Count - 1).SubItems(4).Text = Trim(intTotalNumber.ToString)
                    End If
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Finds the type row by trimmed text, excluding the last (total) row, and adds the booked
    ''' count to sub 3 Tag. If RefreshRoomTypeFree ran first, that Tag becomes free count plus
    ''' booked count. It also overwrites sub 2 text with the booked price, sets sub 4 text to this
    ''' call's count, and stores the price in sub 4 Tag. An unmatched type changes nothing.
    ''' </summary>
    Private Sub SetRoomTypeListBookCount(ByVal p_strRoomType As String, ByVal p_intBookCount As Integer, ByVal p_fltPrice As Double)
        Dim iRowIndex As Integer
        Dim intMaXRowCount As Integer
        Dim intTempLong As Long

        On Error GoTo PROC_ERR

        p_strRoomType = Trim(p_strRoomType)
        intMaXRowCount = ListView1.Items.Count
        If intMaXRowCount > 0 Then
            For iRowIndex = 0 To intMaXRowCount - 2
                If Trim(ListView1.Items(iRowIndex).Text) = p_strRoomType Then
                    intTempLong = main_ParamList.StringToLong(CStr(ListView1.Items(iRowIndex).SubItems(3).Tag)) + p_intBookCount
                    ListView1.Items(iRowIndex).SubItems(3).Tag = Trim(intTempLong.ToString)
                    ListView1.Items(iRowIndex).SubItems(2).Text = Trim(p_fltPrice.ToString)

                    ListView1.Items(iRowIndex).SubItems(4).Text = Trim(p_intBookCount.ToString)
                    ListView1.Items(iRowIndex).SubItems(4).Tag = Trim(p_fltPrice.ToString)
                    Exit Sub
                End If
            Next
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Replaces the sub 2 price text of the first row whose trimmed text matches, excluding the
    ''' total row. An empty type or no match changes nothing, and the caller's type is not trimmed
    ''' here.
    ''' </summary>
    Private Sub SetRoomTypeCasePrice(ByVal p_strRoomType As String, ByVal p_fltCasePrice As Double)
        Dim iRowIndex As Integer
        Dim intMaxRowCount As Integer

        On Error GoTo PROC_ERR

        If p_strRoomType = "" Then Exit Sub
        intMaxRowCount = ListView1.Items.Count
        If intMaxRowCount > 0 Then
            For iRowIndex = 0 To intMaxRowCount - 2
                If Trim(ListView1.Items(iRowIndex).Text) = p_strRoomType Then
                    ListView1.Items(iRowIndex).SubItems(2).Text = Trim(p_fltCasePrice.ToString)
                    Exit Sub
                End If
            Next
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

End Class
