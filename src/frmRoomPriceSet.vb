Imports DevComponents.DotNetBar
''' <summary>
''' Dialog in which a staff member authorises a new room price for a booking or a stay. The caller
''' sets the input fields, shows the form, and reads m_fltNewPrice and m_strRemarks only when
''' m_blnUpdateFlag comes back True.
''' </summary>
Public Class frmRoomPriceSet
    ''' <summary>
    ''' Result flag for the caller. Load resets it to False, and within this form only Button1_Click
    ''' or ButtonX1_Click set it True, just before closing, once a price has been accepted.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    Public m_strUserNo As String
    Public m_strUserName As String
    ''' <summary>
    ''' Cache of selectable, unlocked users loaded by RefreshUser. JudgeByUser searches it first, so
    ''' it must be filled before a login is attempted, and the Disposed handler releases it.
    ''' </summary>
    Dim m_mds As New DataSet
    ''' <summary>
    ''' Accepted price handed back to the caller; it is written only together with m_blnUpdateFlag =
    ''' True.
    ''' </summary>
    Public m_fltNewPrice As Double
    ''' <summary>
    ''' True for a booking, False for an occupied room. Only the False case runs the check-in date
    ''' checks in Button1_Click, and the value also picks the prefix of m_strRemarks.
    ''' </summary>
    Public m_blnIsBookFlag As Boolean
    ''' <summary>
    ''' Room list number used to look up the check-in time. Load turns a blank value into "0", which
    ''' skips the date-based permission checks.
    ''' </summary>
    Public m_strBListNo As String
    Public m_strRoomType As String
    Public m_strRemarks As String
    ''' <summary>
    ''' Group, user number and name of the user who passed JudgeByUser. They are reset to "0" and
    ''' empty at the start of each attempt, so a failed login never leaves an earlier user's group
    ''' in place.
    ''' </summary>
    Private m_strSelGroupNo As String
    Private m_strSelUserNo As String
    Private m_strSelUserName As String
    ''' <summary>
    ''' Cancel closes the form without touching m_blnUpdateFlag, so the caller sees no change.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Accepts a price typed by a user who logs in on this form. The checks run in order: login,
    ''' permission flags, date rules for stays, the room type floor, then the group's discount
    ''' range. Each failed step shows a toast and leaves the form open.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to err_err, which clears it silently, so a failure here just
        ' leaves the form open with no result.
        On Error GoTo err_err
        Dim fltPrice As Double
        Dim intResult As MsgBoxResult
        Dim strSelGroupNo As String
        Dim strSelUserNo As String
        Dim strSelUserName As String
        Dim blnShowPriceJurisdictionFlag As Boolean = False
        Dim blnShowLastDatePriceJurisdiction As Boolean = False
        Dim blnPriceHuoLow As Boolean = False
        Dim blnShowRemarksJurisdiction As Boolean = False
        Dim intModul_Code As Integer
        Dim blnUseFlag As Boolean
        Dim strModul_Name As String
        Dim i As Integer
        If Trim(TextBox2.Text).Length = 0 Then
            TextBox2.Focus()
            ShowTostMessage(Me, "请输入房价！", 1000, True)
            Exit Sub
        End If
        ' JudgeByUser shows its own message boxes on failure, so nothing more is shown when it
        ' returns False.
        If JudgeByUser() = True Then
            strSelGroupNo = m_strSelGroupNo
            strSelUserNo = m_strSelUserNo
            strSelUserName = m_strSelUserName
            fltPrice = main_ParamList.StringToDouble(TextBox2.Text)
            '检查该员工的权限
            'men_bar344	允许修改房价
            'men_bar349	允许修改隔天住客房价
            'men_bar347	允许修改隔天后住客房价
            blnShowPriceJurisdictionFlag = False
            blnShowLastDatePriceJurisdiction = False
            blnShowRemarksJurisdiction = False
            blnPriceHuoLow = False
            ' Reads the three price permissions for the logged-in group. A module with no row
            ' keeps its flag False, and if a module appears twice the last row read wins.
            sqlstr = "SELECT Modul_Name,Use_Flag FROM Sys_Group_Quanxian WHERE Group_No=" & m_strSelGroupNo & " AND (Modul_Name='men_bar344' OR Modul_Name='men_bar349' OR Modul_Name='men_bar347')"
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        For i = 0 To mds.Tables(0).Rows.Count - 1 '遍历每条记录
                            If IsDBNull(mds.Tables(0).Rows(i)("Modul_Name")) = False Then
                                strModul_Name = Trim(mds.Tables(0).Rows(i)("Modul_Name"))
                            Else
                                strModul_Name = ""
                            End If
                            blnUseFlag = False
                            If IsDBNull(mds.Tables(0).Rows(i)("Use_Flag")) = False Then
                                ' Any Use_Flag above zero counts as granted; zero, negative or
                                ' null leave the permission off.
                                If mds.Tables(0).Rows(i)("Use_Flag") > 0 Then
                                    blnUseFlag = True
                                End If
                            End If
                            If strModul_Name = "men_bar344" Then '允许修改房价
                                blnShowPriceJurisdictionFlag = blnUseFlag
                            ElseIf strModul_Name = "men_bar349" Then '允许修改隔天住客房价
                                blnShowLastDatePriceJurisdiction = blnUseFlag
                            ElseIf strModul_Name = "men_bar347" Then '允许修改隔天后住客房价
                                blnPriceHuoLow = blnUseFlag
                            End If
                        Next
                    End If
                End If
                mds.Clear()
            End If
            ' men_bar344 is the gate for every price change typed here; without it none of the
            ' later checks are reached.
            If blnShowPriceJurisdictionFlag = False Then
                ShowTostMessage(Me, "对不起,您没有输入房价的权限！", 3000, True)
                Exit Sub
            End If
            Dim dtmCheckInTime As Date
            Dim dtmNowDate As Date
            If m_blnIsBookFlag = False Then
                Dim dtmLastModifyTime As Date
                ' Local time is only a fallback. When the query returns a row, the server time
                ' replaces it, so the day comparison does not depend on the workstation clock.
                dtmNowDate = Now()
                dtmLastModifyTime = dtmNowDate
                ' Returns the time the room was taken plus the server clock. If no row is found,
                ' both values stay at the local now, so the elapsed time is zero and no date rule
                ' blocks.
                sqlstr = "SELECT a.SelectRoomTime,GETDATE() AS ServerTime FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.ListNo=" & Trim(m_strBListNo)
                If mds IsNot Nothing Then
                    mds.Clear()
                End If
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0)("SelectRoomTime")) = False Then
                                dtmLastModifyTime = mds.Tables(0).Rows(0)("SelectRoomTime")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(0)("ServerTime")) = False Then
                                dtmNowDate = mds.Tables(0).Rows(0)("ServerTime")
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                dtmCheckInTime = dtmLastModifyTime
                ' List number "0" (set in Load for a blank input) means there is no stay to check,
                ' so both date rules are skipped.
                If m_strBListNo <> "0" Then
                    ' A check-in on a different calendar day from the server date needs
                    ' men_bar349. For example, check-in at 23:50 and server time 00:10 the next
                    ' day already counts as a different day.
                    If dtmCheckInTime.Date <> dtmNowDate.Date Then
                        If blnShowLastDatePriceJurisdiction = False Then
                            ShowTostMessage(Me, "对不起,您没有更改隔天房价的权限！", 3500, True)
                            Exit Sub
                        End If
                    Else
                        ' Same-day stays need men_bar347 once the minutes since check-in exceed
                        ' m_intTempTimeSitedMinute. With check-in 10:00, server time 10:45 and a
                        ' limit of 30, 45 > 30, so the flag is required; at 10:20 no extra right
                        ' is needed. DateDiff counts minute boundaries crossed, not full elapsed
                        ' minutes.
                        If DateDiff(DateInterval.Minute, dtmCheckInTime, dtmNowDate) > main_ParamList.m_intTempTimeSitedMinute Then '分钟以上
                            If blnPriceHuoLow = False Then
                                ShowTostMessage(Me, "对不起,您没有更改住房价格的权限！", 3500, True)
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            End If
            Dim Discount_One As Double
            Dim Discount_Two As Double
            Dim fltRoomPrice As Double
            Dim fltRoomPriceL As Double
            Dim fltY As Double
            Discount_One = 0
            Discount_Two = 0
            fltY = 0
            fltRoomPriceL = 0
            fltRoomPrice = 0
            ' Room_Price is the list price used as the base for the group's percentage range, and
            ' Room_PriceL is an absolute floor. A room type with no row leaves both at 0, so the
            ' floor blocks no non-negative price and both range bounds become 0.
            sqlstr = "SELECT Room_Price,Room_PriceL FROM TR_Room_Type WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND Room_Type='" & Trim(m_strRoomType) & "'"
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("Room_Price")) = False Then
                            fltRoomPrice = mds.Tables(0).Rows(0)("Room_Price")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("Room_PriceL")) = False Then
                            fltRoomPriceL = mds.Tables(0).Rows(0)("Room_PriceL")
                        End If
                    End If
                End If
                mds.Clear()
            End If
            ' RoomRate1 and RoomRate2 are the lower and upper percentages of the list price that
            ' this user's group may charge; missing values stay 0.
            sqlstr = "SELECT RoomRate1,RoomRate2 FROM User_Group WHERE Group_No=" & Trim(strSelGroupNo)
            If mds IsNot Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("RoomRate1")) = False Then
                            Discount_One = mds.Tables(0).Rows(0)("RoomRate1")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("RoomRate2")) = False Then
                            Discount_Two = mds.Tables(0).Rows(0)("RoomRate2")
                        End If
                    End If
                End If
                mds.Clear()
            End If
            ' Converts the percentages to prices: RoomRate1 80, RoomRate2 120 and Room_Price 300
            ' give 240 and 360. Math.Round rounds halves to the even neighbour by default, so 85%
            ' of 299 (254.15) gives 254, and a bound of 254.5 would also give 254.
            Discount_One = Math.Round(Discount_One * 0.01 * fltRoomPrice)
            Discount_Two = Math.Round(Discount_Two * 0.01 * fltRoomPrice)
            ' The floor is checked before the group range, so a price below Room_PriceL gets the
            ' minimum-price message even when it also lies outside the range.
            If fltPrice < fltRoomPriceL Then
                ShowTostMessage(Me, "对不起,您没有最低房价的权限！", 3500, True)
                Exit Sub
            End If
            ' Both bounds are inclusive: with the 240–360 range above, 240 and 360 pass while 239
            ' or 361 are refused. If RoomRate2 is 0 the upper bound is 0, and any positive price
            ' is refused.
            If fltPrice < Discount_One Or fltPrice > Discount_Two Then
                ShowTostMessage(Me, "对不起,您没有此房价的权限！", 3500, True)
                Exit Sub
            End If
            m_fltNewPrice = fltPrice
            If m_blnIsBookFlag = True Then
                ' The remark records the new price and the name of the user who authorised it; the
                ' prefix tells a booking from a stay.
                m_strRemarks = "预订,新房价:" & Trim(fltPrice.ToString) & ",权限:" & Trim(m_strSelUserName)
            Else
                m_strRemarks = "住房,新房价:" & Trim(fltPrice.ToString) & ",权限:" & Trim(m_strSelUserName)
            End If
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Releases the user cache when the form is destroyed. Errors, such as m_mds already being
    ''' Nothing, are swallowed.
    ''' </summary>
    Private Sub frmRoomPriceSet_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        On Error GoTo err_err
        If Not (m_mds Is Nothing) Then
            m_mds.Clear()
        End If
        m_mds.Dispose()
        m_mds = Nothing
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' F1 acts as the confirm button and Escape as cancel, but only while the matching button is
    ''' enabled.
    ''' </summary>
    Private Sub frmRoomPriceSet_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_err
        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The list number is normalised before anything reads it, and the user lists are filled so
    ''' that JudgeByUser has its cache ready.
    ''' </summary>
    Private Sub frmRoomPriceSet_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If Trim(m_strBListNo) = "" Then
            m_strBListNo = "0"
        End If
        m_strRemarks = ""
        RefreshUser()
        m_blnUpdateFlag = False
    End Sub
    ''' <summary>
    ''' Fills ComboBox2 with user names and ComboBox3 with the matching user numbers. Both lists
    ''' stay index-aligned so JudgeByUser can map a selected name to its number.
    ''' </summary>
    Private Sub RefreshUser()
        On Error GoTo err_err
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ' Both lists start with an empty entry at index 0, which keeps the name and number indexes
        ' in step.
        ComboBox2.Items.Add("")
        ComboBox3.Items.Add("")
        ' The first half returns users whose group belongs to the local chain or to all chains.
        ' The second half adds users whose group is tied to the local chain through
        ' User_Group_Chain, reporting the linked chain as Chain_No. Both halves skip users whose
        ' LockTime is still in the future.
        sqlstr = "Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b"
        sqlstr = sqlstr & " WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Trim(main_ParamList.m_strLocalChainNo) & "' Or b.Chain_No='<所有>')"
        sqlstr = sqlstr & " And (a.LockTime<GetDate() Or a.LockTime Is Null)"
        sqlstr = sqlstr & " UNION Select a.*,c.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b,User_Group_Chain c"
        sqlstr = sqlstr & " WHERE a.Group_No=b.Group_No AND a.Group_No=c.Group_No And b.Chain_No<>'" & Trim(main_ParamList.m_strLocalChainNo) & "' AND c.Chain_No='" & Trim(main_ParamList.m_strLocalChainNo) & "'"
        sqlstr = sqlstr & " And (a.LockTime<GetDate() Or a.LockTime Is Null) ORDER BY Use_Name ASC"
        If Not (m_mds Is Nothing) Then
            m_mds.Clear()
        End If
        m_mds = GetDateSet(sqlstr, True, False)
        Dim i As Long
        Dim intRowI As Long
        Dim intRowTotal As Long
        If Not m_mds Is Nothing Then
            If m_mds.Tables.Count > 0 Then
                intRowI = m_mds.Tables(0).Rows.Count
                intRowTotal = intRowI
                If intRowI > 0 Then
                    intRowI = intRowI - 1
                    For i = 0 To intRowI
                        ' A row with a null Use_No is skipped in both lists, and a null name gets
                        ' an empty entry, so names and numbers stay paired.
                        If IsDBNull(m_mds.Tables(0).Rows(i)("Use_No")) = False Then
                            ComboBox3.Items.Add(Trim(m_mds.Tables(0).Rows(i)("Use_No").ToString))
                            If IsDBNull(m_mds.Tables(0).Rows(i)("Use_Name")) = False Then
                                ComboBox2.Items.Add(Trim(m_mds.Tables(0).Rows(i)("Use_Name").ToString))
                            Else
                                ComboBox2.Items.Add("")
                            End If
                        End If
                    Next
                End If
            End If
        End If
        ' Preselects the configured default user name. The number list is left blank because
        ' JudgeByUser reads it by index, not by its text.
        ComboBox2.Text = Trim(main_ParamList.m_strUserDefUserName)
        ComboBox3.Text = ""
        ComboBox2.Enabled = True
        ComboBox2.Focus()
        Exit Sub
err_err:
        ComboBox2.Enabled = True
        ComboBox2.Focus()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Checks the user named in ComboBox2 against the password in TextBox1. It returns True only on
    ''' success, and only then fills m_strSelGroupNo, m_strSelUserNo and m_strSelUserName for
    ''' Button1_Click.
    ''' </summary>
    Private Function JudgeByUser() As Boolean
        On Error GoTo err_err
        Dim blnSelected As Boolean
        Dim Sql As String
        Dim dtmDateServer As Date
        Dim i As Long
        Dim intRowI As Long
        Dim intRowTotal As Long
        Dim intSelectRow As Long
        Dim strHostPassword As String
        Dim strTempPassword As String
        Dim strUserNameNoChain As String
        Dim strSelectUserNo As String
        Dim strSelectUserName As String
        Dim strHostChainNo As String
        Dim strSelectUserChain As String
        Dim strComboBox As String
        Dim strSelectComboBox As String
        JudgeByUser = False
        intSelectRow = -1
        m_strSelGroupNo = "0"
        m_strSelUserNo = ""
        m_strSelUserName = ""
        strSelectUserName = Trim(ComboBox2.Text)
        If ComboBox2.SelectedIndex >= 0 Then
            strSelectComboBox = Trim(ComboBox2.SelectedItem.ToString)
        Else
            strSelectComboBox = ""
        End If
        ' If the typed text equals the selected item, the user chose from the list, so the number
        ' comes from the same index in ComboBox3. Otherwise the typed text is kept and later
        ' matched against both user number and user name. Blank text ends the check with False.
        If strSelectUserName = strSelectComboBox Then
            If strSelectUserName = "" Then
                Exit Function
            Else
                strSelectUserNo = Trim(ComboBox3.Items(ComboBox2.SelectedIndex).ToString)
            End If
        Else
            If strSelectUserName = "" Then
                Exit Function
            Else
                strSelectUserNo = strSelectUserName
            End If
        End If

        ' Stored passwords are kept in the encoded form that CipherString produces, so the typed
        ' password is encoded the same way before comparing.
        strTempPassword = CipherString(TextBox1.Text) '将输入的密码加密，再进行检索匹配

        ' Looks for the user number in the cached list first; only the first matching row is used.
        If Not m_mds Is Nothing Then
            If m_mds.Tables.Count > 0 Then
                intRowTotal = m_mds.Tables(0).Rows.Count
                If intRowTotal > 0 Then
                    intRowI = intRowTotal - 1
                    For i = 0 To intRowI
                        If IsDBNull(m_mds.Tables(0).Rows(i)("Use_No")) = False Then
                            If Trim(m_mds.Tables(0).Rows(i)("Use_No").ToString) = strSelectUserNo Then
                                intSelectRow = i
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        End If

        If intSelectRow >= 0 Then
            If IsDBNull(m_mds.Tables(0).Rows(intSelectRow)("Chain_No")) = False Then
                strSelectUserChain = Trim(m_mds.Tables(0).Rows(intSelectRow)("Chain_No"))
            Else
                strSelectUserChain = ""
            End If
            ' A cached user must belong to all chains or to the current chain. A match on another
            ' chain fails even with the right password.
            If strSelectUserChain <> "<所有>" And strSelectUserChain <> Trim(main_ParamList.m_strCurrentChainNo) Then
                MsgBox("对不起,登录失败！" & vbCrLf & vbCrLf & "您没有使用本分店的管理权限！", MsgBoxStyle.Exclamation, "登录失败")
                Exit Function
            End If
            If IsDBNull(m_mds.Tables(0).Rows(intSelectRow)("User_Password")) = False Then
                strHostPassword = Trim(m_mds.Tables(0).Rows(intSelectRow)("User_Password"))
            Else
                strHostPassword = ""
            End If
            ' A disabled password box means the employee card path in Button3_Click filled in the
            ' user, so no password comparison is made.
            If strTempPassword = strHostPassword Or TextBox1.Enabled = False Then
                m_strSelGroupNo = Trim(m_mds.Tables(0).Rows(intSelectRow)("Group_No").ToString)
                m_strSelUserNo = strSelectUserNo
                m_strSelUserName = Trim(m_mds.Tables(0).Rows(intSelectRow)("Use_Name"))
                JudgeByUser = True
            Else
                MsgBox("密码错误,请确认输入信息是否正确！", MsgBoxStyle.Exclamation, "登录失败")
                If TextBox1.Enabled = True Then TextBox1.Focus()
                Exit Function
            End If
        Else
            ' Fallback for text that is not in the cache, for example a typed name. The query
            ' matches either column and has no lock filter, so the lock is checked below.
            blnSelected = False
            sqlstr = "Select a.Use_No,a.Use_Name,a.Group_No,a.User_Password,b.Chain_No,a.LockTime,GetDate()As SerDate,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays"
            sqlstr = sqlstr & " From User_QuanXian a,User_Group b WHERE(a.Group_No = b.Group_No)"
            sqlstr = sqlstr & " And (b.Chain_No='" & Trim(main_ParamList.m_strLocalChainNo) & "' Or b.Chain_No='<所有>')"
            sqlstr = sqlstr & " And (a.Use_No='" & Replace(Trim(strSelectUserNo), "'", "''") & "' Or a.Use_Name='" & Replace(Trim(strSelectUserNo), "'", "''") & "')"
            sqlstr = sqlstr & " UNION Select a.Use_No,a.Use_Name,a.Group_No,a.User_Password,c.Chain_No,a.LockTime,GetDate()As SerDate,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays"
            sqlstr = sqlstr & " From User_QuanXian a,User_Group b,User_Group_Chain c WHERE a.Group_No = b.Group_No AND a.Group_No=c.Group_No"
            sqlstr = sqlstr & " And (b.Chain_No<>'" & Trim(main_ParamList.m_strLocalChainNo) & "' AND b.Chain_No<>'<所有>' AND c.Chain_No='" & Trim(main_ParamList.m_strLocalChainNo) & "')"
            sqlstr = sqlstr & " And (a.Use_No='" & Replace(Trim(strSelectUserNo), "'", "''") & "' Or a.Use_Name='" & Replace(Trim(strSelectUserNo), "'", "''") & "')"
            If Not mds Is Nothing Then
                mds.Clear()
            End If
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    intRowI = mds.Tables(0).Rows.Count
                    If intRowI > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("SerDate")) = False Then
                            dtmDateServer = mds.Tables(0).Rows(0)("SerDate")
                        Else
                            dtmDateServer = Now()
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("LockTime")) = False Then
                            ' A LockTime later than the server time means the account is still
                            ' locked. Server time is used, so the local clock only matters when
                            ' SerDate is null.
                            If mds.Tables(0).Rows(0)("LockTime") > dtmDateServer Then
                                MsgBox("您的账户已锁定,24小时后方能继续使用,或至电至会员中心解锁！", MsgBoxStyle.Exclamation, "账户锁定")
                                mds.Clear()
                                Exit Function
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(0)("User_Password")) = False Then
                            strHostPassword = Trim(mds.Tables(0).Rows(0)("User_Password").ToString)
                        Else
                            strHostPassword = ""
                        End If
                        ' Only the first returned row is checked, so when a name matches several
                        ' users the first one decides.
                        If strHostPassword = strTempPassword Then
                            m_strSelGroupNo = Trim(mds.Tables(0).Rows(0)("Group_No").ToString)
                            m_strSelUserNo = Trim(mds.Tables(0).Rows(0)("Use_No"))
                            m_strSelUserName = Trim(mds.Tables(0).Rows(0)("Use_Name"))
                            blnSelected = True
                            JudgeByUser = True
                        Else
                            MsgBox("密码错误,请确认输入信息是否正确！", MsgBoxStyle.Exclamation, "登录失败")
                            ' Marking the attempt as found even on a wrong password stops the "no
                            ' such user" message from following the password error.
                            blnSelected = True
                            If TextBox1.Enabled = True Then TextBox1.Focus()
                        End If
                    End If
                End If
                mds.Clear()
            End If
            If blnSelected = False Then
                MsgBox("没有您输入的用户名和工号！", MsgBoxStyle.Exclamation, "登录失败")
            End If
        End If
        Exit Function
err_err:
        ' Any error is shown to the user and the function returns False, since the result was set
        ' False at the start and is only set True as the last step of a successful path.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        Err.Clear()
    End Function
    ''' <summary>
    ''' Enter moves from the user box to the password box, and from there to the price box.
    ''' </summary>
    Private Sub ComboBox2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ComboBox2.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox1.Focus()
        End If
    End Sub
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            TextBox2.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Employee card login: reads a card value from frmUserCard, finds the user holding that card,
    ''' fills in the login fields and submits straight away.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_err
        Dim frmTemp As frmUserCard
        Dim strCardRom As String
        ' These locals hide the public fields of the same name, so the card lookup does not change
        ' the form's m_strUserNo or m_strUserName.
        Dim m_strUserNo As String
        Dim m_strUserName As String
        Dim strUserPassword As String
        strCardRom = ""
        frmTemp = New frmUserCard
        frmTemp.ShowDialog()
        If frmTemp.m_blnUpdateFlag = True Then
            strCardRom = Trim(frmTemp.m_strUserCardRom)
        End If
        frmTemp.Dispose()
        frmTemp = Nothing
        ' A card value shorter than two characters, including a cancelled card dialog, is treated
        ' as no card.
        If strCardRom.Length < 2 Then
            Exit Sub
        End If
        m_strUserNo = ""
        m_strUserName = ""
        strUserPassword = ""
        ' Applies the same chain rules as RefreshUser but matches on CardRom; only the first row
        ' is used.
        sqlstr = "Select a.Use_No,a.Use_Name,a.User_Password From User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strLocalChainNo)
        sqlstr = sqlstr & "' Or b.Chain_No='<所有>') AND a.CardRom='" & Replace(Trim(strCardRom), "'", "''") & "'"
        sqlstr = sqlstr & " UNION Select a.Use_No,a.Use_Name,a.User_Password From User_QuanXian a,User_Group b,User_Group_Chain c"
        sqlstr = sqlstr & " WHERE a.Group_No=b.Group_No AND a.Group_No=c.Group_No And b.Chain_No<>'" & Trim(main_ParamList.m_strLocalChainNo) & "' AND c.Chain_No='"
        sqlstr = sqlstr & Trim(main_ParamList.m_strLocalChainNo) & "' AND a.CardRom='" & Replace(Trim(strCardRom), "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("Use_No")) = False Then
                        m_strUserNo = mds.Tables(0).Rows(0)("Use_No")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("Use_Name")) = False Then
                        m_strUserName = mds.Tables(0).Rows(0)("Use_Name")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("User_Password")) = False Then
                        strUserPassword = mds.Tables(0).Rows(0)("User_Password")
                    End If
                End If
            End If
            mds.Clear()
        End If
        If m_strUserNo.Length > 0 Then
            ComboBox2.Text = m_strUserName
            ComboBox3.Text = m_strUserNo
            ' The stored password is copied and the password box disabled, which makes JudgeByUser
            ' accept the user without comparing passwords.
            TextBox1.Text = strUserPassword
            TextBox1.Enabled = False
            ComboBox2.Enabled = False
            If Button1.Enabled = True Then
                ' Confirms at once, so the price must already be typed before the card is read.
                Call Button1_Click(sender, e)
            End If
        Else
            ShowTostMessage(Me, "无此员工卡信息！", 1000, True)
            TextBox1.Text = ""
            ' Restores manual entry so the user can still log in by name and password.
            ComboBox2.Enabled = True
            TextBox1.Enabled = True
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Approval route: instead of logging in, the user files a check request for the new price and
    ''' sends it for review. Once both dialogs confirm, the price is accepted with no permission,
    ''' date or range checks.
    ''' </summary>
    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_err
        Dim blnResult As Boolean
        Dim frmTemp As frmCheckItemNew
        Dim fltPrice As Double
        Dim strCheckListNo As String
        Dim strCheckListNo2 As String
        Dim strCheckListNo3 As String
        Dim frmTemp2 As frmCheckItemSend
        Dim strSelUserName As String
        Dim intResult As MsgBoxResult
        blnResult = False
        strCheckListNo = ""
        strCheckListNo2 = ""
        strCheckListNo3 = ""
        strSelUserName = ""
        fltPrice = main_ParamList.StringToDouble(TextBox2.Text)
        frmTemp = New frmCheckItemNew
        ' Check type 0, the list number and the new price define the request; the list number may
        ' be "0" when no stay exists.
        frmTemp.m_intCheckTypeID = 0
        frmTemp.m_strListNo = m_strBListNo
        frmTemp.m_fltNewPrice = fltPrice
        frmTemp.ShowDialog()
        If frmTemp.m_blnUpdateFlag = True Then
            blnResult = True
            strCheckListNo = frmTemp.m_strCheckListNo
        End If
        frmTemp.Dispose()
        frmTemp = Nothing
        ' The send dialog runs only when a check list was created, and it receives that list
        ' number.
        If blnResult = True Then
            blnResult = False
            frmTemp2 = New frmCheckItemSend
            frmTemp2.m_strCListNo = strCheckListNo
            frmTemp2.ShowDialog()
            If frmTemp2.m_blnUpdateFlag = True Then
                strSelUserName = frmTemp2.m_strSelUserName
                blnResult = True
            End If
            frmTemp2.Dispose()
            frmTemp2 = Nothing
            If blnResult = True Then
                m_fltNewPrice = fltPrice
                If m_blnIsBookFlag = True Then
                    ' The remark names the reviewer chosen in the send dialog rather than a
                    ' logged-in user.
                    m_strRemarks = "预订,新房价:" & Trim(fltPrice.ToString) & ",审核:" & Trim(strSelUserName)
                Else
                    m_strRemarks = "住房,新房价:" & Trim(fltPrice.ToString) & ",审核:" & Trim(strSelUserName)
                End If
                m_blnUpdateFlag = True
                Me.Close()
            End If
        End If
        Exit Sub
err_err:
        Err.Clear()
    End Sub
End Class
