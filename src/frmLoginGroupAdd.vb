''' <summary>
''' Dialog for creating a user group row in User_Group or editing one, and, when editing, for
''' keeping the group's branch list in User_Group_Chain. The caller sets m_blnNewFlag before showing
''' the form. For a new group it also sets m_strChainNo and m_strChainName; for an existing group it
''' sets m_strGroupName. Load then fills the controls, either from those fields or from the database
''' through InitItemInfor and then RefreshChainList. F1 or Button1 runs SaveItem, and a successful
''' save writes the trimmed name back to m_strGroupName and sets m_blnUpdateFlag, which the caller
''' reads after the dialog closes. The branch choice travels in control tags: TextBox1.Tag holds the
''' branch number and TextBox2.Tag its name, while TextBox2.Text is the group name.
''' </summary>
Public Class frmLoginGroupAdd
    ''' <summary>
    ''' Set by the caller before Load: True creates a group, False edits the group named by
    ''' m_strGroupName.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Reset to False on Load and set True only after a successful save, so the caller can tell a
    ''' save from a cancel.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' In edit mode this is the original name, used both to load the row and as the WHERE key for
    ''' every update; after a save it holds the new name.
    ''' </summary>
    Public m_strGroupName As String
    Public m_strChainNo As String
    Public m_strChainName As String
    ''' <summary>
    ''' Branch number as it was once Load finished; SaveItem compares it with TextBox1.Tag to decide
    ''' whether an edit must rewrite Chain_No and Chain_Name.
    ''' </summary>
    Private m_strChain_No As String
    ''' <summary>
    ''' Group_No read by InitItemInfor; it stays 0 for a new group, which makes ButtonX1 refuse to
    ''' add branches.
    ''' </summary>
    Private m_lngGroupNo As Long

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' F1 acts as the save button and Escape as the cancel button; the key arguments are passed on
    ''' to click handlers that ignore them.
    ''' </summary>
    Private Sub frmLoginGroupAdd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            Call Button1_Click(sender, e)
        ElseIf e.KeyCode = Keys.Escape Then
            Call Button2_Click(sender, e)
        End If
    End Sub

    Private Sub frmLoginGroupAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Any error in Load is cleared silently, leaving whatever values were already set.
        On Error GoTo MyError
        '设置窗体的图标
        SetFormIcon(Me)
        m_lngGroupNo = 0

        Me.TextBox1.Text = ""
        ' Defaults for a new group; in edit mode InitItemInfor overwrites each one whose column is
        ' not null.
        Me.IntInput1.Value = 100
        Me.IntInput2.Value = 100
        Me.IntInput3.Value = 5
        Me.IntInput4.Value = 0

        Me.IntInput5.Value = 1000
        Me.IntInput6.Value = 1

        ' The branch-list buttons start disabled and are enabled only when editing and
        ' GetUserLimits grants men_bar329, so a new group, whose Group_No is still 0, cannot
        ' change its branch list here.
        ButtonX1.Enabled = False
        ButtonX2.Enabled = False

        If m_blnNewFlag Then '新增一个用户组
            ' The display text is "number|name", while the tags carry the separate parts that
            ' SaveItem writes.
            Me.TextBox1.Text = m_strChainNo & "|" & m_strChainName
            Me.TextBox1.Tag = m_strChainNo
            Me.TextBox2.Tag = m_strChainName
        Else
            Me.TextBox2.Text = m_strGroupName
            ' InitItemInfor must run before RefreshChainList because it sets m_lngGroupNo, which
            ' the list query filters on.
            InitItemInfor()
            RefreshChainList()
            If GetUserLimits("men_bar329") Then
                ButtonX1.Enabled = True
                ButtonX2.Enabled = True
            End If
        End If

        ' Taken after the tag is filled in either mode, so SaveItem can detect a later branch
        ' change made through Button3.
        m_strChain_No = Trim(CStr(Me.TextBox1.Tag))

        m_blnUpdateFlag = False


        Exit Sub
MyError:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' SaveItem shows its own message on failure, so the form stays open for correction.
        If Me.SaveItem Then
            m_strGroupName = Trim(Me.TextBox2.Text)
            m_blnUpdateFlag = True
            Me.Close()
        End If
    End Sub

    Private Sub InitItemInfor()
        On Error GoTo MyError
        ' Only the first matching row is used; the group name acts as the key.
        sqlstr = "SELECT * FROM User_Group WHERE Group_Name='" & QuoteSql(Trim(m_strGroupName)) & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_No")) Then
                    Me.TextBox1.Tag = Trim(CStr(mds.Tables(0).Rows(0)("Chain_No")))
                    ' The text starts as the bare branch number and gets "|name" appended below
                    ' when Chain_Name is present, e.g. 001 and Main give "001|Main".
                    Me.TextBox1.Text = Trim(CStr(mds.Tables(0).Rows(0)("Chain_No")))
                Else
                    Me.TextBox1.Tag = ""
                    Me.TextBox1.Text = ""
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("Group_No")) Then
                    m_lngGroupNo = CLng(mds.Tables(0).Rows(0)("Group_No"))
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("Chain_Name")) Then
                    If Me.TextBox1.Text.Length > 0 Then
                        Me.TextBox1.Text = Me.TextBox1.Text & "|" & Trim(CStr(mds.Tables(0).Rows(0)("Chain_Name")))
                    Else
                        Me.TextBox1.Text = Trim(CStr(mds.Tables(0).Rows(0)("Chain_Name")))
                    End If
                    Me.TextBox2.Tag = Trim(CStr(mds.Tables(0).Rows(0)("Chain_Name")))
                End If

                ' Each number control keeps its Load default when its column is null: RoomRate1 to
                ' IntInput1, RoomRate2 to IntInput2, ReportDays to IntInput3, CashCheckMax to
                ' IntInput5, ReSitedDays to IntInput6.
                If Not IsDBNull(mds.Tables(0).Rows(0)("RoomRate1")) Then
                    Me.IntInput1.Value = CInt(mds.Tables(0).Rows(0)("RoomRate1"))
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("RoomRate2")) Then
                    Me.IntInput2.Value = CInt(mds.Tables(0).Rows(0)("RoomRate2"))
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("ReportDays")) Then
                    Me.IntInput3.Value = CInt(mds.Tables(0).Rows(0)("ReportDays"))
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("CashCheckMax")) Then
                    Me.IntInput5.Value = CInt(mds.Tables(0).Rows(0)("CashCheckMax"))
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("ReSitedDays")) Then
                    Me.IntInput6.Value = CInt(mds.Tables(0).Rows(0)("ReSitedDays"))
                End If
            End If
            ' The dataset is cleared after use because the other methods reuse the same variable.
            mds.Clear()
        End If

        Exit Sub
MyError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SaveItem() As Boolean
        On Error GoTo MyError

        ' Defaults to False so each validation or duplicate exit reports failure to Button1_Click.
        SaveItem = False
        Dim strInfor1 As String

        If Trim(Me.TextBox2.Text) = "" Then
            MsgBox("请输入用户组名称！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        ' The all-branches marker set by Button3 is not empty, so it passes this check.
        If Trim(CStr(Me.TextBox1.Tag)) = "" Then
            MsgBox("请选择要控制的分店！", MsgBoxStyle.Exclamation, "提示")
            Exit Function
        End If

        If m_blnNewFlag Then '新增一个用户组
            ' This pre-check gives the user a message; the IF NOT EXISTS guard added below still
            ' keeps the insert from duplicating a name that appears in between.
            sqlstr = "Select Group_Name From User_Group WHERE Group_Name='" & QuoteSql(Trim(Me.TextBox2.Text)) & "'"
            mds = GetDateSet(sqlstr, True, False)

            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                    mds.Clear()
                    MsgBox("已经存在用户组名称 " & Trim(Me.TextBox2.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                    Exit Function
                End If
                mds.Clear()
            End If
            sqlstr = "Insert Into User_Group(Group_Name,App_ID,Chain_No,Chain_Name,RoomRate1,RoomRate2,ReportDays,CashCheckMax,ReSitedDays)"
            sqlstr = sqlstr & " Values('" & QuoteSql(Trim(Me.TextBox2.Text)) & "',0,'" & QuoteSql(Trim(CStr(Me.TextBox1.Tag))) & "','" & QuoteSql(Trim(CStr(Me.TextBox2.Tag))) & "',"
            sqlstr = sqlstr & Trim(Me.IntInput1.Value.ToString) & "," & Trim(Me.IntInput2.Value.ToString) & "," & Trim(Me.IntInput3.Value.ToString) & ","
            sqlstr = sqlstr & Trim(Me.IntInput5.Value.ToString) & "," & Trim(Me.IntInput6.Value.ToString) & ")"

            strInfor1 = "If Not Exists(Select Group_Name From User_Group WHERE Group_Name='" & QuoteSql(Trim(Me.TextBox2.Text)) & "')"
            ' Prepending the guard makes the batch one conditional statement: the INSERT runs only
            ' if no row has this name.
            sqlstr = strInfor1 & sqlstr

            SaveItem = RunCommSql(sqlstr, True, False, False)

            If SaveItem Then
                ' Runs only after the insert succeeds; its result is not checked and does not
                ' change SaveItem.
                sqlstr = "EXECUTE UT_AddUserGroup '" & QuoteSql(Trim(Me.TextBox2.Text)) & "'"
                RunCommSql(sqlstr, True, False, False)

                WriteUsedInform("添加用户组:所属分店" & Trim(CStr(Me.TextBox1.Tag)) & "|" & Trim(CStr(Me.TextBox2.Tag)) & ",用户组:" & Trim(Me.TextBox2.Text))
            End If

        Else '编辑

            ' An edit picks one of three updates. A renamed group rewrites every column and needs
            ' the duplicate check. An unchanged name with a changed branch rewrites the branch and
            ' the numbers. Otherwise only the numbers change. Each one matches on the old name in
            ' m_strGroupName.
            If m_strGroupName <> Trim(Me.TextBox2.Text) Then
                sqlstr = "Select Group_Name From User_Group WHERE Group_Name='" & QuoteSql(Trim(Me.TextBox2.Text)) & "'"
                mds = GetDateSet(sqlstr, True, False)

                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                        mds.Clear()
                        MsgBox("已经存在用户组名称 " & Trim(Me.TextBox2.Text) & " 的信息！", MsgBoxStyle.Exclamation, "提示")
                        Exit Function
                    End If
                    mds.Clear()
                End If

                sqlstr = "Update User_Group Set Group_Name='" & QuoteSql(Trim(Me.TextBox2.Text)) & "',Chain_No='" & QuoteSql(Trim(CStr(Me.TextBox1.Tag))) & "',Chain_Name='" & QuoteSql(Trim(CStr(Me.TextBox2.Tag))) & "'"
                sqlstr = sqlstr & ",RoomRate1=" & Trim(Me.IntInput1.Value.ToString) & ",RoomRate2=" & Trim(Me.IntInput2.Value.ToString) & ",ReportDays=" & Trim(Me.IntInput3.Value.ToString)
                sqlstr = sqlstr & ",CashCheckMax=" & Trim(Me.IntInput5.Value.ToString) & ",ReSitedDays=" & Trim(Me.IntInput6.Value.ToString) & " WHERE Group_Name='" & QuoteSql(Trim(m_strGroupName)) & "'"
                SaveItem = RunCommSql(sqlstr, True, False, False)

                If SaveItem Then WriteUsedInform("修改用户组:所属分店" & Trim(CStr(Me.TextBox1.Tag)) & "|" & Trim(CStr(Me.TextBox2.Tag)) & ",用户组:" & Trim(Me.TextBox2.Text))
            ElseIf m_strChain_No <> Trim(CStr(Me.TextBox1.Tag)) Then
                sqlstr = "Update User_Group Set Chain_No='" & QuoteSql(Trim(CStr(Me.TextBox1.Tag))) & "',Chain_Name='" & QuoteSql(Trim(CStr(Me.TextBox2.Tag))) & "'"
                sqlstr = sqlstr & ",RoomRate1=" & Trim(Me.IntInput1.Value.ToString) & ",RoomRate2=" & Trim(Me.IntInput2.Value.ToString) & ",ReportDays=" & Trim(Me.IntInput3.Value.ToString)
                sqlstr = sqlstr & ",CashCheckMax=" & Trim(Me.IntInput5.Value.ToString) & ",ReSitedDays=" & Trim(Me.IntInput6.Value.ToString) & " WHERE Group_Name='" & QuoteSql(Trim(m_strGroupName)) & "'"
                SaveItem = RunCommSql(sqlstr, True, False, False)

                If SaveItem Then WriteUsedInform("修改用户组:所属分店" & Trim(CStr(Me.TextBox1.Tag)) & "|" & Trim(CStr(Me.TextBox2.Tag)) & ",用户组:" & Trim(Me.TextBox2.Text))
            Else
                sqlstr = "Update User_Group Set RoomRate1=" & Trim(Me.IntInput1.Value.ToString) & ",RoomRate2=" & Trim(Me.IntInput2.Value.ToString)
                sqlstr = sqlstr & ",ReportDays=" & Trim(Me.IntInput3.Value.ToString) & ",CashCheckMax=" & Trim(Me.IntInput5.Value.ToString)
                sqlstr = sqlstr & ",ReSitedDays=" & Trim(Me.IntInput6.Value.ToString) & " WHERE Group_Name='" & QuoteSql(Trim(m_strGroupName)) & "'"
                SaveItem = RunCommSql(sqlstr, True, False, False)

                If SaveItem Then WriteUsedInform("修改用户组:所属分店" & Trim(CStr(Me.TextBox1.Tag)) & "|" & Trim(CStr(Me.TextBox2.Tag)) & ",用户组:" & Trim(Me.TextBox2.Text))
            End If
        End If

        Exit Function

MyError:
        ' SaveItem keeps whatever value it had when the error occurred.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Branch picker opened with the current number preselected; allowing a clear lets the user
        ' choose all branches.
        Dim frm As frmChainListSel = New frmChainListSel
        frm.m_blnCanSelClear = True
        frm.m_strSelChainNo = Trim(CStr(Me.TextBox1.Tag))
        frm.ShowDialog()

        If frm.m_blnUpdateFlag Then
            If frm.m_strSelChainNo = "" Then '所选分店号为空，表示选择所有分店
                Me.TextBox1.Text = "<所有>"
                ' The "<所有>" marker is stored in the tag, so SaveItem's non-empty check passes and
                ' the marker is saved as Chain_No with an empty Chain_Name.
                Me.TextBox1.Tag = "<所有>"
                Me.TextBox2.Tag = ""
            Else
                Me.TextBox1.Tag = Trim(frm.m_strSelChainNo)
                Me.TextBox2.Tag = Trim(frm.m_strSelChainName)
                Me.TextBox1.Text = CStr(Me.TextBox1.Tag & "|" & Me.TextBox2.Tag)
            End If
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click

        On Error GoTo MyError
        '为用户组添加分店信息

        If m_lngGroupNo = 0 Then
            ' Group_No is 0 until InitItemInfor reads it, which happens only in edit mode.
            ShowTostMessage(Me, "请先保存用户组信息！", 2000, True)
            Exit Sub
        End If

        Dim strTemp1 As String = ""
        Dim strTemp2 As String = ""
        Dim blnTemp As Boolean = False

        Dim frm As frmChainListSel = New frmChainListSel
        ' Clearing is not offered here, and no branch is preselected.
        frm.m_blnCanSelClear = False
        frm.m_strSelChainNo = ""

        frm.ShowDialog()

        If frm.m_blnUpdateFlag Then
            strTemp1 = Trim(frm.m_strSelChainNo)
            strTemp2 = Trim(frm.m_strSelChainName)
            ' Unlike Button3, this stores the all-branches choice in the list as an empty
            ' Chain_No.
            If strTemp1 = "<所有>" Then
                strTemp1 = ""
            End If
            blnTemp = True
        End If
        frm.Dispose()
        frm = Nothing

        If blnTemp Then

            ' The guard skips the insert when this group already lists the branch, so picking the
            ' same branch twice leaves one row.
            sqlstr = "IF NOT EXISTS (SELECT ListNo FROM User_Group_Chain WHERE Group_No=" & Trim(m_lngGroupNo.ToString) & " AND Chain_No='" & QuoteSql(Trim(strTemp1)) & "')"
            sqlstr = sqlstr & " INSERT INTO User_Group_Chain(Group_No,Chain_No,Chain_Name)VALUES(" & Trim(m_lngGroupNo.ToString) & ",'" & QuoteSql(Trim(strTemp1)) & "','" & QuoteSql(Trim(strTemp2)) & "')"

            If RunCommSql(sqlstr, True, False, False) Then
                Me.RefreshChainList()
            End If
        End If

        Exit Sub
MyError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub RefreshChainList()
        On Error GoTo MyError
        ' Index of the row selected after refilling; 0 selects the first branch.
        Dim intListIndex As Integer = 0
        ' Because the list is cleared before the query and errors are cleared silently, a failed
        ' query leaves an empty list.
        Me.ListView1.Items.Clear()
        sqlstr = "SELECT ListNo,Chain_No,Chain_Name FROM User_Group_Chain WHERE Group_No=" & Trim(m_lngGroupNo.ToString) & " ORDER BY Chain_No ASC"
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim item As ListViewItem
                ' The row count becomes the last index, e.g. 3 rows run the loop for i = 0 to 2.
                Dim nn As Long = mds.Tables(0).Rows.Count
                If nn > 0 Then
                    nn -= 1
                    For i As Long = 0 To nn
                        item = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Chain_No")) Then
                            item.Text = mds.Tables(0).Rows(CInt(i))("Chain_No").ToString
                        Else
                            item.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("Chain_Name")) Then
                            item.SubItems.Add(Trim(mds.Tables(0).Rows(CInt(i))("Chain_Name").ToString))
                        Else
                            item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(CInt(i))("ListNo")) Then
                            item.Tag = Trim(CStr(mds.Tables(0).Rows(CInt(i))("ListNo")))
                        Else
                            ' A row without a ListNo gets the tag "0", which ButtonX2 refuses to
                            ' delete.
                            item.Tag = "0"
                        End If
                        Me.ListView1.Items.Add(item)
                    Next
                End If
            End If
            mds.Clear()
        End If
        If Me.ListView1.Items.Count > intListIndex Then
            Me.ListView1.Items(intListIndex).Selected = True
        End If
        Exit Sub
MyError:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click

        On Error GoTo MyError

        If Me.ListView1.Items.Count > 0 AndAlso Me.ListView1.SelectedItems.Count > 0 Then
            Dim strTemp1 As String = Trim(CStr(Me.ListView1.SelectedItems.Item(0).Tag))

            ' The tag "0" marks a row with no ListNo; an empty tag is also rejected.
            If strTemp1 = "" Or strTemp1 = "0" Then
                ShowTostMessage(Me, "请选择要删除的分店信息！", 3000, True)
                Exit Sub
            End If

            If MsgBox("确实要删除分店" & Me.ListView1.SelectedItems.Item(0).Text & "|" & Me.ListView1.SelectedItems.Item(0).SubItems.Item(1).Text & "的使用权限吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then

                ' ListNo goes into the statement unquoted, as a number taken from the list item's
                ' tag.
                sqlstr = "DELETE FROM User_Group_Chain WHERE ListNo=" & Trim(strTemp1)
                If RunCommSql(sqlstr, True, False, False) Then
                    ' The log reads the selected item before RefreshChainList, which clears the
                    ' list and drops the selection.
                    WriteUsedInform("删除用户组对" & Me.ListView1.SelectedItems.Item(0).Text & "|" & Me.ListView1.SelectedItems.Item(0).SubItems.Item(1).Text & "的使用权限.")
                    Me.RefreshChainList()
                End If
            End If
        End If

        Exit Sub

MyError:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Doubles each single quote so a value can sit inside a quoted SQL literal, e.g. a'b is
    ''' written as 'a''b' in the statement.
    ''' </summary>
    Private Shared Function QuoteSql(ByVal value As String) As String
        Return Replace(value, "'", "''")
    End Function

End Class
