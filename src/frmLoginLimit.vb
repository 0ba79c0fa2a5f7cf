Option Strict Off
Option Explicit On
''' <summary>
''' Edits which menu modules each user group may use. It fills a chain filter, a list of groups and
''' a two-level module tree, and writes the tree's check marks back to Sys_Group_Quanxian.Use_Flag.
''' </summary>
Public Class frmLoginLimit
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Load resets this to False and a successful save sets it to True, so code holding the form
    ''' can tell after it closes whether any permissions were written.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean

    ''' <summary>
    ''' Stays True from Load until the first timer tick has filled every control, so the change and
    ''' check handlers ignore the events raised while the code fills the controls.
    ''' </summary>
    Dim m_blnFristRef As Boolean = True
    Dim m_blnModifyFlag As Boolean = False

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Escape goes through the close button's handler, so both ways of leaving the form behave the
    ''' same.
    ''' </summary>
    Private Sub frmLoginLimit_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call ButtonX3_Click(sender, e)
        End If
    End Sub
    ''' <summary>
    ''' Load only sets up the app list and the controls that depend on the user's rights. The
    ''' database-driven lists are filled later by the one-shot timer.
    ''' </summary>
    Private Sub frmLoginLimit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        m_blnFristRef = True

        ' Must run before the first RefreshItem, which reads this panel's selection to choose the
        ' App_TypeID.
        InitAppNameList()
        ' A user without this module right cannot change the chain filter or copy permissions. The
        ' disabled chain combo also makes RefreshItem leave a fixed set of modules out of the
        ' tree.
        If GetUserLimits("men_bar329") Then
            Me.ComboBox3.Enabled = True
            Me.ButtonX4.Enabled = True
        Else
            Me.ComboBox3.Enabled = False
            Me.ButtonX4.Enabled = False
        End If

        Me.Timer1.Enabled = True
        Me.m_blnUpdateFlag = False
    End Sub
    ''' <summary>
    ''' The tick disables the timer first, so it runs only once. The order matters: InitBasic sets
    ''' ComboBox3's text, RefreshGroupInfo reads that text to filter the groups and selects the
    ''' first one, and RefreshItem then loads that group's tree.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Me.Timer1.Enabled = False
        Call InitBasic()

        Call RefreshGroupInfo()
        ' ComboBox1 holds group names and ComboBox2 holds group numbers at the same index, so the
        ' selected name's index gives the group number.
        If Me.ComboBox1.Items.Count > 0 Then
            Call RefreshItem(Trim(Me.ComboBox2.Items(Me.ComboBox1.SelectedIndex)))
        End If

        ' Cleared only at the end, so the SelectedIndexChanged raised when RefreshGroupInfo
        ' selects index 0 does not load the tree a second time.
        m_blnFristRef = False
    End Sub
    ''' <summary>
    ''' Fills the chain filter with two special entries, the current chain and then every other
    ''' chain as "No|Name". Any error ends the fill silently, leaving whatever items were already
    ''' added.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo InitBasicErr
        Dim r As Long
        Dim i As Long
        Dim strTitle As String
        Dim strItem As String

        Me.ComboBox3.Items.Clear()
        Me.ComboBox3.Items.Add("<所有>")
        Me.ComboBox3.Items.Add("<控制所有>")
        ' The current chain is added here because the query below leaves it out, so it appears
        ' exactly once and always third.
        strItem = Trim$(main_ParamList.m_strSelChainNo) & "|" & Trim$(main_ParamList.m_strSelChainName)
        Me.ComboBox3.Items.Add(strItem)
        ' Every row gets the same constant Basic_Type and IdTemp, so the Select Case below accepts
        ' all of them. Ordering by the constant gives no particular order among the chains.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' Single quotes are doubled so the chain number stays inside the SQL string literal.
        sqlstr = sqlstr & " WHERE Chain_No<>'" & Replace(Trim$(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                r = mds.Tables(0).Rows.Count
                If r > 0 Then
                    ' Turns the row count into the last index for the 0-based loop. For example, 3
                    ' rows give i = 0 to 2.
                    r = r - 1
                    For i = 0 To r
                        If IsDBNull(mds.Tables(0).Rows(i)("Basic_Type")) = False Then
                            strTitle = Trim$(mds.Tables(0).Rows(i)("Basic_Type"))
                        Else
                            strTitle = ""
                        End If
                        Select Case strTitle
                            Case "分店名称"
                                ' Builds "No|Name". For example, ItemNo "002" and ItemText "East"
                                ' give "002|East", and a null name gives "002|".
                                If IsDBNull(mds.Tables(0).Rows(i)("ItemNo")) = False Then
                                    strItem = Trim$(mds.Tables(0).Rows(i)("ItemNo").ToString)
                                Else
                                    strItem = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i)("ItemText")) = False Then
                                    strItem = strItem & "|" & Trim$(mds.Tables(0).Rows(i)("ItemText").ToString)
                                Else
                                    strItem = strItem & "|"
                                End If
                                Me.ComboBox3.Items.Add(strItem)
                        End Select
                    Next
                End If
            End If
            ' mds is a dataset shared by every query on this form. It is cleared after each use,
            ' and the next query replaces it.
            mds.Clear()
        End If

        ' Selects the current chain by text, so the first RefreshGroupInfo lists that chain's
        ' groups.
        strItem = Trim$(main_ParamList.m_strSelChainNo) & "|" & Trim$(main_ParamList.m_strSelChainName)
        Me.ComboBox3.Text = strItem
        Exit Sub
InitBasicErr:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Turns the chain filter's text into a filter value, reloads the parallel group lists and
    ''' empties the tree.
    ''' </summary>
    Private Sub RefreshGroupInfo()
        On Error GoTo RefreshGroupInfoErr

        Dim i As Long
        Dim k As Long
        Dim lngPosition As Long
        Dim strChainNo As String

        ' The first special entry becomes "", meaning every group. The second becomes the literal
        ' "<所有>", matching groups stored under that chain value. "002|East" becomes "002": InStr
        ' gives 4, and Mid takes 3 characters. Text without "|" also becomes "", so every group is
        ' listed.
        strChainNo = Trim$(Me.ComboBox3.Text)
        If strChainNo = "<所有>" Then
            strChainNo = ""
        Else
            If strChainNo = "<控制所有>" Then
                strChainNo = "<所有>"
            Else
                lngPosition = InStr(strChainNo, "|")
                If lngPosition > 0 Then
                    strChainNo = Mid$(strChainNo, 1, lngPosition - 1)
                Else
                    strChainNo = ""
                End If
            End If
        End If
        Me.ComboBox1.Items.Clear()
        Me.ComboBox2.Items.Clear()
        ' The tree is cleared here as well, so it never shows a previous group's permissions when
        ' the new list is empty.
        Me.TreeView1.Nodes.Clear()

        If strChainNo = "" Then
            sqlstr = "SELECT Group_No,Group_Name FROM User_Group ORDER BY Group_No ASC"
        Else
            If strChainNo = "<所有>" Then
                sqlstr = "SELECT Group_No,Group_Name FROM User_Group WHERE Chain_No='<所有>' ORDER BY Group_No ASC"
            Else
                sqlstr = "SELECT Group_No,Group_Name FROM User_Group WHERE Chain_No='" & Replace(strChainNo, "'", "''") & "' ORDER BY Group_No ASC"
            End If
        End If

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    k = k - 1
                    For i = 0 To k
                        ' A row with a null name is left out of both lists, which keeps their
                        ' indices aligned.
                        If IsDBNull(mds.Tables(0).Rows(i)("Group_Name")) = False Then
                            Me.ComboBox1.Items.Add(Trim$(mds.Tables(0).Rows(i)("Group_Name").ToString))
                            Me.ComboBox2.Items.Add(Trim$(mds.Tables(0).Rows(i)("Group_No").ToString))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If


        If Me.ComboBox1.Items.Count > 0 Then
            ' Setting the index raises ComboBox1_SelectedIndexChanged, which reloads the tree
            ' unless the first fill is still running.
            Me.ComboBox1.SelectedIndex = 0
        End If

        Exit Sub
RefreshGroupInfoErr:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the tree for one group and the selected app type: a "Root" node with top-level
    ''' modules under it and their child modules one level below.
    ''' </summary>
    Private Sub RefreshItem(ByVal p_strGroupNo As String)
        On Error GoTo RefreshItemErr
        Dim i As Long
        Dim k As Long
        Dim nodeParent As System.Windows.Forms.TreeNode
        Dim nodeRoot As System.Windows.Forms.TreeNode
        Dim lngIcon As Integer
        Dim blnChecked As Boolean
        Dim strApp_TypeID As String
        Dim strModulName As String
        Dim strModulCaption As String
        Dim strParentModul As String

        ' The app type is the Tag of the first selected panel item. With no selection or an empty
        ' Tag, "0" is used.
        If Me.ItemApp.SelectedItems.Count > 0 Then
            strApp_TypeID = Trim$(Me.ItemApp.SelectedItems.Item(0).Tag)
        Else
            strApp_TypeID = "0"
        End If

        If strApp_TypeID = "" Then
            strApp_TypeID = "0"
        End If

        Me.TreeView1.Nodes.Clear()
        ' The key "Root" is what later lookups use to find top-level nodes here and in the
        ' AfterCheck handler.
        nodeRoot = Me.TreeView1.Nodes.Add("Root", "系统全部功能", 0, 0)

        ' Joins the group's permission rows (caption, Use_Flag) with the menu list, which supplies
        ' each module's parent, app type and display order.
        sqlstr = "SELECT a.Modul_Name," & _
            "a.Modul_Caption," & _
            "a.Use_Flag," & _
            "b.Parent_Modul From Sys_Group_Quanxian a, " & _
            "Sys_Menu_List b WHERE a.Modul_Name=b.Modul_Name"

        '限制连锁店只能修改用户信息
        If Me.ComboBox3.Enabled = False Then
            '不升级系统和帮助
            sqlstr = sqlstr & " AND a.Modul_Name<>'men_bar329'" & _
                " AND a.Modul_Name<>'men_bar390'" & _
                " AND a.Modul_Name<>'men_bar391'" & _
                " AND a.Modul_Name<>'men_bar464'" & _
                " AND a.Modul_Name<>'men_bar498'" & _
                " AND a.Modul_Name<>'men_bar518'"
            ' These rows are excluded too while the chain combo is disabled. Modules left out of
            ' the tree are never touched by SaveUserLimit.
            sqlstr = sqlstr & " AND a.Modul_Name<>'men_bar80'" & _
                " AND a.Modul_Name<>'men_bar81'" & _
                " AND a.Modul_Name<>'men_bar82'"
        End If

        ' The group number and app type are inserted without quotes, so SQL compares them as
        ' numbers.
        sqlstr = sqlstr & " AND a.Group_No=" & Trim$(p_strGroupNo) & _
            " AND b.App_TypeID=" & strApp_TypeID & _
            " ORDER BY b.Order_List ASC"

        ' Because rows come sorted by Order_List, a child is added only if its parent is already
        ' under Root. If the parent is missing, Item returns Nothing, the Add call raises, and the
        ' error handler keeps the partly built tree.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    k = k - 1
                    For i = 0 To k
                        '父节点
                        If IsDBNull(mds.Tables(0).Rows(i)("Parent_Modul")) = False Then
                            ' A null parent makes the module a top-level node.
                            strParentModul = CStr(mds.Tables(0).Rows(i)("Parent_Modul"))
                        Else
                            strParentModul = "Root"
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Modul_Name")) = False Then
                            strModulName = CStr(mds.Tables(0).Rows(i)("Modul_Name"))
                        Else
                            strModulName = ""
                        End If
                        '模块名称
                        If IsDBNull(mds.Tables(0).Rows(i)("Modul_Caption")) = False Then
                            strModulCaption = CStr(mds.Tables(0).Rows(i)("Modul_Caption"))
                        Else
                            strModulCaption = ""
                        End If
                        blnChecked = False
                        ' Use_Flag greater than 0 means checked. Null or 0 leaves the node
                        ' unchecked.
                        If IsDBNull(mds.Tables(0).Rows(i)("Use_Flag")) = False Then
                            If mds.Tables(0).Rows(i)("Use_Flag") > 0 Then
                                blnChecked = True
                            End If
                        End If

                        ' Icon 1 marks top-level modules and icon 2 marks children. A parent is
                        ' looked up only among Root's direct children, so a child whose parent is
                        ' itself a child cannot be placed.
                        If strParentModul = "Root" Then
                            lngIcon = 1
                            nodeParent = Me.TreeView1.Nodes.Item("Root").Nodes.Add(strModulName, strModulCaption, lngIcon, lngIcon)
                        Else
                            lngIcon = 2
                            nodeParent = Me.TreeView1.Nodes.Item("Root").Nodes.Item(strParentModul).Nodes.Add(strModulName, strModulCaption, lngIcon, lngIcon)
                        End If
                        ' Tag holds the module name that SaveUserLimit writes back. When a
                        ' top-level node is checked here it has no children yet, so the AfterCheck
                        ' cascade changes nothing.
                        nodeParent.Tag = strModulName
                        nodeParent.Checked = blnChecked
                    Next
                End If
            End If
            mds.Clear()
        End If
        If Me.TreeView1.Nodes.Count > 0 Then
            Me.TreeView1.Nodes.Item(0).ExpandAll()
        End If

        Exit Sub
RefreshItemErr:
        ' After an error, the tree is still expanded so whatever was loaded is visible.
        Me.TreeView1.ExpandAll()
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Walks both tree levels, collects checked and unchecked module names into two OR lists, then
    ''' runs one UPDATE for each list. Returns True only when each needed update succeeded. An error
    ''' shows its message and returns False.
    ''' </summary>
    Private Function SaveUserLimit(ByVal p_strGroupNo As String) As Boolean

        On Error GoTo SaveUserLimitErr
        Dim strModuleChk As String
        Dim strModuleUnChk As String
        Dim i As Integer
        Dim lngCheckCount As Integer
        Dim j As Integer
        Dim lngChildCount As Integer
        Dim blnChecked As Boolean
        Dim Res1 As Boolean
        Dim Res2 As Boolean

        strModuleChk = ""
        strModuleUnChk = ""
        SaveUserLimit = False

        lngCheckCount = Me.TreeView1.Nodes.Count
        If lngCheckCount > 0 Then
            lngCheckCount = Me.TreeView1.Nodes.Item(0).Nodes.Count
            If lngCheckCount > 0 Then
                lngCheckCount = lngCheckCount - 1
                For i = 0 To lngCheckCount
                    blnChecked = Me.TreeView1.Nodes.Item(0).Nodes.Item(i).Checked
                    If blnChecked Then
                        ' Each node appends " Or Modul_Name='x'". For example, checked A and B
                        ' give " Or Modul_Name='A' Or Modul_Name='B'".
                        strModuleChk = strModuleChk & " Or Modul_Name='" & Replace(Trim$(CStr(Me.TreeView1.Nodes.Item(0).Nodes.Item(i).Tag)), "'", "''") & "'"
                    Else
                        strModuleUnChk = strModuleUnChk & " Or Modul_Name='" & Replace(Trim$(CStr(Me.TreeView1.Nodes.Item(0).Nodes.Item(i).Tag)), "'", "''") & "'"
                    End If

                    '--------------------------------------------------------
                    '子节点
                    '--------------------------------------------------------
                    lngChildCount = Me.TreeView1.Nodes.Item(0).Nodes.Item(i).Nodes.Count
                    If lngChildCount > 0 Then
                        lngChildCount = lngChildCount - 1
                        For j = 0 To lngChildCount
                            blnChecked = Me.TreeView1.Nodes.Item(0).Nodes.Item(i).Nodes.Item(j).Checked
                            If blnChecked Then
                                strModuleChk = strModuleChk & " Or Modul_Name='" & Replace(Trim$(CStr(Me.TreeView1.Nodes.Item(0).Nodes.Item(i).Nodes.Item(j).Tag)), "'", "''") & "'"
                            Else
                                strModuleUnChk = strModuleUnChk & " Or Modul_Name='" & Replace(Trim$(CStr(Me.TreeView1.Nodes.Item(0).Nodes.Item(i).Nodes.Item(j).Tag)), "'", "''") & "'"
                            End If
                        Next
                    End If

                Next
            End If
        End If
        ' Any single entry is longer than 5 characters, so this test means "at least one module".
        ' Mid from position 4 drops the leading " Or" and leaves a harmless space.
        If strModuleChk.Length > 5 Then
            strModuleChk = Mid$(strModuleChk, 4)
        End If
        If strModuleUnChk.Length > 5 Then
            strModuleUnChk = Mid$(strModuleUnChk, 4)
        End If

        Res1 = False
        Res2 = False

        If strModuleChk.Length > 5 Then
            sqlstr = "Update Sys_Group_Quanxian Set Use_Flag=1 WHERE Group_No=" & Trim$(p_strGroupNo)
            sqlstr = sqlstr & " And (" & strModuleChk & ")"
            ' For example, group 3 with A and B checked runs: Update Sys_Group_Quanxian Set
            ' Use_Flag=1 WHERE Group_No=3 And ( Modul_Name='A' Or Modul_Name='B').
            Res1 = RunCommSql(sqlstr, True, False, False)
        Else
            ' An empty list needs no update and counts as success.
            Res1 = True
        End If
        If strModuleUnChk.Length > 5 Then
            sqlstr = "Update Sys_Group_Quanxian Set Use_Flag=0 WHERE Group_No=" & Trim$(p_strGroupNo)
            sqlstr = sqlstr & " And (" & strModuleUnChk & ")"
            Res2 = RunCommSql(sqlstr, True, False, False)
        Else
            Res2 = True
        End If


        ' The result is True only when both updates succeeded or were skipped.
        If Res1 And Res2 = True Then
            SaveUserLimit = True
        End If
        Exit Function
SaveUserLimitErr:
        ' The return value stays False, as set at the start.
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Function
    ''' <summary>
    ''' Saves the tree for the group number found at the selected name's index. On success it marks
    ''' the form as updated, logs the action and shows a 1500 ms toast.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click

        Dim strGroupNo As String
        If Me.ComboBox1.Items.Count > 0 Then
            strGroupNo = Trim$(Me.ComboBox2.Items(Me.ComboBox1.SelectedIndex))
            If SaveUserLimit(strGroupNo) Then
                Me.m_blnUpdateFlag = True
                WriteUsedInform("保存权限信息:" & Trim$(Me.ComboBox1.Text))
                ShowTostMessage(Me, "保存权限设置成功！", 1500, True)
            End If
        End If

    End Sub
    ''' <summary>
    ''' After loading has finished, choosing another group reloads its tree, and unsaved check
    ''' changes are dropped.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        If m_blnFristRef Then Exit Sub

        If Me.ComboBox1.Items.Count > 0 Then
            Call RefreshItem(Trim(Me.ComboBox2.Items(Me.ComboBox1.SelectedIndex)))
        End If
    End Sub
    ''' <summary>
    ''' Reloads the current group's tree from the database. The copy and reload buttons also call it
    ''' to show their results.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        If Me.ComboBox1.Items.Count > 0 Then
            Call RefreshItem(Trim$(Me.ComboBox2.Items(Me.ComboBox1.SelectedIndex)))
        End If
    End Sub
    ''' <summary>
    ''' Rebuilding the group list selects the first group, which reloads the tree through
    ''' ComboBox1's handler.
    ''' </summary>
    Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
        If m_blnFristRef Then Exit Sub
        Call RefreshGroupInfo()
    End Sub

    ''' <summary>
    ''' Switching app type shows the same group's modules for the newly selected type.
    ''' </summary>
    Private Sub ItemApp_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ItemApp.SelectedIndexChanged
        On Error GoTo ItemApp_SelectedIndexChanged_Err

        If m_blnFristRef Then Exit Sub
        If Me.ComboBox1.Items.Count > 0 Then
            Call RefreshItem(Trim$(Me.ComboBox2.Items(Me.ComboBox1.SelectedIndex)))
        End If
        Exit Sub
ItemApp_SelectedIndexChanged_Err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Adds one option button per row of Sys_Menu_App, in descending App_TypeID order. The shared
    ''' OptionGroup "APT" makes them mutually exclusive, and each Tag holds the App_TypeID that
    ''' RefreshItem reads.
    ''' </summary>
    Private Sub InitAppNameList()
        On Error GoTo InitAppNameList_Err
        Dim k As Integer
        Dim i As Integer
        Dim strAppName As String
        Dim objButton As DevComponents.DotNetBar.ButtonItem

        sqlstr = "SELECT App_TypeID,App_Name FROM Sys_Menu_App Order By App_TypeID DESC"
        ' Clears the shared dataset before it is replaced by this query's result.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    For i = 0 To k - 1
                        If IsDBNull(mds.Tables(0).Rows(i)("App_Name")) = False Then
                            strAppName = Trim$(mds.Tables(0).Rows(i)("App_Name"))
                        Else
                            strAppName = ""
                        End If
                        objButton = New DevComponents.DotNetBar.ButtonItem
                        objButton.Text = strAppName
                        objButton.OptionGroup = "APT"
                        If IsDBNull(mds.Tables(0).Rows(i)("App_TypeID")) = False Then
                            objButton.Tag = Trim$(mds.Tables(0).Rows(i)("App_TypeID").ToString)
                        Else
                            objButton.Tag = "0"
                        End If
                        ' The button whose type is "1" starts checked.
                        If objButton.Tag = "1" Then
                            objButton.Checked = True
                        End If
                        Me.ItemApp.Items.Add(objButton)
                    Next
                End If
            End If
            mds.Clear()
        End If
        Exit Sub
InitAppNameList_Err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' After loading, checking or unchecking a top-level module applies the same state to all its
    ''' children. The root and child nodes themselves are ignored.
    ''' </summary>
    Private Sub TreeView1_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterCheck
        On Error GoTo TreeView1_AfterCheck_Err
        If m_blnFristRef Then Exit Sub
        m_blnModifyFlag = True

        Dim objSelNode As System.Windows.Forms.TreeNode
        Dim strSelNode As String
        Dim k As Integer
        Dim i As Integer
        Dim blnChecked As Boolean

        objSelNode = e.Node
        strSelNode = objSelNode.Name
        If Trim$(strSelNode) = "Root" Then
            Exit Sub
        End If
        strSelNode = ""
        strSelNode = objSelNode.Parent.Name
        ' A child's parent is a top-level node, not "Root", so a child exits here. This is also
        ' what ends the AfterCheck events raised by the loop below.
        If Trim$(strSelNode) <> "Root" Then
            Exit Sub
        End If
        blnChecked = objSelNode.Checked
        k = objSelNode.Nodes.Count
        If k > 0 Then
            For i = 0 To k - 1
                objSelNode.Nodes.Item(i).Checked = blnChecked
            Next
        End If
        Exit Sub
TreeView1_AfterCheck_Err:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Lets the user pick a target group in a dialog, then copies the current group's permissions
    ''' to it through a stored procedure. Copying a group onto itself is refused.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo ButtonX4_Click_Err
        Dim lngSourceNo As Integer = 0
        Dim lngTargetNo As Integer = 0
        Dim objfrm As frmLoginLimitCopy
        Dim strSource As String = ""
        Dim strTarget As String = ""
        objfrm = New frmLoginLimitCopy
        objfrm.ShowDialog()
        If objfrm.m_blnUpdateFlag Then
            lngTargetNo = objfrm.m_intSelGroupNo
            strTarget = Trim$(objfrm.m_strSelGroupName)
        End If
        objfrm.Dispose()
        objfrm = Nothing
        ' A target of 0 or less means the dialog was not confirmed.
        If lngTargetNo <= 0 Then Exit Sub

        If Me.ComboBox1.Items.Count > 0 Then
            strSource = Trim$(Me.ComboBox1.Text)
            lngSourceNo = main_ParamList.StringToLong(Trim$(Me.ComboBox2.Items(Me.ComboBox1.SelectedIndex)))
            If lngSourceNo = lngTargetNo Then
                MsgBox("请选择不同的用户组,导入前后用户组不能相同!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
                Exit Sub
            End If
            ' For example, source 2 and target 5 run "EXECUTE TR_GroupQuanXianCopy 2,5".
            sqlstr = "EXECUTE TR_GroupQuanXianCopy " & Trim$(CStr(lngSourceNo)) & "," & Trim$(CStr(lngTargetNo))
            If RunCommSql(sqlstr, True, False, False) Then
                WriteUsedInform("复制权限:" & strSource & "->" & strTarget)
                ' Reloads the source group's tree once the copy succeeds.
                ButtonX1_Click(sender, e)
            End If
        Else
            MsgBox("请选择要导入权限的用户组！", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "提示")
        End If
        Exit Sub
ButtonX4_Click_Err:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs the update procedure for the selected group, then reloads its tree. With no group
    ''' selected, the index lookup raises and the handler silently ignores the error.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo ButtonX5_Click_Err
        Dim lngSourceNo As Integer = 0
        Dim strSource As String = ""
        strSource = Trim$(Me.ComboBox1.Text)
        lngSourceNo = main_ParamList.StringToLong(Trim$(Me.ComboBox2.Items(Me.ComboBox1.SelectedIndex)))
        sqlstr = "EXECUTE TR_GroupQuanXianUpdate " & Trim$(CStr(lngSourceNo))
        If RunCommSql(sqlstr, True, False, False) Then
            WriteUsedInform("重新加载权限更新:" & strSource)
            ButtonX1_Click(sender, e)
        End If
        Exit Sub
ButtonX5_Click_Err:
        Err.Clear()
    End Sub
End Class
