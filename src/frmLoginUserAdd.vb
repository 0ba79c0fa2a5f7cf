' Dialog for adding a user record or editing an existing one in User_QuanXian, and for clearing
' that user's password, unlocking the account and binding an employee card. The caller sets
' m_blnNewFlag, m_strUserNo, m_strUserName, m_strGroupName and m_strChainNo before showing the
' form. After it closes, the caller reads m_blnUpdateFlag and the copied-back fields. Load fills
' two parallel group combos and, when editing, reads the stored card; SaveItem then validates
' input, settles card conflicts with other accounts and inserts or updates. All queries share the
' sqlstr and mds variables, which each method overwrites and clears in turn.
Option Strict Off
Option Explicit On

Imports DevComponents.DotNetBar

Public Class frmLoginUserAdd
    Public m_blnNewFlag As Boolean '新增标志
    Public m_blnUpdateFlag As Boolean '是否已更新资料
    Public m_strGroupName As String ' 用户组名
    Public m_strUserName As String ' 用户名称
    Public m_strUserNo As String ' 用户工号
    Public m_strChainNo As String '所属连锁店
    Public m_datLockTime As Date ' 锁定时间
    ''' <summary>
    ''' Card value captured at the end of Load; SaveItem runs its card-conflict check only when the
    ''' entered card differs from this snapshot.
    ''' </summary>
    Private m_strOldCardRom As String '关联卡号
    Private m_blnCardRomLoaded As Boolean ' True once the stored card has been read

    ''' <summary>
    ''' Doubles each single quote so the value can sit inside a quoted SQL literal, e.g. ab'c
    ''' becomes ab''c.
    ''' </summary>
    Private Function SqlEscape(ByVal strValue As String) As String
        Return Replace(strValue, "'", "''")
    End Function

    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F1 saves and Escape cancels by calling the button handlers directly.
    ''' </summary>
    Private Sub frmLoginUserAdd_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case eventArgs.KeyCode
            Case System.Windows.Forms.Keys.F1
                Button1_Click(eventSender, eventArgs)
            Case System.Windows.Forms.Keys.Escape
                Button2_Click(eventSender, eventArgs)
        End Select
    End Sub

    Private Sub frmLoginUserAdd_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.Load
        Call SetFormIcon(Me)
        ' Groups are loaded before ComboBox1.Text is set, so the edit path can select the matching
        ' entry whose index SaveItem later uses.
        Call RefreshGoupName()

        If m_blnNewFlag Then
            TextBox1.Text = ""
            TextBox2.Text = ""
            TextBox3.Text = ""
            ComboBox1.Text = ""
            ' Password reset and unlock act on a stored record, so they stay off until one exists.
            Button3.Enabled = False
            Button4.Enabled = False
        Else
            TextBox1.Text = m_strUserName
            TextBox2.Text = m_strUserNo
            ComboBox1.Text = m_strGroupName
            TextBox3.Text = ""
            Call InitUserCardRom()
            Button3.Enabled = True
            If GetUserLimits("men_bar99") Then '账户解锁权限
                Button4.Enabled = True
            Else
                Button4.Enabled = False
            End If
        End If
        ' Taken after InitUserCardRom, so in new mode the snapshot is blank and any card entered
        ' later gets checked.
        m_strOldCardRom = Trim(TextBox3.Text)
        ' Reset here so closing with Escape or Button2 reports no change to the caller.
        m_blnUpdateFlag = False
    End Sub
    ''' <summary>
    ''' Keeps ComboBox1 (names) and ComboBox2 (numbers) in lockstep so an index in one finds the
    ''' matching entry in the other.
    ''' </summary>
    Private Sub RefreshGoupName()
        '显示用户组信息 
        On Error GoTo DbErrorHandler
        Dim iRow As Long
        ' Index 0 of both lists is a placeholder, a blank name paired with group number "0", so
        ' the two lists stay aligned.
        ComboBox1.Items.Add("")
        ComboBox2.Items.Add("0")
        ' A blank chain lists every group, "<所有>" matches that literal chain value, and any other
        ' value filters to that one chain.
        If m_strChainNo = "" Then
            sqlstr = "SELECT Group_No,Group_Name FROM User_Group ORDER BY Group_No ASC"
        ElseIf m_strChainNo = "<所有>" Then
            sqlstr = "SELECT Group_No,Group_Name FROM User_Group WHERE Chain_No='<所有>' ORDER BY Group_No ASC"
        Else
            sqlstr = "SELECT Group_No,Group_Name FROM User_Group WHERE Chain_No='" & SqlEscape(m_strChainNo) & "' ORDER BY Group_No ASC"
        End If
        If Not mds Is Nothing Then Call mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For iRow = 0 To mds.Tables(0).Rows.Count - 1
                        ' Rows with a null name are skipped in both lists together, which
                        ' preserves the alignment.
                        If IsDBNull(mds.Tables(0).Rows(iRow).Item("Group_Name")) = False Then
                            ComboBox1.Items.Add(mds.Tables(0).Rows(iRow).Item("Group_Name"))
                            ComboBox2.Items.Add(mds.Tables(0).Rows(iRow).Item("Group_No"))
                        End If
                    Next iRow
                End If
            End If
            Call mds.Clear()
        End If
        Exit Sub
' Errors are swallowed; the combos keep whatever items were added before the failure.
DbErrorHandler:
        If Not mds Is Nothing Then Call mds.Clear()
        Call Err.Clear()
    End Sub
    ''' <summary>
    ''' Loads the account's lock time into m_datLockTime for Button4_Click.
    ''' </summary>
    Private Sub GetUserLockTime()
        On Error GoTo DbErrorHandler
        ' 1900-01-01 is the "not locked" default when no row or a null value comes back.
        m_datLockTime = CDate("1900-01-01")
        If Not mds Is Nothing Then Call mds.Clear()
        sqlstr = "SELECT LockTime FROM User_QuanXian WHERE Use_No='" & SqlEscape(Trim(m_strUserNo)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("LockTime")) = False Then
                        m_datLockTime = mds.Tables(0).Rows(0).Item("LockTime")
                        ' One day is subtracted from the stored value; the 1900-01-01 written by
                        ' an unlock becomes 1899-12-31, whose year fails Button4's "> 1900" test.
                        m_datLockTime = m_datLockTime.AddDays(-1)
                    End If
                End If
            End If
            Call mds.Clear()
        End If
        Exit Sub
DbErrorHandler:
        If Not mds Is Nothing Then Call mds.Clear()
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Values are copied back only after a successful save, so the caller sees the edited fields
    ''' together with m_blnUpdateFlag = True.
    ''' </summary>
    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        If SaveItem() = False Then Exit Sub
        m_strUserNo = Trim(TextBox2.Text)
        m_strUserName = Trim(TextBox1.Text)
        m_strGroupName = Trim(ComboBox1.Text)
        m_blnUpdateFlag = True
        Me.Close()
    End Sub
    '保存
    Private Function SaveItem() As Boolean
        ' Returns True only when the final INSERT or UPDATE reports success; declining the card
        ' prompt does not abort the save, it only drops the card.
        On Error GoTo DbErrorHandler
        Dim bSaveOK As Boolean = False
        '检测用户组名称是否已经存在
        If Trim(ComboBox1.Text) = "" Then
            MsgBox("请选择所属用户组名称！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Return bSaveOK
        End If
        ' If the typed group text matches no list entry, SelectedIndex is -1, Items(-1) raises,
        ' and the handler below shows the error and returns False.
        Dim sGroupNo As String = Trim(ComboBox2.Items(ComboBox1.SelectedIndex).ToString)
        Dim strNewCardRom As String
        Dim strExtRoomNo, strExtRoomInfo As String
        Dim bExistFlag As Boolean = False 'true存在
        strNewCardRom = Trim(TextBox3.Text)
        If Trim(TextBox1.Text) = "" Then
            MsgBox("请输入用户名称！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Return bSaveOK
        End If
        If Trim(TextBox2.Text) = "" Then
            MsgBox("请输入用户工号！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
            Return bSaveOK
        End If

        strExtRoomNo = ""
        strExtRoomInfo = ""
        If m_blnNewFlag Then '新增
            ' Rejects a work number that already exists before any write is made.
            sqlstr = "Select Use_No From User_QuanXian WHERE Use_No='" & SqlEscape(Trim(TextBox2.Text)) & "'"
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        Call mds.Clear()
                        MsgBox("已经存在用户工号为 " & Trim(TextBox2.Text) & " 的信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                        Return bSaveOK
                    End If
                End If
                Call mds.Clear()
            End If
            bExistFlag = False
            '检测卡是否不为空
            If strNewCardRom.Length > 0 And (m_strOldCardRom <> strNewCardRom) Then
                sqlstr = "Select Use_No,Use_Name From User_QuanXian WHERE CardRom='" & SqlEscape(Trim(strNewCardRom)) & "'"
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0).Item("Use_No")) = False Then
                                strExtRoomNo = mds.Tables(0).Rows(0).Item("Use_No")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(0).Item("Use_Name")) = False Then
                                strExtRoomInfo = mds.Tables(0).Rows(0).Item("Use_Name")
                            End If
                            bExistFlag = True '已存在
                        End If
                    End If
                    Call mds.Clear()
                End If
            End If
            If bExistFlag Then 'true存在
                ' Answering No blanks the card both locally and in the box, so the record is saved
                ' without one.
                If MsgBox("该员工卡存在已经关联用户账号," & strExtRoomNo & "|" & strExtRoomInfo & vbCrLf & vbCrLf & "是否继续关联卡,如果继续将自动取消原账户关联！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "员工提示") <> MsgBoxResult.Yes Then
                    strNewCardRom = ""
                    TextBox3.Text = ""
                    bExistFlag = False
                End If
            End If
            If bExistFlag Then
                ' Answering Yes strips the card from every account that holds it, so the new user
                ' becomes its only holder.
                sqlstr = "UPDATE User_QuanXian SET CardRom='' WHERE CardRom='" & SqlEscape(strNewCardRom) & "'"
                Call RunCommSql(sqlstr, True, False, False)
            End If
            sqlstr = "Insert Into User_QuanXian(Use_No,Use_Name,Group_No,Use_Check,User_Password,CardRom) Values('" & SqlEscape(Trim(TextBox2.Text)) & "','" & SqlEscape(Trim(TextBox1.Text)) & "'," & sGroupNo & ",0,'','" & SqlEscape(strNewCardRom) & "')"
            ' The T-SQL guard makes the INSERT a no-op if the work number appeared after the
            ' earlier check.
            Dim sqlstr_tmp As String = "If Not Exists(Select Use_No From User_QuanXian WHERE Use_No='" & SqlEscape(Trim(TextBox2.Text)) & "')"
            sqlstr = sqlstr_tmp + sqlstr
            bSaveOK = RunCommSql(sqlstr, True, False, False)
            If bSaveOK Then Call WriteUsedInform("添加用户:用户名" & Trim(TextBox1.Text) & ",工号:" & Trim(TextBox2.Text))
        Else '更新
            ' The duplicate check applies only when the work number was changed, since the user's
            ' own row would always match.
            If m_strUserNo <> Trim(TextBox2.Text) Then
                sqlstr = "Select Use_No From User_QuanXian WHERE Use_No='" & SqlEscape(Trim(TextBox2.Text)) & "'"
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            Call mds.Clear()
                            MsgBox("已经存在用户工号为 " & Trim(TextBox2.Text) & " 的信息！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                            Return bSaveOK
                        End If
                    End If
                    Call mds.Clear()
                End If
            End If
            bExistFlag = False
            '检测卡是否不为空
            If strNewCardRom.Length > 0 And (m_strOldCardRom <> strNewCardRom) Then
                ' Excludes the user's own row, so re-entering a card the user already holds raises
                ' no prompt.
                sqlstr = "Select Use_No,Use_Name From User_QuanXian WHERE CardRom='" & SqlEscape(Trim(strNewCardRom)) & "' AND Use_No<>'" & SqlEscape(Trim(m_strUserNo)) & "'"
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0).Item("Use_No")) = False Then
                                strExtRoomNo = mds.Tables(0).Rows(0).Item("Use_No")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(0).Item("Use_Name")) = False Then
                                strExtRoomInfo = mds.Tables(0).Rows(0).Item("Use_Name")
                            End If
                            bExistFlag = True '已存在
                        End If
                    End If
                    Call mds.Clear()
                End If
            End If
            If bExistFlag Then 'true存在
                If MsgBox("该员工卡存在已经关联用户账号," & strExtRoomNo & "|" & strExtRoomInfo & vbCrLf & vbCrLf & "是否继续关联卡,如果继续将自动取消原账户关联！", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "员工提示") <> MsgBoxResult.Yes Then
                    strNewCardRom = ""
                    TextBox3.Text = ""
                    bExistFlag = False
                End If
            End If
            If bExistFlag Then
                ' Clears the card from other accounts only, leaving the user's own row for the
                ' UPDATE below.
                sqlstr = "UPDATE User_QuanXian SET CardRom='' WHERE CardRom='" & SqlEscape(strNewCardRom) & "' AND Use_No<>'" & SqlEscape(Trim(m_strUserNo)) & "'"
                Call RunCommSql(sqlstr, True, False, False)
            End If
            Dim sCardSet As String = ",CardRom='" & SqlEscape(strNewCardRom) & "'"
            ' When the stored card could not be read and the box is blank, the card column is left
            ' out so the stored value is not overwritten with blank.
            If Not m_blnCardRomLoaded And strNewCardRom = "" Then sCardSet = ""
            ' The WHERE clause uses the original m_strUserNo, which lets this same statement
            ' rename the work number.
            sqlstr = "Update User_QuanXian Set Use_No='" & SqlEscape(Trim(TextBox2.Text)) & "',Use_Name='" & SqlEscape(Trim(TextBox1.Text)) & "',Group_No=" & Trim(sGroupNo) & sCardSet & " WHERE Use_No='" & SqlEscape(Trim(m_strUserNo)) & "'"
            bSaveOK = RunCommSql(sqlstr, True, False, False)
            If bSaveOK Then Call WriteUsedInform("修改用户:用户名" & Trim(TextBox1.Text) & ",工号:" & Trim(TextBox2.Text))
        End If
        Return bSaveOK
' Returns bSaveOK as it stood when the error occurred, which is False unless the failure came
' after the write succeeded.
DbErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "错误")
        Call Err.Clear()
        Return bSaveOK
    End Function

    ''' <summary>
    ''' Enter in the name box saves, ending the Enter chain that starts in TextBox2.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
            Button1_Click(eventSender, eventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Enter in the work-number box moves focus to the name box instead of saving.
    ''' </summary>
    Private Sub TextBox2_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextBox2.KeyDown
        If eventArgs.KeyCode = System.Windows.Forms.Keys.Enter Then
            TextBox1.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Acts on the work number loaded into the form, not on the value currently typed in TextBox2.
    ''' </summary>
    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        If MsgBox("确实要清空该用户的密码吗？" & vbCrLf & vbCrLf & "工号:" & Trim(m_strUserNo) & vbCrLf & "用户名:" & Trim(m_strUserName), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "清空密码") = MsgBoxResult.Yes Then
            sqlstr = "Update User_QuanXian Set User_Password='' WHERE Use_No='" & SqlEscape(Trim(m_strUserNo)) & "'"
            If RunCommSql(sqlstr, True, False, False) Then
                Call WriteUsedInform("清空密码:工号:" & m_strUserNo & ",用户名:" & m_strUserName)
                MsgBox("已成功清空该用户的密码！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            End If
        End If
    End Sub

    Private Sub Button4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button4.Click
        ' Re-reads the lock time at click time rather than relying on a value from Load.
        Call GetUserLockTime()
        If Year(m_datLockTime) > 1900 Then
            If MsgBox("确实要将该锁定账户解锁吗？" & vbCrLf & vbCrLf & "工号:" & Trim(m_strUserNo) & vbCrLf & "用户名:" & Trim(m_strUserName) & vbCrLf & "锁定时间:" & Trim(m_datLockTime.ToString), MsgBoxStyle.Question + MsgBoxStyle.YesNo, "清空密码") = MsgBoxResult.Yes Then
                ' Writes back the same 1900-01-01 default that GetUserLockTime treats as unlocked.
                sqlstr = "Update User_QuanXian Set LockTime='1900-01-01' WHERE Use_No='" & SqlEscape(Trim(m_strUserNo)) & "'"
                If RunCommSql(sqlstr, True, False, False) Then
                    Call WriteUsedInform("解锁账户:工号:" & m_strUserNo & ",用户名:" & m_strUserName & ",锁定时间:" & Trim(m_datLockTime.ToString))
                    MsgBox("已成功解锁！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
                End If
            End If
        End If
        ' Disabled after any click, whether or not an unlock took place.
        Button4.Enabled = False
    End Sub

    ''' <summary>
    ''' Opens frmUserCard and takes its card value only when that dialog set its own update flag.
    ''' </summary>
    Private Sub Button5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button5.Click
        On Error GoTo DbErrorHandler
        Dim strAllRooms As String = ""
        Dim dlg As New frmUserCard
        dlg.ShowDialog()
        If dlg.m_blnUpdateFlag Then
            strAllRooms = Trim(dlg.m_strUserCardRom)
        End If
        dlg.Dispose() : dlg = Nothing
        ' Results shorter than two characters are ignored, so the dialog cannot blank an existing
        ' card here.
        If strAllRooms.Length >= 2 Then
            TextBox3.Text = strAllRooms
        End If
        Exit Sub
DbErrorHandler:
        Call Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills TextBox3 with the user's stored card, if any.
    ''' </summary>
    Private Sub InitUserCardRom()
        ' 初始化员工卡
        On Error GoTo DbErrorHandler

        sqlstr = "Select CardRom From User_QuanXian WHERE Use_No='" & SqlEscape(Trim(m_strUserNo)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CardRom")) = False Then
                        TextBox3.Text = CStr(mds.Tables(0).Rows(0).Item("CardRom"))
                    End If
                End If
                ' Set once a result table comes back, even with no row; an error or a Nothing
                ' result leaves it False, which changes how SaveItem writes the card.
                m_blnCardRomLoaded = True
            End If
            Call mds.Clear()
        End If
        Exit Sub
DbErrorHandler:
        Call Err.Clear()
    End Sub
End Class
