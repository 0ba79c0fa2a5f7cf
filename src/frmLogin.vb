Imports DevComponents.DotNetBar
Imports System.Reflection

Public Class frmLogin
    ''' <summary>
    ''' Set True only by ButtonX1_Click after JudgeByUser succeeds; both lockout paths set it False
    ''' before closing the form.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Users listed for the current branch, loaded by RefreshUser and searched first by
    ''' JudgeByUser; its row order matches the entries after the leading blank in ComboBox2 and
    ''' ComboBox3.
    ''' </summary>
    Private m_mds As New DataSet
    ''' <summary>
    ''' Branch rows loaded by RefreshChain; GetChainTypeFromChain searches them.
    ''' </summary>
    Private m_mdschain As New DataSet
    ''' <summary>
    ''' True until the first Timer1 tick finishes, so that ComboBox1 changes made while loading do
    ''' not reload the user list.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean
    ''' <summary>
    ''' Count of consecutive wrong passwords for m_strLastUserNo; entering a different user number
    ''' resets it to 1.
    ''' </summary>
    Private m_intPSWDTryTimes As Integer
    Private m_strLastUserNo As String
    ''' <summary>
    ''' Tracks whether TextBox1 has focus, kept by its GotFocus/LostFocus handlers, so the form's
    ''' Enter key knows whether to move focus or leave login to TextBox1_KeyDown.
    ''' </summary>
    Private m_blnKeyFocus As Boolean
    ''' <summary>
    ''' Set True by RefreshChain only when the branch query returns a DataSet with at least one
    ''' table; Timer1_Tick uses it to decide whether to enable the login controls.
    ''' </summary>
    Dim m_blnHaveLinkDB As Boolean = False
    ''' <summary>
    ''' Clears and disposes both cached DataSets when the form is disposed; any error here is
    ''' swallowed so disposal never raises.
    ''' </summary>
    Private Sub frmLogin_Disposed(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles Me.Disposed
        On Error GoTo err_
        If m_mds IsNot Nothing Then
            Call m_mds.Clear()
        End If
        If m_mdschain IsNot Nothing Then
            Call m_mdschain.Clear()
        End If
        Call m_mds.Dispose()
        m_mds = Nothing
        Call m_mdschain.Dispose()
        m_mdschain = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape closes the form through ButtonX2. Enter moves focus to the password box when focus is
    ''' elsewhere; when the box already has focus, TextBox1_KeyDown handles Enter and starts the
    ''' login.
    ''' </summary>
    Private Sub frmLogin_KeyDown(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                        Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            Call ButtonX2_Click(sender, e)
        ElseIf (e.KeyCode = Keys.Enter) Then
            If m_blnKeyFocus = False Then
                Call TextBox1.Focus()
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Only resets state here; the database work is deferred to Timer1_Tick.
    ''' </summary>
    Private Sub frmLogin_Load(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)
        m_blnIsFristRefresh = True
        m_blnUpdateFlag = False
        m_intPSWDTryTimes = 0
        m_strLastUserNo = ""
        TextBox1.Tag = ""
        m_blnKeyFocus = False
        ' The first tick switches the timer off again, so loading runs once, after Load has
        ' returned.
        Timer1.Enabled = True
    End Sub
    ''' <summary>
    ''' Loads every Chain_Infor row into the shared mds through the shared sqlstr; it returns early
    ''' when the query yields Nothing.
    ''' </summary>
    Private Sub GetDDDD()
        sqlstr = "select * from Chain_Infor"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then
            Exit Sub
        End If
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles ButtonX2.Click

        Call Me.Close()
    End Sub
    ''' <summary>
    ''' Reloads the user lists for the current branch. The branch number is the part of ComboBox1's
    ''' "No|Name" text before the bar when branch choice is allowed, or the configured local branch
    ''' otherwise. ComboBox2 receives user names and ComboBox3 the matching user numbers at the same
    ''' index. Both lists are filled only when main_ParamList.m_blnLoginCanSelUserFlag is set, but
    ''' m_mds is loaded either way so JudgeByUser can search it.
    ''' </summary>
    Private Sub RefreshUser()
        On Error GoTo err_
        Dim lngLoop As Long, lngBound As Long, lngCount As Long
        Dim strChainNo As String
        Dim strSqlChainNo As String
        ' Label4 is shown while the query runs and hidden again on both the normal and the error
        ' exit.
        Label4.Visible = True
        Label4.Refresh()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ' Both lists start with a blank entry at index 0, so user row i sits at index i+1 in each
        ' list and the two indexes stay aligned.
        Call ComboBox2.Items.Add("")
        Call ComboBox3.Items.Add("")
        If main_ParamList.m_blnLoadCanSelChain Then
            strChainNo = Trim(ComboBox1.Text)
            ' For example "01|Main" gives "01"; text with no bar gives an empty branch number, so
            ' only groups whose branch is the empty string can match.
            lngLoop = InStr(strChainNo, "|")
            If lngLoop > 0 Then
                strChainNo = Mid(strChainNo, 1, lngLoop - 1)
            Else
                strChainNo = ""
            End If
            ' Single quotes are doubled because the branch number is placed inside quoted SQL
            ' literals.
            strSqlChainNo = Replace(strChainNo, "'", "''")
            ' The first half of the UNION takes users whose group belongs to the branch directly;
            ' the second half takes users of other branches' groups that User_Group_Chain grants
            ' access to this branch.
            sqlstr = "Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b"
            sqlstr = sqlstr & " WHERE a.Group_No=b.Group_No And (b.Chain_No='" & Trim(strSqlChainNo) & "')"
            ' Users whose LockTime is still in the future by the server clock are left out, so a
            ' locked user never enters m_mds.
            sqlstr = sqlstr & " And (a.LockTime<GetDate() Or a.LockTime Is Null)"
            sqlstr = sqlstr & " UNION Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b,User_Group_Chain c"
            sqlstr = sqlstr & " WHERE a.Group_No=b.Group_No AND a.Group_No=c.Group_No And b.Chain_No<>'" & strSqlChainNo & "' AND c.Chain_No='" & strSqlChainNo & "'"
            sqlstr = sqlstr & " And (a.LockTime<GetDate() Or a.LockTime Is Null) ORDER BY Use_Name ASC"
        Else
            strSqlChainNo = Replace(Trim(main_ParamList.m_strLocalChainNo), "'", "''")
            sqlstr = "Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b"
            sqlstr = sqlstr & " WHERE a.Group_No=b.Group_No And (b.Chain_No='" & strSqlChainNo & "')"
            sqlstr = sqlstr & " And (a.LockTime<GetDate() Or a.LockTime Is Null)"
            sqlstr = sqlstr & " UNION Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays From User_QuanXian a,User_Group b,User_Group_Chain c"
            sqlstr = sqlstr & " WHERE a.Group_No=b.Group_No AND a.Group_No=c.Group_No And b.Chain_No<>'" & strSqlChainNo & "' AND c.Chain_No='" & strSqlChainNo & "'"
            sqlstr = sqlstr & " And (a.LockTime<GetDate() Or a.LockTime Is Null) ORDER BY Use_Name ASC"

        End If
        ' The old rows are cleared before the new DataSet replaces the reference.
        If m_mds IsNot Nothing Then
            m_mds.Clear()
        End If
        m_mds = GetDateSet(sqlstr, True, False)
        If (main_ParamList.m_blnLoginCanSelUserFlag) Then
            If (Not m_mds Is Nothing) Then
                If (m_mds.Tables.Count > 0) Then
                    lngBound = m_mds.Tables(0).Rows.Count
                    lngCount = lngBound
                    If lngBound > 0 Then
                        lngBound = lngBound - 1
                        For lngLoop = 0 To lngBound
                            ' A row with a null Use_No adds to neither list, which keeps ComboBox2
                            ' and ComboBox3 the same length.
                            If Not IsDBNull(m_mds.Tables(0).Rows(lngLoop)("Use_No")) Then
                                ComboBox3.Items.Add(Trim(m_mds.Tables(0).Rows(lngLoop)("Use_No").ToString))
                                If Not (IsDBNull(m_mds.Tables(0).Rows(lngLoop)!Use_Name)) Then
                                    ComboBox2.Items.Add(Trim(m_mds.Tables(0).Rows(lngLoop)("Use_Name").ToString))
                                Else
                                    ComboBox2.Items.Add("")
                                End If
                            End If
                        Next
                    End If
                End If
            End If

        End If
        ' Pre-fills the name box with the default user name, which holds the last successful login
        ' once JudgeByUser has run.
        ComboBox2.Text = Trim(main_ParamList.m_strUserDefUserName)
        ComboBox3.Text = ""
        Label4.Visible = False
        ComboBox2.Enabled = True
        ButtonX2.Enabled = True
        ComboBox2.Focus()
        Label4.Visible = False
        Label4.Refresh()
        Exit Sub
' On error the name box is still enabled and focused so the user can type a name by hand.
err_:
        ComboBox2.Enabled = True
        ComboBox2.Focus()
        Label4.Visible = False
        Label4.Refresh()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Loads the branch list into ComboBox1 as "No|Name" entries and picks the local branch as the
    ''' displayed text. It also decides, from the local branch row's NoShowUser column, whether user
    ''' names may be listed. When branch choice is off and no local branch number is set, it exits
    ''' before querying, which leaves m_blnHaveLinkDB False.
    ''' </summary>
    Private Sub RefreshChain()
        On Error GoTo err_
        Dim lngLoop As Long, lngBound As Long
        Dim strNo As String, strName As String
        Dim strShow As String
        ' Reset each time; only a local branch row with NoShowUser greater than zero turns it off.
        main_ParamList.m_blnLoginCanSelUserFlag = True
        ComboBox1.Items.Clear()
        ' Default display text, used when no returned row matches the local branch number.
        strShow = Trim(main_ParamList.m_strLocalChainNo) & "|" & Trim(main_ParamList.m_strLocalChainName)
        If (main_ParamList.m_blnLoadCanSelChain) Then
            sqlstr = "SELECT Chain_No,Chain_Name,Chain_Type,Type_Name,NoShowUser  FROM Chain_Infor"
        Else
            ' Only reached when branch choice is off, because then the query below needs the local
            ' branch number.
            If Trim(main_ParamList.m_strLocalChainNo).Length < 1 Then
                MsgBox("未设置本分店的分店号，请先设置分店号！", vbInformation, "提示")
                Exit Sub
            End If
            sqlstr = "SELECT Chain_No,Chain_Name,Chain_Type,Type_Name,NoShowUser  FROM Chain_Infor WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strLocalChainNo), "'", "''") & "'"
        End If
        If (Not m_mdschain Is Nothing) Then
            m_mdschain.Clear()
        End If
        ' Only the reference is replaced; GetDateSet returning Nothing leaves m_mdschain Nothing
        ' and m_blnHaveLinkDB unchanged.
        m_mdschain = GetDateSet(sqlstr, True, False)

        If (Not m_mdschain Is Nothing) Then
            If (m_mdschain.Tables.Count > 0) Then
                ' Any returned table, even an empty one, counts as a working database link.
                m_blnHaveLinkDB = True
                lngBound = m_mdschain.Tables(0).Rows.Count
                If lngBound > 0 Then
                    lngBound = lngBound - 1
                    For lngLoop = 0 To lngBound
                        If (Not IsDBNull(m_mdschain.Tables(0).Rows(lngLoop)!Chain_No)) Then
                            strNo = Trim(m_mdschain.Tables(0).Rows(lngLoop)!Chain_No.ToString)
                        Else
                            strNo = ""
                        End If
                        If (Not IsDBNull(m_mdschain.Tables(0).Rows(lngLoop)!Chain_Name)) Then
                            strName = strNo & "|" & Trim(m_mdschain.Tables(0).Rows(lngLoop)!Chain_Name.ToString)
                        Else
                            strName = strNo & "|"
                        End If
                        ' Only the local branch row sets the display text and the user-list flag,
                        ' even when other branches are listed.
                        If strNo = Trim(main_ParamList.m_strLocalChainNo) Then
                            strShow = strName
                            If Not IsDBNull(m_mdschain.Tables(0).Rows(lngLoop)("NoShowUser")) Then
                                If (m_mdschain.Tables(0).Rows(lngLoop)("NoShowUser") > 0) Then
                                    main_ParamList.m_blnLoginCanSelUserFlag = False
                                End If
                            End If
                        End If
                        Call ComboBox1.Items.Add(strName)
                    Next
                End If
            End If
        End If
        ' Setting Text can raise SelectedIndexChanged; during the first load m_blnIsFristRefresh
        ' makes that handler skip RefreshUser, and Timer1_Tick calls it once afterwards.
        ComboBox1.Text = strShow
        If main_ParamList.m_blnLoadCanSelChain Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
        Exit Sub
' Unlike the other handlers, errors here are shown to the user before being cleared.
err_:
        MsgBox(Err.Description, vbExclamation, "错误")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Returns True when the entered user and password match for the selected branch, and then
    ''' fills main_ParamList and loads the group's module rights into main_user. It first looks for
    ''' the user number in m_mds; if it is not found there, a direct query matches the input against
    ''' both Use_No and Use_Name. Each wrong password raises the counter, and the sixth consecutive
    ''' failure for the same user number locks the account. Every failure shows its own message and
    ''' returns False.
    ''' </summary>
    Private Function JudgeByUser() As Boolean
        On Error GoTo err_
        Dim lngLoop As Long, lngBound As Long, lngIndex As Long = -1
        Dim strIName As String, strIPassword As String, strTemp As String, blnHave As Boolean
        Dim strIChainNo As String, strIChainName As String, strIUserNo As String, blnIsWrite As Boolean
        Dim strPassword As String, strChainNo As String
        Dim strUserNoTemp As String
        Dim strSqlUserNo As String
        Dim strSqlChainNo As String
        JudgeByUser = False
        ' A non-empty Tag holds a password taken from ButtonX4's card lookup; it is read and then
        ' cleared so it is used for this one attempt only.
        strUserNoTemp = Trim(CStr(TextBox1.Tag))

        TextBox1.Tag = ""
        strIChainName = Trim(ComboBox1.Text)
        ' Splits "No|Name" into branch number and name; text without a bar leaves both empty,
        ' which is rejected just below.
        lngLoop = InStr(strIChainName, "|")
        If lngLoop > 0 Then
            strIChainNo = Mid(strIChainName, 1, lngLoop - 1)
            strIChainName = Mid(strIChainName, lngLoop + 1)
        Else
            strIChainNo = ""
            strIChainName = ""
        End If
        If strIChainNo.Length = 0 Then
            MsgBox("未选择操作分店,不能登录！", vbExclamation, "提示")
            Exit Function
        End If
        strIName = Trim(ComboBox2.Text)
        ' When the typed text equals the selected item, the user picked a name from the list, so
        ' the user number is taken from ComboBox3 at the same index. For example, selecting the
        ' second name (index 2) uses ComboBox3 item 2.
        If (ComboBox2.SelectedIndex >= 0) Then
            strChainNo = Trim(ComboBox2.SelectedItem.ToString)
        Else
            strChainNo = ""
        End If
        If strIName = strChainNo Then
            If strIName = "" Then
                Exit Function
            End If
            ' Works because RefreshUser adds items to both lists in step; an empty name exits
            ' first, so index 0 is never used.
            strIUserNo = Trim(ComboBox3.Items(ComboBox2.SelectedIndex).ToString)
        Else
            If strIName = "" Then
                Exit Function
            End If
            ' Typed text that is not the selected item is used directly as the user identifier,
            ' which the fallback query matches against both number and name.
            strIUserNo = strIName
        End If
        strSqlUserNo = Replace(strIUserNo, "'", "''")
        strSqlChainNo = Replace(strIChainNo, "'", "''")
        ' The card password is compared as stored, while a typed password is passed through
        ' CipherString first, since User_Password is compared in that form.
        If strUserNoTemp.Length > 0 Then
            strIPassword = strUserNoTemp
        Else
            strIPassword = CipherString(TextBox1.Text)
        End If
        ' Linear search of the cached list by exact, trimmed Use_No; lngIndex stays -1 when there
        ' is no match.
        If Not (m_mds Is Nothing) Then
            If (m_mds.Tables.Count > 0) Then
                lngBound = m_mds.Tables(0).Rows.Count
                If (lngBound > 0) Then
                    lngBound = lngBound - 1
                    For lngLoop = 0 To lngBound
                        If Not IsDBNull(m_mds.Tables(0).Rows(lngLoop)("Use_No")) AndAlso Trim(m_mds.Tables(0).Rows(lngLoop)("Use_No").ToString) = strIUserNo Then
                            lngIndex = lngLoop
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
        ' Users in m_mds were already filtered for lock state by RefreshUser, so this path does
        ' not check LockTime again.
        If lngIndex >= 0 Then
            If Not IsDBNull(m_mds.Tables(0).Rows(lngIndex)!Chain_No) Then
                strTemp = Trim(CStr(m_mds.Tables(0).Rows(lngIndex)!Chain_No))
            Else
                strTemp = ""
            End If
            ' A group bound to "<所有>" or to the selected branch passes at once; any other group
            ' needs a User_Group_Chain grant for the selected branch.
            If (strTemp <> "<所有>") And (strTemp <> strIChainNo) Then
                blnHave = False
                sqlstr = "SELECT ListNo FROM User_Group_Chain a,User_QuanXian b WHERE a.Group_No=b.Group_No AND b.Use_No='" & strSqlUserNo & "' AND Chain_No='" & strSqlChainNo & "'"
                If (Not mds Is Nothing) Then
                    mds.Clear()
                End If
                mds = GetDateSet(sqlstr, True, False)
                If (Not mds Is Nothing) Then
                    If (mds.Tables.Count > 0) Then
                        If (mds.Tables(0).Rows.Count > 0) Then
                            If Not IsDBNull(mds.Tables(0).Rows(0)("ListNo")) Then
                                ' Access counts as granted only when the first returned ListNo is
                                ' greater than zero.
                                If (mds.Tables(0).Rows(0)("ListNo") > 0) Then
                                    blnHave = True
                                End If
                            End If
                        End If
                    End If
                    Call mds.Clear()
                End If
                If Not blnHave Then
                    MsgBox("对不起,登录失败！" & vbCrLf & vbCrLf & "您没有使用分店号为" & strIChainNo & "的分店管理的权限！", vbExclamation, "登录失败")
                    If (ComboBox1.Enabled = True) Then
                        ComboBox1.Focus()
                    End If
                    Exit Function
                End If
            End If
            ' The "<所有>" group marker sets the all-branches flag for the session.
            If (strTemp = "<所有>") Then
                main_ParamList.m_blnIsAllChain = True
            Else
                main_ParamList.m_blnIsAllChain = False
            End If
            If Not IsDBNull(m_mds.Tables(0).Rows(lngIndex)!User_Password) Then
                strPassword = Trim(CStr(m_mds.Tables(0).Rows(lngIndex)!User_Password))
            Else
                strPassword = ""
            End If
            ' Both sides are trimmed strings; a null stored password becomes "", which matches
            ' only an empty input.
            If strIPassword = strPassword Then
                main_ParamList.m_strUserName = Trim(CStr(m_mds.Tables(0).Rows(lngIndex)!Use_Name))
                main_ParamList.m_strUsrGroupNo = Trim(m_mds.Tables(0).Rows(lngIndex)("Group_No").ToString)
                main_ParamList.m_strUserNo = strIUserNo
                main_ParamList.m_strUserPswd = strPassword
                main_ParamList.m_strUserDefUserName = main_ParamList.m_strUserName
                main_ParamList.m_strSelChainNo = strIChainNo
                main_ParamList.m_strSelChainName = strIChainName
                main_ParamList.m_strCurrentChainNo = strIChainNo
                ' Null group settings fall back to fixed defaults: 100 for both room rates, 5
                ' report days, and 0 for the cash check maximum and re-seat days.
                If Not (IsDBNull(m_mds.Tables(0).Rows(lngIndex)!RoomRate1)) Then
                    main_ParamList.m_fltRoomRate1 = CDbl(m_mds.Tables(0).Rows(lngIndex)!RoomRate1)
                Else
                    main_ParamList.m_fltRoomRate1 = 100
                End If
                If Not (IsDBNull(m_mds.Tables(0).Rows(lngIndex)!RoomRate2)) Then
                    main_ParamList.m_fltRoomRate2 = CDbl(m_mds.Tables(0).Rows(lngIndex)!RoomRate2)
                Else
                    main_ParamList.m_fltRoomRate2 = 100
                End If
                If Not (IsDBNull(m_mds.Tables(0).Rows(lngIndex)!ReportDays)) Then
                    main_ParamList.m_lngReportFindDays = CLng(m_mds.Tables(0).Rows(lngIndex)!ReportDays)
                Else
                    main_ParamList.m_lngReportFindDays = 5
                End If
                If Not (IsDBNull(m_mds.Tables(0).Rows(lngIndex)!CashCheckMax)) Then
                    main_ParamList.m_fltCashCheckMax = CDbl(m_mds.Tables(0).Rows(lngIndex)!CashCheckMax)
                Else
                    main_ParamList.m_fltCashCheckMax = 0
                End If
                If Not (IsDBNull(m_mds.Tables(0).Rows(lngIndex)!ReSitedDays)) Then
                    main_ParamList.m_lngReSitedToRoomDays = CLng(m_mds.Tables(0).Rows(lngIndex)!ReSitedDays)
                Else
                    main_ParamList.m_lngReSitedToRoomDays = 0
                End If
                ' Group_No is appended without quotes, so the query relies on it being numeric
                ' text.
                sqlstr = "SELECT Modul_Name,Modul_Caption,Use_Flag FROM Sys_Group_Quanxian WHERE Group_No="
                sqlstr = sqlstr & main_ParamList.m_strUsrGroupNo
                main_user = GetDateSet(sqlstr, True, False)
                JudgeByUser = True
                Exit Function
            Else
                MsgBox("密码错误,请确认输入信息是否正确！", vbExclamation, "登录失败")
                If (TextBox1.Enabled = True) Then
                    TextBox1.Focus()
                End If
                ' Failures count only while the same user number is retried; a different user
                ' number starts a new count of 1.
                If Trim(strIUserNo) = Trim(m_strLastUserNo) Then
                    m_intPSWDTryTimes = m_intPSWDTryTimes + 1
                Else
                    m_strLastUserNo = strIUserNo
                    m_intPSWDTryTimes = 1
                End If
                ' Locks on the sixth consecutive failure. The update sets LockTime to the server
                ' time plus one day, and RefreshUser's and the fallback query's lock checks then
                ' reject the user until that time passes.
                If (m_intPSWDTryTimes > 5) Then
                    sqlstr = "Update User_QuanXian Set LockTime=(GetDate()+1) WHERE Use_No='" & strSqlUserNo & "'"
                    Call RunCommSql(sqlstr, True, False, False)
                    MsgBox("登录密码输入5次以上,系统将锁定账号！24小时后方能继续使用,或至电至会员中心解锁！" & vbCrLf & vbCrLf & "该账户已锁定！", vbExclamation, "登录失败")
                    Call WriteUsedInform("账户锁定:连续多次登录失败,工号:" & Trim(strIUserNo))
                    m_blnUpdateFlag = False
                    Call Me.Close()
                    Exit Function
                ElseIf (m_intPSWDTryTimes > 2) Then
                    MsgBox("登录密码输入5次以上,系统将锁定账号！24小时后方能继续使用,或至电至会员中心解锁！" & vbCrLf & vbCrLf & "您还有 " & Trim((6 - m_intPSWDTryTimes).ToString) & " 次机会！", vbExclamation, "登录失败")
                End If
                Exit Function
            End If
        End If
        ' Set True once a matching row is found, whatever the password result, so that only a
        ' missing user triggers the "no such user" message at the end.
        blnIsWrite = False
        ' Fallback for users not in m_mds, for example a typed name, or an empty list when the
        ' branch hides user names. The input is matched as either Use_No or Use_Name, through a
        ' direct or "<所有>" group, or through a User_Group_Chain grant; GetDate() is returned as
        ' SerDate for the lock check.
        sqlstr = "Select a.Use_No,a.Use_Name,a.Group_No,a.User_Password,b.Chain_No,a.LockTime,GetDate()As SerDate,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays"
        sqlstr = sqlstr & " From User_QuanXian a,User_Group b WHERE(a.Group_No = b.Group_No)"
        sqlstr = sqlstr & " And (b.Chain_No='" & Trim(strSqlChainNo) & "' Or b.Chain_No='<所有>')"
        sqlstr = sqlstr & " And (a.Use_No='" & strSqlUserNo & "' Or a.Use_Name='" & strSqlUserNo & "')"
        sqlstr = sqlstr & " UNION Select a.Use_No,a.Use_Name,a.Group_No,a.User_Password,c.Chain_No,a.LockTime,GetDate()As SerDate,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays"
        sqlstr = sqlstr & " From User_QuanXian a,User_Group b,User_Group_Chain c WHERE a.Group_No = b.Group_No AND a.Group_No=c.Group_No"
        sqlstr = sqlstr & " And (b.Chain_No<>'" & Trim(strSqlChainNo) & "' AND b.Chain_No<>'<所有>' AND c.Chain_No='" & Trim(strSqlChainNo) & "')"
        sqlstr = sqlstr & " And (a.Use_No='" & strSqlUserNo & "' Or a.Use_Name='" & strSqlUserNo & "')"
        If (Not mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                lngBound = mds.Tables(0).Rows.Count
                If (lngBound > 0) Then
                    Dim serdat As Date
                    ' The lock check compares against server time, and uses the local clock only
                    ' when SerDate is null.
                    If Not (IsDBNull(mds.Tables(0).Rows(0)!SerDate)) Then
                        serdat = CDate(mds.Tables(0).Rows(0)!SerDate)
                    Else
                        serdat = Now()
                    End If
                    If Not (IsDBNull(mds.Tables(0).Rows(0)!LockTime)) Then
                        ' A still-locked account closes the whole dialog, with m_blnUpdateFlag
                        ' False.
                        If (mds.Tables(0).Rows(0)!LockTime > serdat) Then
                            MsgBox("您的账户已锁定,24小时后方能继续使用,或至电至会员中心解锁！", vbExclamation, "账户锁定")
                            Call mds.Clear()
                            m_blnUpdateFlag = False
                            Me.Close()
                            Exit Function
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)!User_Password) Then
                        strPassword = Trim(mds.Tables(0).Rows(0)!User_Password.ToString)
                    Else
                        strPassword = ""
                    End If
                    ' Only the first returned row is used, even when the input matches several
                    ' users by number or name.
                    If strIPassword = strPassword Then
                        main_ParamList.m_strUserName = Trim(CStr(mds.Tables(0).Rows(0)!Use_Name))
                        main_ParamList.m_strUsrGroupNo = Trim(mds.Tables(0).Rows(0)("Group_No").ToString)
                        ' The user number comes from the row rather than the input, because the
                        ' input may have been a user name.
                        main_ParamList.m_strUserNo = Trim(CStr(mds.Tables(0).Rows(0)!Use_No))
                        main_ParamList.m_strUserPswd = strPassword
                        main_ParamList.m_strUserDefUserName = main_ParamList.m_strUserName
                        main_ParamList.m_strSelChainNo = strIChainNo
                        main_ParamList.m_strSelChainName = strIChainName
                        main_ParamList.m_strCurrentChainNo = strIChainNo
                        If Not (IsDBNull(mds.Tables(0).Rows(0)!RoomRate1)) Then
                            main_ParamList.m_fltRoomRate1 = CDbl(mds.Tables(0).Rows(0)!RoomRate1)
                        Else
                            main_ParamList.m_fltRoomRate1 = 100
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(0)!RoomRate2)) Then
                            main_ParamList.m_fltRoomRate2 = CDbl(mds.Tables(0).Rows(0)!RoomRate2)
                        Else
                            main_ParamList.m_fltRoomRate2 = 100
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(0)!ReportDays)) Then
                            main_ParamList.m_lngReportFindDays = CLng(mds.Tables(0).Rows(0)!ReportDays)
                        Else
                            main_ParamList.m_lngReportFindDays = 5
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(0)!CashCheckMax)) Then
                            main_ParamList.m_fltCashCheckMax = CDbl(mds.Tables(0).Rows(0)!CashCheckMax)
                        Else
                            main_ParamList.m_fltCashCheckMax = 0
                        End If
                        If Not (IsDBNull(mds.Tables(0).Rows(0)!ReSitedDays)) Then
                            main_ParamList.m_lngReSitedToRoomDays = CLng(mds.Tables(0).Rows(0)!ReSitedDays)
                        Else
                            main_ParamList.m_lngReSitedToRoomDays = 0
                        End If
                        ' Here Chain_No comes from the query, so the all-branches flag follows the
                        ' group's own branch value.
                        If Not (IsDBNull(mds.Tables(0).Rows(0)!Chain_No)) Then
                            If Trim(CStr(mds.Tables(0).Rows(0)!Chain_No)) = "<所有>" Then
                                main_ParamList.m_blnIsAllChain = True
                            Else
                                main_ParamList.m_blnIsAllChain = False
                            End If
                        Else
                            main_ParamList.m_blnIsAllChain = False
                        End If
                        sqlstr = "SELECT Modul_Name,Modul_Caption,Use_Flag FROM Sys_Group_Quanxian WHERE Group_No="
                        sqlstr = sqlstr & main_ParamList.m_strUsrGroupNo
                        main_user = GetDateSet(sqlstr, True, False)
                        blnIsWrite = True
                        JudgeByUser = True
                    Else
                        MsgBox("密码错误,请确认输入信息是否正确！", vbExclamation, "登录失败")
                        ' Failure counting below uses the typed identifier, so typing a name and
                        ' typing a number are counted as different users.
                        blnIsWrite = True
                        If (TextBox1.Enabled = True) Then
                            TextBox1.Focus()
                        End If
                        If Trim(strIUserNo) = Trim(m_strLastUserNo) Then
                            m_intPSWDTryTimes = m_intPSWDTryTimes + 1
                        Else
                            m_strLastUserNo = strIUserNo
                            m_intPSWDTryTimes = 1
                        End If
                        If (m_intPSWDTryTimes > 5) Then
                            sqlstr = "Update User_QuanXian Set LockTime=(GetDate() + 1) WHERE Use_No='" & strSqlUserNo & "'"
                            Call RunCommSql(sqlstr, True, False, False)
                            MsgBox("登录密码输入5次以上,系统将锁定账号！24小时后方能继续使用,或至电至会员中心解锁！" & vbCrLf & vbCrLf & "该账户已锁定！", vbExclamation, "登录失败")
                            Call WriteUsedInform("账户锁定:连续多次登录失败,工号:" & Trim(strIUserNo))
                            m_blnUpdateFlag = False
                            Call Me.Close()
                            Exit Function
                        ElseIf (m_intPSWDTryTimes > 2) Then
                            MsgBox("登录密码输入5次以上,系统将锁定账号！24小时后方能继续使用,或至电至会员中心解锁！" & vbCrLf & vbCrLf & "您还有 " & Trim((6 - m_intPSWDTryTimes).ToString) & " 次机会！", vbExclamation, "登录失败")
                        End If
                    End If
                End If
            End If
            Call mds.Clear()
        End If
        ' Also reached when the query returned Nothing or no rows.
        If blnIsWrite = False Then
            MsgBox("没有您输入的用户名和工号！", vbExclamation, "登录失败")
        End If
        Exit Function
' Any runtime error counts as a failed login and shows the error text.
err_:
        JudgeByUser = False
        MsgBox(Err.Description, vbExclamation, "错误")
        If (mds IsNot Nothing) Then
            mds.Clear()
        End If
        Err.Clear()
    End Function
    ''' <summary>
    ''' Closes the form only after a successful check, with the success flag set before closing.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, _
                        ByVal e As System.EventArgs) Handles ButtonX1.Click

        If JudgeByUser() Then
            m_blnUpdateFlag = True
            Call Me.Close()
        End If
    End Sub

    Private Sub TextBox1_GotFocus(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles TextBox1.GotFocus
        m_blnKeyFocus = True
    End Sub

    Private Sub TextBox1_LostFocus(ByVal sender As Object, _
                        ByVal e As System.EventArgs) Handles TextBox1.LostFocus
        m_blnKeyFocus = False
    End Sub

    ''' <summary>
    ''' Enter in the password box submits the login.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, _
                        ByVal e As System.Windows.Forms.KeyEventArgs) _
                        Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call ButtonX1_Click(sender, e)
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Looks up a branch number in the rows RefreshChain loaded and returns its trimmed Chain_Type,
    ''' passing Type_Name back through p_strChainTypeName. Both stay "" when the branch is absent,
    ''' m_mdschain holds no table, or Chain_Type is null; Type_Name is read only when Chain_Type is
    ''' present. Matching compares the trimmed Chain_No with p_strChainNo as given, so the caller
    ''' should pass a trimmed value.
    ''' </summary>
    Private Function GetChainTypeFromChain(ByVal p_strChainNo As String, _
                        ByRef p_strChainTypeName As String) As String
        On Error GoTo err_
        Dim lngLoop As Long, lngBound As Long
        GetChainTypeFromChain = ""
        p_strChainTypeName = ""
        If m_mdschain IsNot Nothing Then
            If (m_mdschain.Tables.Count > 0) Then
                lngBound = m_mdschain.Tables(0).Rows.Count
                If lngBound > 0 Then
                    lngBound = lngBound - 1
                    For lngLoop = 0 To lngBound
                        If Not IsDBNull(m_mdschain.Tables(0).Rows(lngLoop)!Chain_No) AndAlso Trim(m_mdschain.Tables(0).Rows(lngLoop)!Chain_No.ToString) = p_strChainNo Then
                            If Not IsDBNull(m_mdschain.Tables(0).Rows(lngLoop)!Chain_Type) Then
                                GetChainTypeFromChain = Trim(CStr(m_mdschain.Tables(0).Rows(lngLoop)!Chain_Type))
                                If Not IsDBNull(m_mdschain.Tables(0).Rows(lngLoop)!Type_Name) Then
                                    p_strChainTypeName = CStr(m_mdschain.Tables(0).Rows(lngLoop)!Type_Name)
                                End If
                            End If
                            Exit For
                        End If
                    Next
                End If
            End If
        End If
        Exit Function
err_:
        Err.Clear()
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged

        ' Skips the reload while the first load is still in progress; after that, each change of
        ' branch reloads the users.
        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        Call RefreshUser()
    End Sub

    ''' <summary>
    ''' Performs the deferred first load: branches first, then users, because RefreshUser reads the
    ''' branch from ComboBox1.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        On Error GoTo err_
        ' Disabled first so the load runs once and a slow query cannot start it again.
        Timer1.Enabled = False
        Call RefreshChain()
        ' Without a database link every input except the close button is disabled, and a
        ' two-second toast reports the failure.
        If m_blnHaveLinkDB Then
            Call RefreshUser()
            ComboBox2.Enabled = True
            TextBox1.Enabled = True
            ButtonX1.Enabled = True
            ButtonX4.Enabled = True
        Else
            ComboBox1.Enabled = False
            ComboBox2.Enabled = False
            TextBox1.Enabled = False
            ButtonX1.Enabled = False
            ButtonX4.Enabled = False
            Call ShowTostMessage(Me, "连接服务器失败！", 2000, True)
        End If
        ' Skipped if an error jumps to err_, in which case branch changes never trigger
        ' RefreshUser.
        m_blnIsFristRefresh = False
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Toggles the on-screen keyboard, giving it PanelHead's height each time it is shown.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        On Error GoTo err_
        If KeyboardControl1.Visible Then
            KeyboardControl1.Visible = False
        Else
            KeyboardControl1.Height = PanelHead.Height
            KeyboardControl1.Visible = True
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the connection settings dialog from AppConfigLib.dll, loaded at run time by
    ''' reflection; a missing file or type is silently ignored.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo err_
        Dim vAsm As System.Reflection.Assembly
        Dim vType As System.Type
        Dim vObj As Object

        vAsm = System.Reflection.Assembly.LoadFrom("AppConfigLib.dll")
        vType = vAsm.GetType("AppConfigLib.AppConfig")
        ' Creates an AppConfigLib.AppConfig instance by invoking its constructor through
        ' reflection.
        vObj = vType.InvokeMember(Nothing, _
            BindingFlags.DeclaredOnly Or _
            BindingFlags.Public Or BindingFlags.NonPublic Or _
            BindingFlags.Instance Or BindingFlags.CreateInstance, _
            Nothing, Nothing, Nothing)
        ' ShowConfig is late-bound on an Object, and its result has no effect.
        If vObj.ShowConfig("", 1) = True Then
        End If
        If ComboBox2.Enabled Then
            ComboBox2.Focus()
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Card login: reads a card value in frmUserCard, finds the user whose CardRom matches within
    ''' the selected branch, and then runs the normal login with that user's stored password.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_
        Dim strUse_No As String, strUser_Password As String
        Dim strChainNo As String, intIndex As Integer
        Dim strSqlCard As String
        ' Cleared before the card dialog so that a cancelled read leaves no password from an
        ' earlier attempt.
        TextBox1.Tag = ""
        Dim objFrm As frmUserCard
        Dim strLast As String = ""
        objFrm = New frmUserCard
        objFrm.ShowDialog()

        If objFrm.m_blnUpdateFlag Then
            strLast = Trim(objFrm.m_strUserCardRom)
        End If
        objFrm.Dispose()
        objFrm = Nothing
        ' A card value shorter than two characters, including a cancelled dialog, ends the card
        ' login.
        If strLast.Length < 2 Then
            If ComboBox2.Enabled Then
                ComboBox2.Focus()
            End If
            Exit Sub
        End If
        strChainNo = Trim(ComboBox1.Text)
        ' Keeps the text before the bar; text without a bar is kept whole here, but JudgeByUser
        ' still rejects it.
        intIndex = InStr(strChainNo, "|")
        If intIndex > 0 Then
            strChainNo = Mid(strChainNo, 1, intIndex - 1)
        End If
        If (strChainNo.Length = 0) Then
            ShowTostMessage(Me, "未选择操作分店,不能登录！", 2000, True)
            If ComboBox2.Enabled Then
                ComboBox2.Focus()
            End If
            Exit Sub
        End If
        strUse_No = ""
        strUser_Password = ""
        strSqlCard = Replace(Trim(strLast), "'", "''")
        strChainNo = Replace(Trim(strChainNo), "'", "''")
        ' Uses the same branch rules as JudgeByUser's fallback query (direct, "<所有>", or a
        ' User_Group_Chain grant), matched on CardRom instead of user number or name.
        sqlstr = "Select a.Use_No,a.User_Password From User_QuanXian a,User_Group b WHERE(a.Group_No = b.Group_No)"
        sqlstr = sqlstr & " And (b.Chain_No='" & Trim(strChainNo) & "' Or b.Chain_No='<所有>') And a.CardRom='" & strSqlCard & "'"
        sqlstr = sqlstr & " UNION Select a.Use_No,a.User_Password From User_QuanXian a,User_Group b,User_Group_Chain c WHERE a.Group_No = b.Group_No AND a.Group_No=c.Group_No"
        sqlstr = sqlstr & " And (b.Chain_No<>'" & Trim(strChainNo) & "' AND b.Chain_No<>'<所有>' AND c.Chain_No='" & Trim(strChainNo) & "')"
        sqlstr = sqlstr & " And a.CardRom='" & strSqlCard & "'"
        If (Not mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                If (mds.Tables(0).Rows.Count > 0) Then
                    If (Not IsDBNull(mds.Tables(0).Rows(0)("Use_No"))) Then
                        strUse_No = CStr(mds.Tables(0).Rows(0)("Use_No"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)!User_Password) Then
                        strUser_Password = CStr(mds.Tables(0).Rows(0)!User_Password)
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' The found user number goes into the name box and the stored password into TextBox1.Tag;
        ' JudgeByUser then treats the number as typed input and compares the Tag value without
        ' CipherString.
        If strUse_No.Length > 0 Then
            ComboBox2.Text = strUse_No
            TextBox1.Tag = strUser_Password
            Call ButtonX1_Click(sender, e)
        ElseIf ComboBox2.Enabled Then
            ComboBox2.Focus()

        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
