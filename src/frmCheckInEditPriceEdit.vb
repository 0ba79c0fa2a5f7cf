''' <summary>
''' Adds or edits one per-day room price entry in TR_Order_RoomPrice_List for a room order line. On
''' load it reads the order line keyed by m_strBListNo, works out the check-in business day and the
''' user's lowest allowed price. When editing, it then loads the existing entry keyed by
''' m_strListNo. The date picker is kept after the check-in day and shows the weekday and stay-day
''' number. The price can be typed in or filled from a rate lookup or two child dialogs. Saving
''' checks the price floor and looks for a duplicate day, then inserts or updates, logs the change,
''' sets m_blnUpdateFlag and closes. Every query goes through the shared sqlstr and mds.
''' </summary>
Public Class frmCheckInEditPriceEdit

    '是否更新价格
    Public m_blnUpdateFlag As Boolean

    '是否是新增数据
    Public m_blnIsNewFlag As Boolean

    ''' <summary>
    ''' Key of the order room line: it is ListNo in TR_Order_Room_List and BListNo in the price
    ''' list. It is concatenated unquoted into SQL, so it must be numeric text; Load turns a blank
    ''' value into "0".
    ''' </summary>
    Public m_strBListNo As String
    ''' <summary>
    ''' Key of the price entry being edited; it is read only when m_blnIsNewFlag is False.
    ''' </summary>
    Public m_strListNo As String

    '入住日
    Dim m_datCheckInDay As Date
    '房号
    Dim m_strRoomNo As String
    '房型
    Dim m_strRoomType As String
    '最高价
    Dim m_fltTopPrice As Double
    '房价
    Dim m_fltRoomPrice As Double
    '是否自动刷新
    Dim m_blnAutoRefresh As Boolean = True
    '订单号
    Dim m_strOrderNo As String
    '价格政策
    Dim m_strRateName As String
    '原值
    Dim m_fltOldRoomPrice As Double
    ''' <summary>
    ''' Set together with m_fltOldRoomPrice after loading finishes, so the edit log can record the
    ''' old date and price beside the new ones.
    ''' </summary>
    Dim m_datOldHotelDay As Date

    '是否已经执行过
    Dim m_blnHaveRunFlag As Boolean

    '最低价格
    Dim m_fltRoomLowPrice As Double
    '改价格比例（低）
    Dim m_fltRoomRatePrice1 As Double
    '改价格比例（高）
    Dim m_fltRoomRatePrice2 As Double

    '功能：根据用户及最高价、最低价、用户调价百分比获取用户调价价格范围
    Private Sub RefreshUserPriceQuanXian()
        ' Any error is swallowed and the limits keep whatever values they had reached.
        On Error GoTo L0
        ' Reset so that a room with no matching row or a null low price gives a low price of 0.
        m_fltRoomLowPrice = 0
        mdlDataBase.sqlstr = "SELECT b.Room_PriceL FROM TR_Room_Inform a,TR_Room_Type b " & _
                             "WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'" & _
                             " AND a.Room_No='" & Replace(m_strRoomNo, "'", "''") & "'"
        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("Room_PriceL")) Then m_fltRoomLowPrice = mds.Tables(0).Rows(0)("Room_PriceL")
            End If
            mds.Clear()
        End If
        ' Percent limits of the top price, e.g. top 300 with rates 80 and 120 gives 240 and 360;
        ' Math.Round rounds halves to even.
        m_fltRoomRatePrice1 = Math.Round(m_fltTopPrice * main_ParamList.m_fltRoomRate1 * 0.01)
        m_fltRoomRatePrice2 = Math.Round(m_fltTopPrice * main_ParamList.m_fltRoomRate2 * 0.01)
        ' With men_bar348 the floor drops to the room's low price if that is lower; without it the
        ' floor rises to the low price if that is higher. E.g. percent floor 240: low 200 gives
        ' 200 with permission and stays 240 without; low 260 stays 240 with permission and becomes
        ' 260 without. m_fltRoomRatePrice2 is only shown in messages.
        If GetUserLimits("men_bar348") = True Then
            '是否小于用户最低价格
            If m_fltRoomLowPrice < m_fltRoomRatePrice1 Then
                m_fltRoomRatePrice1 = m_fltRoomLowPrice
                Exit Sub
            End If
        Else
            If m_fltRoomLowPrice > m_fltRoomRatePrice1 Then
                m_fltRoomRatePrice1 = m_fltRoomLowPrice
                Exit Sub
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub


    '只处理取消
    Private Sub frmCheckInEditPriceEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo L0
        ' Escape closes and F1 saves, each only when its button is enabled, so key presses obey
        ' the same permission and executed-state checks as the buttons.
        If e.KeyCode = Keys.Escape Then
            '不用判断，已经判断
            If Button2.Enabled = True Then Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Button1_Click(sender, e)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub frmCheckInEditPriceEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        ' Blank keys become "0" so the unquoted numeric WHERE clauses stay well formed.
        If Trim(m_strBListNo) = "" Then m_strBListNo = "0"
        If Trim(m_strListNo) = "" Then m_strListNo = "0"
        Label5.Text = "未执行"
        ' Order matters: InitControlBill fills the room number, top price and check-in day, which
        ' RefreshUserPriceQuanXian and the date handler need. InitRoomPriceItem then overwrites
        ' the date and price for an edit and sets m_blnHaveRunFlag.
        InitControlBill()
        '根据用户及最高价、最低价、用户调价百分比获取用户调价调价范围m_fltRoomRatePrice1-m_fltRoomRatePrice2
        RefreshUserPriceQuanXian()
        InitRoomPriceItem()

        ' The snapshot is taken after both init steps, so it holds the values as loaded.
        m_fltOldRoomPrice = main_ParamList.StringToDouble(TextBox2.Text)
        m_datOldHotelDay = DateTime1.Value

        If GetUserLimits("men_bar395") = False Then Button1.Enabled = False Else Button1.Enabled = True
        If GetUserLimits("men_bar344") = False Then TextBox2.Enabled = False Else TextBox2.Enabled = True
        If GetUserLimits("men_bar346") = False Then ButtonX1.Enabled = False Else ButtonX1.Enabled = True
        If GetUserLimits("men_bar345") = False Then ButtonX2.Enabled = False Else ButtonX2.Enabled = True

        ' Comes after the permission checks so an executed entry stays locked even for users
        ' allowed to save.
        If m_blnHaveRunFlag = True Then
            Button1.Enabled = False
            Label5.Text = "已执行"
        End If
        ' m_blnAutoRefresh stays True during loading, so date changes made by the init steps skip
        ' clamping. Clearing it here turns clamping on for user changes.
        m_blnAutoRefresh = False
        ' Cleared so that closing without a successful save tells the caller nothing changed.
        m_blnUpdateFlag = False
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        '进行价格校验，
        Dim l_fltRoomPrice As Double '价格
        l_fltRoomPrice = main_ParamList.StringToDouble(TextBox2.Text)
        ' Only the lower limit is enforced; prices above m_fltRoomRatePrice2 pass.
        If l_fltRoomPrice < m_fltRoomRatePrice1 Then
            ShowTostMessage(Me, "您没有此价格的权限,价格权限:" & Trim(m_fltRoomRatePrice1.ToString) & "至" & Trim(m_fltRoomRatePrice2.ToString), 3000, True)
            If TextBox2.Enabled = True Then TextBox2.Focus()
            Exit Sub
        Else
            ' The flag is set and the form closes only when the write succeeds; a duplicate day or
            ' failed SQL leaves the form open.
            If SaveRoomPriceItem() = True Then
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub InitRoomPriceItem()
        On Error GoTo L0
        Dim l_datHotelDay As Date
        Dim l_fltRoomPrice As Double

        '是否已经执行过
        m_blnHaveRunFlag = False
        ' A new entry keeps the order line's price and the check-in+1 date set by InitControlBill.
        If m_blnIsNewFlag = True Then Exit Sub

        ' If no row is found, the price box shows 0.
        l_fltRoomPrice = 0
        sqlstr = "SELECT HotelDay,RoomPrice,UsedFlag FROM TR_Order_RoomPrice_List " & _
                 "WHERE ListNo=" & Trim(m_strListNo)
        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("HotelDay")) Then
                    l_datHotelDay = mds.Tables(0).Rows(0)("HotelDay")
                    DateTime1.Value = l_datHotelDay
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("RoomPrice")) Then l_fltRoomPrice = mds.Tables(0).Rows(0)("RoomPrice")
                If Not IsDBNull(mds.Tables(0).Rows(0)("UsedFlag")) Then
                    ' A UsedFlag above 0 marks the entry as already executed.
                    If mds.Tables(0).Rows(0)("UsedFlag") > 0 Then
                        m_blnHaveRunFlag = True
                    End If
                End If
            End If
            mds.Clear()
        End If

        TextBox2.Text = Trim(l_fltRoomPrice.ToString)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub InitControlBill()
        On Error GoTo L0
        ' Defaults used when the order line row or a column is missing.
        m_datCheckInDay = Now
        m_strRoomNo = ""
        m_strRoomType = ""
        m_fltTopPrice = 0
        m_fltRoomPrice = 0
        m_strOrderNo = ""
        m_strRateName = ""
        sqlstr = "SELECT Order_No,SelectRoomTime,Room_No,Room_Type,Room_Price,RoomPrice,RateName FROM TR_Order_Room_List " & _
                 "WHERE ListNo=" & Trim(m_strBListNo)
        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("SelectRoomTime")) Then m_datCheckInDay = mds.Tables(0).Rows(0)("SelectRoomTime")
                ' Business-day rule: a selection time whose hour is before the morning end hour
                ' belongs to the previous date. E.g. with a morning end of 6:00, 03:30 maps to the
                ' day before and 14:00 to the same date. Only hours are compared.
                If m_datCheckInDay.Hour < main_ParamList.m_datMorningEndTime.Hour Then
                    ' Formatting and parsing back drops the time, leaving midnight of the business
                    ' day.
                    m_datCheckInDay = CDate(m_datCheckInDay.ToString("yyyy-MM-dd")).AddDays(-1)
                Else
                    m_datCheckInDay = CDate(m_datCheckInDay.ToString("yyyy-MM-dd"))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("Room_No")) Then m_strRoomNo = Trim(mds.Tables(0).Rows(0)("Room_No"))
                If Not IsDBNull(mds.Tables(0).Rows(0)("Room_Type")) Then m_strRoomType = Trim(mds.Tables(0).Rows(0)("Room_Type"))
                ' Room_Price is shown as the rack price and used as the top price for the limits;
                ' RoomPrice is the line's current price.
                If Not IsDBNull(mds.Tables(0).Rows(0)("Room_Price")) Then m_fltTopPrice = mds.Tables(0).Rows(0)("Room_Price")
                If Not IsDBNull(mds.Tables(0).Rows(0)("RoomPrice")) Then m_fltRoomPrice = mds.Tables(0).Rows(0)("RoomPrice")
                If Not IsDBNull(mds.Tables(0).Rows(0)("Order_No")) Then m_strOrderNo = Trim(mds.Tables(0).Rows(0)("Order_No"))
                If Not IsDBNull(mds.Tables(0).Rows(0)("RateName")) Then m_strRateName = Trim(mds.Tables(0).Rows(0)("RateName"))
            End If
            mds.Clear()
        End If

        TextBox1.Text = Trim(m_strRoomNo)
        TextBox2.Text = Trim(m_fltRoomPrice.ToString)
        TextBox3.Text = Trim(m_strRoomType)
        TextBox5.Text = "门市价：" & Trim(m_fltTopPrice.ToString)
        ' The default entry date is the day after check-in. Setting it raises
        ' DateTime1_TextChanged, which fills the weekday and day labels.
        DateTime1.Value = m_datCheckInDay.AddDays(1)
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Function GetDayOfWeekDay(ByVal p_datDay As Date) As String
        On Error GoTo L0
        Dim m_i As Integer

        GetDayOfWeekDay = ""
        ' With Sunday as the first day, DatePart returns 1 for Sunday through 7 for Saturday; on
        ' error the result stays "".
        m_i = DatePart(DateInterval.Weekday, p_datDay, FirstDayOfWeek.Sunday)
        Select Case m_i
            Case 1
                GetDayOfWeekDay = "周日"
            Case 2
                GetDayOfWeekDay = "周一"
            Case 3
                GetDayOfWeekDay = "周二"
            Case 4
                GetDayOfWeekDay = "周三"
            Case 5
                GetDayOfWeekDay = "周四"
            Case 6
                GetDayOfWeekDay = "周五"
            Case 7
                GetDayOfWeekDay = "周六"
        End Select
        Exit Function
L0:
        Err.Clear()
    End Function

    Private Sub DateTime1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.TextChanged
        On Error GoTo L0
        Dim l_intSubDay As Integer
        ' The flag is raised while the value is reassigned, so the nested TextChanged this causes
        ' skips clamping. During Load the flag is already True, so no clamping happens then.
        If m_blnAutoRefresh = False Then
            m_blnAutoRefresh = True
            ' The entry date must be later than the check-in day; an earlier or equal date is
            ' forced to check-in+1.
            If DateTime1.Value <= m_datCheckInDay Then
                DateTime1.Value = m_datCheckInDay.AddDays(1)
            End If
            m_blnAutoRefresh = False
        End If

        TextBoxX1.Text = GetDayOfWeekDay(DateTime1.Value)
        ' Check-in day counts as day 1, e.g. check-in on the 10th and picked date the 12th gives
        ' DateDiff 2 + 1 = 第 3 天.
        l_intSubDay = DateDiff(DateInterval.Day, m_datCheckInDay, DateTime1.Value) + 1
        TextBox4.Text = "第 " & Trim(l_intSubDay.ToString) & " 天"
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButTime1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTime1.Click
        ' There is no upper bound when stepping forward.
        DateTime1.Value = DateTime1.Value.AddDays(1)
    End Sub

    Private Sub ButTime2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButTime2.Click
        On Error GoTo L0
        Dim l_datMyDay As Date
        ' Stepping back stops at check-in+1, the same lower bound the date handler enforces.
        l_datMyDay = m_datCheckInDay.AddDays(1)
        If DateTime1.Value > l_datMyDay Then
            DateTime1.Value = DateTime1.Value.AddDays(-1)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Function SaveRoomPriceItem() As Boolean
        On Error GoTo L0
        Dim l_datHotelDay As Date
        '价格
        Dim l_fltPrice As Double
        '0 不存在，>0,存在
        Dim l_intRecordCount As Integer
        ' Returns False on a duplicate day, a failed SQL command or any error.
        SaveRoomPriceItem = False

        l_intRecordCount = 0
        l_fltPrice = main_ParamList.StringToDouble(TextBox2.Text)
        l_datHotelDay = DateTime1.Value
        ' Both branches count the rows of this order line on the chosen date, refuse a duplicate,
        ' and otherwise write the row and log it.
        If m_blnIsNewFlag = True Then
            '新增
            '第一步：检测是否已经存在同一天
            sqlstr = "SELECT Count(ListNo)AS MyCount " & _
                     " FROM TR_Order_RoomPrice_List " & _
                     "WHERE BListNo=" & m_strBListNo & " AND HotelDay='" & l_datHotelDay.ToString("yyyy-MM-dd") & "'"
            If (Not mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If (Not mds Is Nothing) Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("MyCount")) Then l_intRecordCount = mds.Tables(0).Rows(0)("MyCount")
                End If
                mds.Clear()
            End If
            If l_intRecordCount > 0 Then
                MsgBox("已经存在日期为 " & l_datHotelDay.ToString("yyyy-MM-dd") & " 的价格方案," & vbCrLf & vbCrLf & "同一天不能重复设置价格方案！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            Else
                ' TradeTime comes from the database server clock, and UserName is the current user
                ' with quotes doubled.
                sqlstr = "INSERT INTO TR_Order_RoomPrice_List(BListNo,TradeTime,UserName,HotelDay,RoomPrice) " & _
                         "VALUES(" & m_strBListNo & ",GETDATE(),'" & Replace(main_ParamList.m_strUserName, "'", "''") & "','" & l_datHotelDay.ToString("yyyy-MM-dd") & "'," & Trim(l_fltPrice.ToString) & ")"
                If RunCommSql(sqlstr, True, False, False) = True Then
                    WriteUsedInform("修改住房价格方案,单号:" & m_strOrderNo & ",房号:" & m_strRoomNo & ",日期:" & l_datHotelDay.ToString("yyyy-MM-dd") & ",价格:" & Trim(l_fltPrice.ToString))
                    SaveRoomPriceItem = True
                End If
            End If
        Else
            '修改
            '第一步：检测是否已经存在同一天
            sqlstr = "SELECT Count(ListNo)AS MyCount " & _
                     " FROM TR_Order_RoomPrice_List " & _
                     "WHERE ListNo<>" & m_strListNo & " AND BListNo=" & m_strBListNo & " AND HotelDay='" & l_datHotelDay.ToString("yyyy-MM-dd") & "'"
            If (Not mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If (Not mds Is Nothing) Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("MyCount")) Then l_intRecordCount = mds.Tables(0).Rows(0)("MyCount")
                End If
                mds.Clear()
            End If
            ' The count leaves out the entry's own ListNo, so saving an edit with its date
            ' unchanged is not taken as a duplicate.
            If l_intRecordCount > 0 Then
                MsgBox("已经存在日期为 " & l_datHotelDay.ToString("yyyy-MM-dd") & " 的价格方案," & vbCrLf & vbCrLf & "同一天不能重复设置价格方案！", MsgBoxStyle.Exclamation, "提示")
                Exit Function
            Else
                sqlstr = "UPDATE TR_Order_RoomPrice_List SET HotelDay='" & l_datHotelDay.ToString("yyyy-MM-dd") & "',RoomPrice=" & Trim(l_fltPrice.ToString) & " WHERE ListNo=" & m_strListNo
                If RunCommSql(sqlstr, True, False, False) = True Then
                    ' The log uses the load-time snapshot to record old and new values together.
                    WriteUsedInform("修改住房价格方案,单号:" & m_strOrderNo & ",房号:" & m_strRoomNo & ",日期由" & m_datOldHotelDay.ToString("yyyy-MM-dd") & "改为" & l_datHotelDay.ToString("yyyy-MM-dd") & ",价格由" & Trim(m_fltOldRoomPrice.ToString) & "改为" & Trim(l_fltPrice.ToString))
                    SaveRoomPriceItem = True
                End If
            End If
        End If
        Exit Function
L0:
        Err.Clear()
    End Function

    '功能：获取价格方案
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo L0
        '价格
        Dim l_fltCasePrice As Double
        l_fltCasePrice = 0
        ' Asks the server-side function for the rate plan price of this chain, rate name and room
        ' type on the chosen date.
        sqlstr = "SELECT dbo.TR_GetRateDayRoomPrice('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Replace(m_strRateName, "'", "''") & "','" & Replace(Trim(m_strRoomType), "'", "''") & "','" & DateTime1.Value.ToString("yyyy-MM-dd") & "') AS CasePrice"
        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("CasePrice")) Then l_fltCasePrice = mds.Tables(0).Rows(0)("CasePrice")
            End If
            mds.Clear()
        End If
        ' A null, zero or negative result counts as no plan, and the price box is left unchanged.
        If l_fltCasePrice > 0 Then
            TextBox2.Text = Trim(l_fltCasePrice.ToString)
            ShowTostMessage(Me, "获取价格方案成功！", 1000, True)
        Else
            ShowTostMessage(Me, "当日无价格方案！", 1000, True)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        Dim l_frmRoomRate As frmRoomRateSelList
        Dim l_strRateName As String
        l_strRateName = ""
        l_frmRoomRate = New frmRoomRateSelList
        ' The selector opens filtered to this room type. Its price replaces the box only when it
        ' reports a selection, and the floor check still applies on save.
        l_frmRoomRate.m_strDefRoomType = Trim(m_strRoomType)
        l_frmRoomRate.ShowDialog(Me)
        If l_frmRoomRate.m_blnUpdateFlag = True Then
            l_strRateName = Trim(l_frmRoomRate.m_strSelCustomType)
            '折扣类型
            TextBox2.Text = Trim(l_frmRoomRate.m_fltSelRatePrice.ToString)
        End If
        ' Forms shown with ShowDialog are not disposed when closed, so each child is disposed
        ' here.
        l_frmRoomRate.Dispose()
        l_frmRoomRate = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo L0
        Dim l_frmRoomPriceSet As frmRoomPriceSet
        l_frmRoomPriceSet = New frmRoomPriceSet
        ' The child gets the order line key and the non-booking flag. Its remarks are logged as
        ' soon as it returns a price, before this entry is saved.
        l_frmRoomPriceSet.m_strBListNo = m_strBListNo
        l_frmRoomPriceSet.m_blnIsBookFlag = False
        l_frmRoomPriceSet.m_strRoomType = Trim(m_strRoomType)

        l_frmRoomPriceSet.ShowDialog(Me)
        If l_frmRoomPriceSet.m_blnUpdateFlag = True Then
            Dim m_fltNewPrice As Double
            m_fltNewPrice = l_frmRoomPriceSet.m_fltNewPrice
            TextBox2.Text = Trim(l_frmRoomPriceSet.m_fltNewPrice.ToString)
            WriteUsedInform("住房价格方案,权限改价:" & l_frmRoomPriceSet.m_strRemarks)
        End If
        l_frmRoomPriceSet.Dispose()
        l_frmRoomPriceSet = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
