''' <summary>
''' Shows user groups and their login users as a three-level tree (root, group, user), filtered by
''' the branch chosen in ComboBox1, and lets the user add, edit or delete groups and users through
''' dialogs or delete statements. On load, permission checks enable the buttons and the combo,
''' InitBasic fills the combo and selects the current branch, and RefreshItem queries User_Group and
''' User_QuanXian into m_mds1 and m_mds2 and builds the tree. Every button handler works out what is
''' selected from the node Tag: "TVROOT" for the root, "TVMID" for a group, or the user number for a
''' user. The flag m_blnFristRef keeps the combo's change event from refreshing while loading. After
''' a dialog reports a change, or a delete succeeds, RefreshItem rebuilds the whole tree.
''' </summary>
Public Class frmLoginUser
    Inherits DevComponents.DotNetBar.OfficeForm
    '==========================================================================================
    '单据名称： 系统登录用户管理列表操作(加/减/改)界面
    '创建日期:  2007-05-15
    '==========================================================================================
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Holds the User_Group rows for the current filter; RefreshItem replaces it on every call and
    ''' clears its rows once the tree is built, so it keeps no rows between refreshes.
    ''' </summary>
    Public m_mds1 As New DataSet
    ''' <summary>
    ''' Holds the User_QuanXian (user) rows matching the same filter as m_mds1; it is filled and
    ''' cleared in the same RefreshItem call.
    ''' </summary>
    Public m_mds2 As New DataSet
    ''' <summary>
    ''' True only while Load runs, so that setting ComboBox1.Text in InitBasic does not trigger a
    ''' RefreshItem before Load makes its own call.
    ''' </summary>
    Private m_blnFristRef As Boolean
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 释放数据集（子过程）
    '==========================================================================================
    Private Sub frmLoginUser_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Any error while releasing the datasets is cleared and ignored, so disposing the form
        ' never raises from here.
        On Error GoTo err_Renamed
        m_mds1.Dispose()
        m_mds2.Dispose()
        m_mds1 = Nothing
        m_mds2 = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 控制按键事件（子过程）
    '==========================================================================================
    Private Sub frmLoginUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the close button's handler, so the key closes the form the same way
        ' as a click.
        If e.KeyCode = Keys.Escape Then
            Call ButtonX7_Click(sender, e)
        End If
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 初始化(子过程)
    '==========================================================================================
    Private Sub frmLoginUser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The order matters: InitBasic must fill ComboBox1 and set its text to the current branch
        ' before RefreshItem, because RefreshItem takes its filter from ComboBox1.Text.
        Call SetFormIcon(Me)
        '-------初始化变量--------
        m_blnFristRef = True
        '------初始化用户权限--------
        Call InitUserLimit()
        Call InitBasic()
        Call RefreshItem()
        ' Without permission "men_bar329" the combo is disabled, so the user stays on the current
        ' branch chosen by InitBasic.
        If GetUserLimits("men_bar329") = True Then
            ComboBox1.Enabled = True
        Else
            ComboBox1.Enabled = False
        End If
        ' Cleared only after the first fill, so from now on each change of selection in the combo
        ' rebuilds the tree.
        m_blnFristRef = False
        ' Starts false; ButtonX5_Click sets it true after a user is edited, and since it is public
        ' a caller can read it after the form closes.
        m_blnUpdateFlag = False
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 初始化用户菜单的控制权限（子过程）
    '==========================================================================================
    Private Sub InitUserLimit()
        '----添加用户组----
        If GetUserLimits("men_bar324") = True Then
            ' Each group button is enabled by its own permission key; the user buttons ButtonX4 to
            ' ButtonX6 are not changed here.
            ButtonX1.Enabled = True
        Else
            ButtonX1.Enabled = False
        End If
        '----编辑用户组----
        If GetUserLimits("men_bar325") = True Then
            ButtonX2.Enabled = True
        Else
            ButtonX2.Enabled = False
        End If
        '----删除用户组----
        If GetUserLimits("men_bar326") = True Then
            ButtonX3.Enabled = True
        Else
            ButtonX3.Enabled = False
        End If
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 初始化基础下拉列表（子过程）
    '==========================================================================================
    Private Sub InitBasic()
        On Error GoTo err_Renamed
        Dim lngLen1, lngLen2 As Long
        Dim strColType As String
        Dim strItemGroup As String

        ' The combo entries are, in order: the fixed "<所有>" (no filter), "<控制所有>", the current
        ' branch, then every other branch; branch entries take the form "No|Name", and other
        ' handlers split at the first "|" to get the number back.
        ComboBox1.Items.Clear()
        '--------加入所有--------------
        ComboBox1.Items.Add("<所有>")
        '-------加入控制所有--------
        ComboBox1.Items.Add("<控制所有>")
        '--------加入本店号及本店名----------
        strItemGroup = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strItemGroup)
        '-------读取基础信息-------
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        sqlstr = sqlstr & " WHERE Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        ' mds and sqlstr are shared variables declared outside this form, so their previous
        ' contents are overwritten here.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngLen1 = mds.Tables(0).Rows.Count
                If lngLen1 > 0 Then
                    lngLen1 = lngLen1 - 1
                    For lngLen2 = 0 To lngLen1
                        If Not IsDBNull(mds.Tables(0).Rows(lngLen2)("Basic_Type")) Then
                            strColType = Trim(mds.Tables(0).Rows(lngLen2)("Basic_Type"))
                        Else
                            strColType = ""
                        End If
                        ' Only rows whose Basic_Type is "分店名称" become entries; the query sets that
                        ' value for every row, so every returned branch is added.
                        Select Case strColType
                            Case "分店名称"
                                ' A null number or name leaves that side empty; for example, a
                                ' null number with the name "East" gives "|East", which
                                ' RefreshItem turns into an empty branch number.
                                If Not IsDBNull(mds.Tables(0).Rows(lngLen2)("ItemNo")) Then
                                    strItemGroup = Trim(mds.Tables(0).Rows(lngLen2)("ItemNo").ToString)
                                Else
                                    strItemGroup = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngLen2)("ItemText")) Then
                                    strItemGroup = strItemGroup & "|" & Trim(mds.Tables(0).Rows(lngLen2)("ItemText").ToString)
                                Else
                                    strItemGroup = strItemGroup & "|"
                                End If
                                ComboBox1.Items.Add(strItemGroup)
                        End Select
                    Next
                End If
            End If
            ' Only the rows are cleared; the shared dataset object stays allocated.
            mds.Clear()
        End If
        '-------设置为本店---------
        strItemGroup = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Setting the text while m_blnFristRef is still true raises no refresh, because
        ' ComboBox1_SelectedIndexChanged skips it.
        ComboBox1.Text = strItemGroup
        Exit Sub
' An error leaves the combo with whatever entries were added before it, and it is silently
' cleared.
err_Renamed:
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 刷新列表(子过程)
    '==========================================================================================
    Private Sub RefreshItem()
        On Error GoTo err_Renamed
        Dim i As Long
        Dim j As Long
        Dim lngLen2 As Long
        Dim strUserName, strUserNo As String
        Dim strGroupNo As String
        Dim objNode, objNode3, objNode2 As TreeNode
        Dim lngLen1 As Long
        Dim strChainNo As String
        '-------构建当前分店号--------
        strChainNo = Trim(ComboBox1.Text)
        If strChainNo <> "<所有>" Then
            If strChainNo = "<控制所有>" Then
                strChainNo = "<控制所有>"
            Else
                lngLen2 = InStr(strChainNo, "|")
                If lngLen2 > 0 Then
                    strChainNo = Mid(strChainNo, 1, lngLen2 - 1)
                Else
                    strChainNo = ""
                End If
            End If
        End If
        '--------读入到的数据到树视图控件中---------
        TreeView1.Nodes.Clear()
        ' The root is tagged "TVROOT"; group nodes get "TVMID" and user nodes get their user
        ' number, and the button handlers branch on these tags.
        objNode2 = TreeView1.Nodes.Add("tvgroupr", "系统登录管理", 0, 0)
        objNode2.Tag = "TVROOT"
        If strChainNo <> "<所有>" Then
            If strChainNo = "<控制所有>" Then
                ' "<控制所有>" selects the groups stored with the literal Chain_No "<所有>", which is
                ' the branch number that ButtonX1_Click passes when adding a group in that mode.
                sqlstr = "SELECT * FROM User_Group WHERE Chain_No='<所有>' ORDER BY Group_No ASC"
            Else
                sqlstr = "SELECT * FROM User_Group WHERE Chain_No='" & Replace(strChainNo, "'", "''") & "' ORDER BY Group_No ASC"
            End If
        Else
            sqlstr = "SELECT * FROM User_Group ORDER BY Group_No ASC"
        End If
        m_mds1 = GetDateSet(sqlstr, True, False)
        If strChainNo <> "<所有>" Then
            If strChainNo = "<控制所有>" Then
                ' Users are joined to groups on Group_No, so only users whose group belongs to the
                ' same branch filter are loaded.
                sqlstr = "Select a.* From User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No"
                sqlstr = sqlstr & " And b.Chain_No='<所有>' ORDER BY a.Group_No ASC"
            Else
                sqlstr = "Select a.* From User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No"
                sqlstr = sqlstr & " And b.Chain_No='" & Replace(strChainNo, "'", "''") & "' ORDER BY a.Group_No ASC"
            End If
        Else
            sqlstr = "Select * From User_QuanXian ORDER BY Group_No ASC"
        End If
        m_mds2 = GetDateSet(sqlstr, True, False)
        ' Ends up as the last user row index, or -1 when there is no dataset, no table or no row,
        ' in which case the inner user loop is skipped.
        lngLen2 = -1
        If m_mds2 Is Nothing Then
        Else
            If m_mds2.Tables.Count > 0 Then
                '-------登录用户--------------
                lngLen2 = m_mds2.Tables(0).Rows.Count
                If lngLen2 > 0 Then
                    lngLen2 = lngLen2 - 1
                Else
                    lngLen2 = -1
                End If
            End If
        End If
        '--------开始载入-------------
        If m_mds1 Is Nothing Then
        Else
            If m_mds1.Tables.Count > 0 Then
                '----------载入项目----------
                lngLen1 = m_mds1.Tables(0).Rows.Count
                If lngLen1 > 0 Then
                    lngLen1 = lngLen1 - 1
                    ' Each group scans all user rows and attaches those whose trimmed Group_No
                    ' matches; a group with a null Group_Name is skipped together with its users.
                    For i = 0 To lngLen1
                        If Not IsDBNull(m_mds1.Tables(0).Rows(i)("Group_Name")) Then
                            objNode = objNode2.Nodes.Add("tvmid", Trim(m_mds1.Tables(0).Rows(i)("Group_Name").ToString), 1, 1)
                            objNode.Tag = "TVMID"
                            strGroupNo = Trim(m_mds1.Tables(0).Rows(i)("Group_No").ToString)
                            '--------载入用户----------
                            If lngLen2 >= 0 Then
                                For j = 0 To lngLen2
                                    If Not IsDBNull(m_mds2.Tables(0).Rows(j)("Group_No")) Then
                                        If strGroupNo = Trim(m_mds2.Tables(0).Rows(j)("Group_No")) Then
                                            '-------显示用户-------
                                            strUserNo = Trim(m_mds2.Tables(0).Rows(j)("Use_No").ToString)
                                            strUserName = Trim(m_mds2.Tables(0).Rows(j)("Use_Name").ToString)
                                            ' User node text is "UseNo|UseName", for example
                                            ' "A01|Li"; the Tag holds "A01", which the edit and
                                            ' delete handlers use as the key, while ButtonX5 takes
                                            ' the name from after the "|".
                                            objNode3 = objNode.Nodes.Add("tvitem", strUserNo & "|" & strUserName, 2, 2)
                                            objNode3.Tag = strUserNo
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    Next
                End If
            End If
            ' The rows are no longer needed once the nodes exist, so they are cleared; the dataset
            ' objects themselves stay allocated.
            m_mds1.Clear()
        End If
        If m_mds2 Is Nothing Then
        Else
            m_mds2.Clear()
        End If
        If TreeView1.Nodes.Count > 0 Then
            ' Expands the root and every group, so all users are visible after each refresh.
            TreeView1.Nodes(0).ExpandAll()
        End If
        Exit Sub
err_Renamed:
        ' On an error the partly loaded rows are cleared, but the tree keeps whatever nodes were
        ' already added.
        If m_mds1 Is Nothing Then
        Else
            m_mds1.Clear()
        End If
        If m_mds2 Is Nothing Then
        Else
            m_mds2.Clear()
        End If
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 添加确定操作(子过程)
    '==========================================================================================
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_Renamed
        Dim lngLen1 As Integer
        Dim strChainNo As String
        Dim strChainName As String
        strChainName = ""
        ' The name is the text after the first "|". With no "|", InStr returns 0, so the name
        ' becomes the whole text and the number becomes "".
        strChainNo = Trim(ComboBox1.Text)
        If strChainNo <> "<所有>" Then
            If strChainNo = "<控制所有>" Then
                strChainNo = "<控制所有>"
            Else
                lngLen1 = InStr(strChainNo, "|")
                strChainName = Mid(strChainNo, lngLen1 + 1)
                If lngLen1 > 0 Then
                    strChainNo = Mid(strChainNo, 1, lngLen1 - 1)
                Else
                    strChainNo = ""
                End If
            End If
        Else
            strChainNo = ""
        End If
        Dim frmLoginGroupAdd1 As New frmLoginGroupAdd
        With frmLoginGroupAdd1
            .m_blnNewFlag = True
            ' strChainNo cannot be "<所有>" here, because that selection was already turned into "";
            ' so "<所有>" and text without "|" both pass an empty number and name.
            If strChainNo = "<所有>" Or strChainNo = "" Then
                .m_strChainNo = ""
                .m_strChainName = ""
            ElseIf strChainNo = "<控制所有>" Then
                ' A group added under "<控制所有>" is stored with the branch number "<所有>", which is
                ' what RefreshItem's "<控制所有>" query reads back.
                .m_strChainNo = "<所有>"
                .m_strChainName = "<控制所有>"
            Else
                .m_strChainNo = strChainNo
                .m_strChainName = strChainName
            End If
            .m_strGroupName = ""
            .ShowDialog()
        End With
        ' The tree is rebuilt only when the dialog reports that it saved something.
        If frmLoginGroupAdd1.m_blnUpdateFlag = True Then
            '---------刷新列表---------
            Call RefreshItem()
        End If
        frmLoginGroupAdd1.Dispose()
        frmLoginGroupAdd1 = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 关闭窗口(子过程)
    '==========================================================================================
    Private Sub ButtonX7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        Me.Close()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 修改确定操作(子过程)
    '==========================================================================================
    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_Renamed
        ' When no node is selected, reading SelectedNode.Tag raises an error that the handler
        ' clears, so the click does nothing.
        If TreeView1.Nodes.Count > 0 Then
            If TreeView1.SelectedNode.Tag = "TVMID" Then
                Dim frmLoginGroupAdd1 As New frmLoginGroupAdd
                With frmLoginGroupAdd1
                    .m_strChainNo = ""
                    .m_strChainName = ""
                    .m_blnNewFlag = False
                    ' The group is passed to the dialog only by its displayed name; the branch
                    ' fields are left empty for editing.
                    .m_strGroupName = Trim(TreeView1.SelectedNode.Text)
                    .ShowDialog()
                End With
                If frmLoginGroupAdd1.m_blnUpdateFlag = True Then
                    ' Only the node text is renamed; the tree is not rebuilt, so the group's
                    ' position and users stay as they were.
                    TreeView1.SelectedNode.Text = Trim(frmLoginGroupAdd1.m_strGroupName)
                End If
                frmLoginGroupAdd1.Dispose()
                frmLoginGroupAdd1 = Nothing
            Else
                MsgBox("请选择要修改的用户组名称！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
            End If
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 删除用户组(子过程)
    '==========================================================================================
    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo err_Renamed
        Dim strName As String
        If TreeView1.Nodes.Count > 0 Then
            If TreeView1.SelectedNode.Tag = "TVMID" Then
                ' Only a Yes answer continues; any other answer leaves the data untouched.
                If MsgBox("确实要删除选择的用户组吗？" & Chr(13) & Chr(13) & _
                "一旦删除,该用户组下的所有用户将自动删除！请谨慎操作！", _
                MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                    Exit Sub
                End If
                strName = Trim(TreeView1.SelectedNode.Text)
                ' The delete matches on Group_Name, so every User_Group row with that name is
                ' removed, whatever its branch.
                sqlstr = "Delete From User_Group WHERE Group_Name='" & Replace(strName, "'", "''") & "'"
                ' The tree is refreshed and the action is logged only when the statement reports
                ' success.
                If RunCommSql(sqlstr, True, False, False) = True Then
                    '---------刷新列表---------
                    Call RefreshItem()
                    '-----写入操作日期-----
                    WriteUsedInform("删除用户组:" & Trim(strName))
                End If
            Else
                MsgBox("请选择要删除的用户组名称！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
            End If
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 添加确定操作(子过程)
    '==========================================================================================
    Private Sub ButtonX4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_Renamed
        Dim lngLen1 As Integer
        Dim strChainNo As String
        strChainNo = Trim(ComboBox1.Text)
        ' Unlike ButtonX1_Click, "<控制所有>" is mapped straight to the branch number "<所有>" here, and
        ' "<所有>" or text without "|" gives "".
        If strChainNo <> "<所有>" Then
            If strChainNo = "<控制所有>" Then
                strChainNo = "<所有>"
            Else
                lngLen1 = InStr(strChainNo, "|")
                If lngLen1 > 0 Then
                    strChainNo = Mid(strChainNo, 1, lngLen1 - 1)
                Else
                    strChainNo = ""
                End If
            End If
        Else
            strChainNo = ""
        End If
        Dim frmLoginUserAdd1 As New frmLoginUserAdd
        With frmLoginUserAdd1
            .m_blnNewFlag = True
            ' The new user dialog gets only the branch number; group, name and number start empty.
            .m_strChainNo = strChainNo
            .m_strGroupName = ""
            .m_strUserName = ""
            .m_strUserNo = ""
            .ShowDialog()
        End With
        ' The tree is rebuilt only when the dialog reports that a user was saved.
        If frmLoginUserAdd1.m_blnUpdateFlag = True Then
            '---------刷新列表---------
            Call RefreshItem()
        End If
        frmLoginUserAdd1.Dispose()
        frmLoginUserAdd1 = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 编辑用户(子过程)
    '==========================================================================================
    Private Sub ButtonX5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo err_Renamed
        Dim lngLen1, lngLen2 As Integer
        Dim strChainNo As String
        Dim strTag As String
        Dim strUserName As String
        ' The branch number is parsed the same way as in ButtonX4_Click, so the dialog sees the
        ' same branch for adding and editing.
        strChainNo = Trim(ComboBox1.Text)
        If strChainNo <> "<所有>" Then
            If strChainNo = "<控制所有>" Then
                strChainNo = "<所有>"
            Else
                lngLen1 = InStr(strChainNo, "|")
                If lngLen1 > 0 Then
                    strChainNo = Mid(strChainNo, 1, lngLen1 - 1)
                Else
                    strChainNo = ""
                End If
            End If
        Else
            strChainNo = ""
        End If
        If TreeView1.Nodes.Count > 0 Then
            ' The Tag tells the node kind apart: "TVROOT" and "TVMID" are rejected below, and any
            ' other value is taken as the user number.
            strTag = Trim(TreeView1.SelectedNode.Tag)
            If strTag = "TVROOT" Or strTag = "TVMID" Then
                MsgBox("请选择要修改的用户名称！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            '--------获取用户名称-------
            strUserName = Trim(TreeView1.SelectedNode.Text)
            ' The name is the text after the first "|"; for example, "A01|Li" gives "Li".
            lngLen2 = InStr(strUserName, "|")
            strUserName = Mid(strUserName, lngLen2 + 1)
            '---------------
            Dim frmLoginUserAdd1 As New frmLoginUserAdd
            With frmLoginUserAdd1
                .m_strChainNo = strChainNo
                .m_blnNewFlag = False
                ' A user node's parent is always its group node, so the parent's text gives the
                ' group name.
                .m_strGroupName = Trim(TreeView1.SelectedNode.Parent.Text)
                .m_strUserName = strUserName
                .m_strUserNo = strTag
                .ShowDialog()
            End With
            If frmLoginUserAdd1.m_blnUpdateFlag = True Then
                '---------刷新列表---------
                Call RefreshItem()
                ' Set true only in this handler, which tells a caller reading it that a user was
                ' changed while the form was open.
                m_blnUpdateFlag = True
            End If
            frmLoginUserAdd1.Dispose()
            frmLoginUserAdd1 = Nothing
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 删除用户(子过程)
    '==========================================================================================
    Private Sub MButton6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo err_Renamed
        Dim strTag As String
        Dim strUserName As String
        If TreeView1.Nodes.Count > 0 Then
            ' Reading the Tag when no node is selected raises an error that the handler clears.
            strTag = Trim(TreeView1.SelectedNode.Tag)
            strUserName = Trim(TreeView1.SelectedNode.Text)
            If strTag = "TVROOT" Or strTag = "TVMID" Then
                MsgBox("请选择要删除的用户名称！", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "提示")
                Exit Sub
            End If
            If MsgBox("确实要删除选择的用户吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
            ' The delete matches on the user number taken from the node Tag, not on the displayed
            ' name.
            sqlstr = "Delete From User_QuanXian WHERE Use_No='" & Replace(Trim(strTag), "'", "''") & "'"
            ' The refresh and the log entry, which records both the number and the name, happen
            ' only when the delete succeeds.
            If RunCommSql(sqlstr, True, False, False) = True Then
                '---------刷新列表---------
                Call RefreshItem()
                '-----写入操作日期-----
                WriteUsedInform("删除用户:" & "用户号:" & Trim(strTag) & ",用户名:" & Trim(strUserName))
            End If
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================

    '==========================================================================================
    '模块名: 刷新(子过程)
    '==========================================================================================
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_Renamed
        ' Skipped during Load, because Load calls RefreshItem itself after the combo is set.
        If m_blnFristRef = False Then
            '---------刷新列表---------
            Call RefreshItem()
            ' Focus moves back to the tree, so the buttons that read the tree's selection can be
            ' used right after changing the filter.
            TreeView1.Focus()
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '==========================================================================================
    'END
    '==========================================================================================
End Class
