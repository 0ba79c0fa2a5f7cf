''' <summary>
''' Confirms a user by number or name plus password, then hands the confirmed user back to the
''' caller through public fields. Load fills two index-aligned combo boxes from a cached list of
''' users. The OK button runs JudgeByUser, which matches the entry against that cache or, failing
''' that, queries the server and checks the account's lock time. In mode 1 the user's group must
''' also have the module flag set, after which the form fills m_strUserNo and m_strUserName, raises
''' m_blnUpdateFlag and closes.
''' </summary>
Public Class frmUserPswdCheck
    ''' <summary>
    ''' Reset to False on Load and set True only after a successful mode-1 check, so closing through
    ''' Cancel or the window leaves it False.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean 'TRUE-OK FALSE-CANCEL
    ''' <summary>
    ''' Value 1 adds the group permission lookup after the password passes and closes the form on
    ''' success.
    ''' </summary>
    Public m_intDoTypeID As Integer
    Public m_strUserNo As String
    Public m_strUserName As String
    ''' <summary>
    ''' Holds the user list loaded by RefreshUser; JudgeByUser searches it first, and the Disposed
    ''' handler releases it.
    ''' </summary>
    Private m_mds As New DataSet
    ''' <summary>
    ''' Filled by JudgeByUser only when the password matches, and copied to the public fields only
    ''' if the permission check passes too; the group number starts as "0".
    ''' </summary>
    Private m_strSelGroupNo As String
    Private m_strSelUserNo As String
    Private m_strSelUserName As String

    ''' <summary>
    ''' Closes without touching the public results, so m_blnUpdateFlag stays False.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any error in this handler jumps to errProc and is cleared without a message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errProc
        If JudgeByUser() = True Then
            If m_intDoTypeID = 1 Then
                Dim blnEn As Boolean = False
                ' The group number goes into the SQL unquoted, as a numeric value, and comes from
                ' the matched user row.
                sqlstr = "SELECT Use_Flag FROM Sys_Group_Quanxian WHERE Group_No=" + m_strSelGroupNo + " AND Modul_Name='men_bar358'"
                If Not (mds Is Nothing) Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not (mds Is Nothing) Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0)("Use_Flag")) Then
                                ' A missing row, a null flag or a zero flag leaves blnEn False, so
                                ' the user is refused with a timed toast message.
                                If mds.Tables(0).Rows(0)("Use_Flag") > 0 Then
                                    blnEn = True
                                End If
                            End If
                        End If
                    End If
                    mds.Clear()
                End If
                If blnEn Then 'True-有权限,False-没权限
                    m_blnUpdateFlag = True
                    m_strUserNo = m_strSelUserNo
                    m_strUserName = m_strSelUserName
                    Me.Close()
                Else
                    ShowTostMessage(Me, "您没有使用该功能的权限！", 2000, True)
                End If
            ElseIf m_intDoTypeID = 2 Then

            End If
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Any error while releasing the cached list is ignored.
    ''' </summary>
    Private Sub frmUserPswdCheck_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        On Error GoTo errProc
        If Not (m_mds Is Nothing) Then m_mds.Clear()
        m_mds.Dispose()
        m_mds = Nothing
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' RefreshUser runs first, then the flag is reset so each showing starts unconfirmed.
    ''' </summary>
    Private Sub frmUserPswdCheck_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call RefreshUser()
        m_blnUpdateFlag = False
    End Sub

    Private Sub RefreshUser()
        On Error GoTo errProc
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ' A blank first entry in both boxes keeps them index-aligned: the name at index n in
        ' ComboBox2 pairs with the number at index n in ComboBox3.
        ComboBox2.Items.Add("") : ComboBox3.Items.Add("")
        ' The first half of the UNION selects users whose group belongs to the local chain or
        ' carries '<所有>', which is treated as matching every chain.
        sqlstr = "Select a.*,b.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays " + _
                "From User_QuanXian a,User_Group b"
        sqlstr += " WHERE a.Group_No=b.Group_No And (b.Chain_No='" + Trim(main_ParamList.m_strLocalChainNo) + "' Or b.Chain_No='<所有>')"
        sqlstr += " And (a.LockTime<GetDate() Or a.LockTime Is Null)"
        ' The second half adds users whose group is based elsewhere but is linked to the local
        ' chain through User_Group_Chain; c.Chain_No is reported, so these rows carry the local
        ' chain number.
        sqlstr += " UNION " + _
                "Select a.*,c.Chain_No,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays " + _
                "From User_QuanXian a,User_Group b,User_Group_Chain c"
        sqlstr += " WHERE a.Group_No=b.Group_No AND a.Group_No=c.Group_No" + _
                " And b.Chain_No<>'" + Trim(main_ParamList.m_strLocalChainNo) + "' AND c.Chain_No='" + Trim(main_ParamList.m_strLocalChainNo) + "'"
        ' Users whose LockTime is still in the future are left out, so a locked user misses the
        ' cache and JudgeByUser's server query reports the lock.
        sqlstr += " And (a.LockTime<GetDate() Or a.LockTime Is Null) ORDER BY Use_Name ASC"
        If Not (m_mds Is Nothing) Then m_mds.Clear()
        m_mds = GetDateSet(sqlstr, True, False)
        Dim lngCountT As Long
        Dim lngCnter As Long
        Dim lngCnt As Long
        If Not (m_mds Is Nothing) Then
            If m_mds.Tables.Count > 0 Then
                lngCountT = m_mds.Tables(0).Rows.Count : lngCnter = lngCountT
                If lngCountT > 0 Then
                    lngCountT = lngCountT - 1 : lngCnt = 0
                    For lngCnt = lngCnt To lngCountT Step 1
                        ' A row with a null Use_No adds nothing to either box, which keeps the
                        ' boxes aligned; a null name still adds a blank name entry.
                        If Not IsDBNull(m_mds.Tables(0).Rows(lngCnt)("Use_No")) Then
                            ComboBox3.Items.Add(Trim(m_mds.Tables(0).Rows(lngCnt)("Use_No").ToString))
                            If Not IsDBNull(m_mds.Tables(0).Rows(lngCnt)("Use_Name")) Then
                                ComboBox2.Items.Add(Trim(m_mds.Tables(0).Rows(lngCnt)("Use_Name").ToString))
                            Else
                                ComboBox2.Items.Add("")
                            End If
                        End If
                    Next lngCnt
                End If
            End If
        End If
        ComboBox2.Text = Trim(main_ParamList.m_strUserDefUserName)
        ComboBox3.Text = ""
        ComboBox2.Enabled = True : ComboBox2.Focus()
        Exit Sub
' A failed query can leave the boxes partly filled, but they stay usable.
errProc:
        ComboBox2.Enabled = True : ComboBox2.Focus()
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Returns True only when a user is found and the ciphered password matches. Every failure
    ''' shows its own message and returns False.
    ''' </summary>
    Private Function JudgeByUser() As Boolean
        On Error GoTo errProc
        JudgeByUser = False
        Dim blnAB As Boolean
        Dim DateBox As DateTime
        Dim lngCountT As Long, lngCnt As Long
        Dim lngAtRow As Long
        m_strSelGroupNo = "0"
        m_strSelUserNo = "" : m_strSelUserName = ""
        lngAtRow = (-1)
        Dim strPWD As String, strUseNo As String, strXinzhuId As String
        Dim strInput As String = Trim(ComboBox2.Text)
        Dim strSelString As String
        ' If the text still equals the selected item, the user picked from the list. For example,
        ' picking the name at index 3 takes the Use_No at index 3 of ComboBox3. Any other text is
        ' treated as typed input.
        If ComboBox2.SelectedIndex >= 0 Then
            strSelString = Trim(ComboBox2.SelectedItem.ToString)
        Else
            strSelString = ""
        End If
        If strInput = strSelString Then
            If strInput = "" Then Return False
            strUseNo = Trim(ComboBox3.Items.Item(ComboBox2.SelectedIndex).ToString)
        Else
            If strInput = "" Then Return False
            strUseNo = strInput
        End If
        ' The ciphered input is compared directly with the stored User_Password, so stored values
        ' must be in that same ciphered form.
        strXinzhuId = CipherString(TextBox1.Text)
        ' The cache is searched on Use_No only, so a typed name finds nothing here and falls
        ' through to the server query.
        If Not (m_mds Is Nothing) Then
            If m_mds.Tables.Count > 0 Then
                lngCountT = m_mds.Tables(0).Rows.Count
                If lngCountT > 0 Then
                    lngCountT = lngCountT - 1 : lngCnt = 0
                    For lngCnt = lngCnt To lngCountT Step 1
                        If Not IsDBNull(m_mds.Tables(0).Rows(lngCnt)("Use_No")) Then
                            If Trim(m_mds.Tables(0).Rows(lngCnt)("Use_No").ToString) = strUseNo Then
                                lngAtRow = lngCnt : Exit For
                            End If
                        End If
                    Next lngCnt
                End If
            End If
        End If
        If lngAtRow >= 0 Then
            If Not IsDBNull(m_mds.Tables(0).Rows(lngAtRow)("Chain_No")) Then
                strPWD = Trim(m_mds.Tables(0).Rows(lngAtRow)("Chain_No")) : Else : strPWD = ""
            End If
            ' The row's chain must be '<所有>' or the current chain, while the list itself was
            ' filtered on the local chain number.
            If strPWD <> "<所有>" And strPWD <> Trim(main_ParamList.m_strCurrentChainNo) Then
                MsgBox("对不起,登录失败！" + vbCrLf + vbCrLf + "您没有使用本分店的管理权限！", MsgBoxStyle.Exclamation, "登录失败")
                Return False
            End If
            If Not IsDBNull(m_mds.Tables(0).Rows(lngAtRow)("User_Password")) Then
                strPWD = Trim(m_mds.Tables(0).Rows(lngAtRow)("User_Password")) : Else : strPWD = ""
            End If
            If strXinzhuId = strPWD Then
                m_strSelGroupNo = Trim(m_mds.Tables(0).Rows(lngAtRow)("Group_No").ToString)
                m_strSelUserNo = strUseNo
                m_strSelUserName = Trim(m_mds.Tables(0).Rows(lngAtRow)("Use_Name"))
                Return True
            End If
            ' A cached user with a wrong password is refused here, without querying the server.
            MsgBox("密码错误,请确认输入信息是否正确！", MsgBoxStyle.Exclamation, "登录失败")
            If TextBox1.Enabled = True Then TextBox1.Focus()
            Return False
        End If
        ' blnAB records whether the server returned a matching user; it stays False only when no
        ' row came back.
        blnAB = False
        ' SerDate takes the server's clock, so the lock check does not depend on this machine's
        ' time.
        sqlstr = "Select a.Use_No,a.Use_Name,a.Group_No,a.User_Password,b.Chain_No,a.LockTime,GetDate()As SerDate,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays"
        sqlstr += " From User_QuanXian a,User_Group b WHERE(a.Group_No = b.Group_No)"
        sqlstr += " And (b.Chain_No='" + Trim(main_ParamList.m_strLocalChainNo) + "' Or b.Chain_No='<所有>')"
        ' Matches either number or name; single quotes are doubled so the input stays inside the
        ' string literal.
        sqlstr += " And (a.Use_No='" + Replace(Trim(strUseNo), "'", "''") + "' Or a.Use_Name='" + Replace(Trim(strUseNo), "'", "''") + "')"
        sqlstr += " UNION Select a.Use_No,a.Use_Name,a.Group_No,a.User_Password,c.Chain_No,a.LockTime,GetDate()As SerDate,b.RoomRate1,b.RoomRate2,b.ReportDays,b.CashCheckMax,b.ReSitedDays"
        sqlstr += " From User_QuanXian a,User_Group b,User_Group_Chain c WHERE a.Group_No = b.Group_No AND a.Group_No=c.Group_No"
        ' '<所有>' groups are excluded here because the first half already returns them.
        sqlstr += " And (b.Chain_No<>'" + Trim(main_ParamList.m_strLocalChainNo) + "' AND b.Chain_No<>'<所有>' AND c.Chain_No='" + Trim(main_ParamList.m_strLocalChainNo) + "')"
        sqlstr += " And (a.Use_No='" + Replace(Trim(strUseNo), "'", "''") + "' Or a.Use_Name='" + Replace(Trim(strUseNo), "'", "''") + "')"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                lngCountT = mds.Tables(0).Rows.Count
                If lngCountT > 0 Then
                    ' Only the first row is checked; if a number and a name match different users,
                    ' whichever row comes back first decides.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SerDate")) Then
                        DateBox = CDate(mds.Tables(0).Rows(0)("SerDate"))
                    Else
                        DateBox = Now()
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("LockTime")) Then
                        ' A LockTime later than server time refuses the login; a null or past lock
                        ' time passes.
                        If mds.Tables(0).Rows(0)("LockTime") > DateBox Then
                            MsgBox("您的账户已锁定,24小时后方能继续使用,或至电至会员中心解锁！", MsgBoxStyle.Exclamation, "账户锁定")
                            mds.Clear()
                            Return False
                        End If
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("User_Password")) Then
                        strPWD = Trim(mds.Tables(0).Rows(0)("User_Password").ToString) : Else : strPWD = ""
                    End If
                    ' On a match JudgeByUser is assigned rather than returned, so the shared
                    ' dataset is still cleared before exit.
                    If strXinzhuId = strPWD Then
                        m_strSelGroupNo = Trim(mds.Tables(0).Rows(0)("Group_No").ToString)
                        m_strSelUserNo = Trim(mds.Tables(0).Rows(0)("Use_No"))
                        m_strSelUserName = Trim(mds.Tables(0).Rows(0)("Use_Name"))
                        blnAB = True
                        JudgeByUser = True
                    Else
                        MsgBox("密码错误,请确认输入信息是否正确！", MsgBoxStyle.Exclamation, "登录失败")
                        blnAB = True
                        If TextBox1.Enabled = True Then TextBox1.Focus()
                    End If
                End If
            End If
            mds.Clear()
        End If
        ' Reached with blnAB False only when no user matched either the number or the name.
        If blnAB = False Then
            MsgBox("没有您输入的用户名和工号！", MsgBoxStyle.Exclamation, "登录失败")
        End If
        Exit Function
' On an error the message is shown and the function returns False.
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        If Not (mds Is Nothing) Then mds.Clear()
        Err.Clear()
    End Function

End Class
