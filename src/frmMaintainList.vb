''' <summary>
''' Lists maintenance records for the current chain and lets the user filter, sort, print, add, edit
''' and delete them. On load, the form sets a default date range from the server clock, fills the
''' operator and type drop-downs, then queries the records. RefreshMaintainList is the single reload
''' path: every button that changes data calls it afterwards, and it rebuilds the ListView from the
''' shared sqlstr and mds fields. Each row's Tag carries its ListNo, which the edit and delete
''' handlers read back. Every handler swallows errors with On Error GoTo and Err.Clear, so a failure
''' silently ends that step.
''' </summary>
Public Class frmMaintainList 
    Private m_datServerTime As Date
    Private Sub frmMaintainList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps straight to the handler, so later steps are skipped; for example, if
        ' GetServerDate fails, the drop-downs and list stay empty.
        On Error GoTo LoadData_Err

        Me.TextBox1.Text = ""

        m_datServerTime = GetServerDate()
        ' The default start is midnight ten days before the server's date. If the server day is D,
        ' the range runs from D-10 00:00 to the end of D.
        Me.DateTime1.Value = m_datServerTime.Date.AddDays(-10)
        ' 23.99 hours is 23:59:24, so the default range ends at the last minute of the server's
        ' current day. The query below keeps hours and minutes of this bound and takes in the
        ' whole final minute, so it compares against 23:59:59.
        Me.DateTime2.Value = m_datServerTime.Date.AddHours(23.99)

        '设置列表头点击是否有效
        If ReadReportConfigSub(Me.ListView1) = True Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        '初始化数据到下航菜单
        InitBasicItem()

        '刷新列表数据
        RefreshMaintainList()
        Exit Sub

LoadData_Err:
        Err.Clear()
    End Sub


    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ColumnClick_Err
        '对列表数据排序
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub

ColumnClick_Err:
        Err.Clear()
    End Sub

#Region "窗体大小变动处理"
    Private Sub ReSizeForm()
        On Error GoTo ReSizeForm_Err
        ' GroupBox1 stretches to the right edge. With a client width of 800 and GroupBox1.Left of
        ' 8, it becomes 792 wide.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top

        ' The list is inset inside GroupBox2 by 4 pixels in width and 10 in height; with GroupBox2
        ' at 792 wide, the list is 788.
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub

ReSizeForm_Err:
        Err.Clear()
    End Sub
    Private Sub frmMaintainList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
#End Region

    Private Sub InitBasicItem()
        On Error GoTo InitBasicItem_Err

        '初始化数据到下航菜单
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")

        Dim intMrid As Int32
        Dim strItemName As String

        ' A single UNION query fetches both lists. MRID 1 rows are maintenance types for this
        ' chain or for all chains (empty Chain_No). MRID 2 rows are user names from groups of this
        ' chain or '<所有>'. Ordering by MRID then name fills each combo alphabetically, and UNION
        ' drops duplicate names within a tag.
        sqlstr = "SELECT 1 AS MRID,Item_Name FROM TR_Basic_Item WHERE Item_Type='工程维护类型' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        sqlstr = sqlstr & " UNION SELECT 2 AS MRID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " ORDER BY MRID ASC,Item_Name ASC"

        ' mds and sqlstr are shared fields reused by RefreshMaintainList, so the dataset is
        ' cleared before each new query and again after its rows are read.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                Dim j As Integer = mds.Tables(0).Rows.Count
                If j > 0 Then
                    For i As Integer = 0 To j - 1
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            strItemName = Trim(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            strItemName = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            intMrid = mds.Tables(0).Rows(i).Item("MRID")
                        Else
                            intMrid = 0
                        End If
                        ' Types (MRID 1) go to ComboBox2 and operators (MRID 2) go to ComboBox1.
                        ' This matches the query filters, where ComboBox1 tests TradeMan and
                        ' ComboBox2 tests DoType.
                        If intMrid = 1 Then
                            Me.ComboBox2.Items.Add(strItemName)
                        ElseIf intMrid = 2 Then
                            Me.ComboBox1.Items.Add(strItemName)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If


        ' Both combos start on the no-filter value, so the first refresh applies only the date and
        ' chain conditions.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Exit Sub

InitBasicItem_Err:
        Err.Clear()
    End Sub
    Private Sub RefreshMaintainList()
        On Error GoTo LoadData_Err
        Dim i As Integer, j As Integer
        Dim itmX As ListViewItem, datTime As Date, intIndex As Integer

        intIndex = 0
        ' The selected row position is remembered before clearing the list, so the same index can
        ' be reselected after the reload.
        If Me.ListView1.SelectedItems.Count > 0 Then
            intIndex = Me.ListView1.SelectedItems(0).Index
        End If

        '设置按钮权限
        If GetUserLimits("men_bar523") = True Then
            Me.Button4.Enabled = True
        Else
            Me.Button4.Enabled = False
        End If
        If GetUserLimits("men_bar525") = True Then
            Me.Button6.Enabled = True
        Else
            Me.Button6.Enabled = False
        End If

        Me.ListView1.Items.Clear()
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)


        ' The start bound keeps seconds. The end bound is cut to minutes and ":59" is appended, so
        ' an end of 14:30 includes records up to 14:30:59. Chain, operator, type, room and search
        ' values double their single quotes before being embedded.
        sqlstr = "SELECT * FROM TR_Maintain_List WHERE TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ":59' AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND TradeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND DoType='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(Me.TextBox2.Text).Length > 0 Then
            sqlstr = sqlstr & " AND RoomNo='" & Replace(Trim(Me.TextBox2.Text), "'", "''") & "'"
        End If
        If Trim(Me.TextBox1.Text).Length > 0 Then
            Dim strSearch As String = Trim(Me.TextBox1.Text)

            ' The search text matches anywhere inside Remarks, not only whole values.
            sqlstr = sqlstr & " AND Remarks LIKE '%" & Replace(strSearch, "'", "''") & "%'"
        End If
        sqlstr = sqlstr & " ORDER BY ListNo ASC"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        ' Column order is TradeTime as the item text, then TradeMan, RoomNo,
                        ' StartTime, EndTime, DoType and Remarks as sub-items 1 to 6.
                        ' Button6_Click relies on DoType being sub-item 5. Null fields show a
                        ' single space.
                        itmX = New ListViewItem()

                        If IsDBNull(mds.Tables(0).Rows(j).Item("TradeTime")) = False Then
                            datTime = mds.Tables(0).Rows(j).Item("TradeTime")
                            itmX.Text = datTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            itmX.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(j).Item("TradeMan")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("TradeMan")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("RoomNo")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("RoomNo")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("StartTime")) = False Then
                            datTime = mds.Tables(0).Rows(j).Item("StartTime")
                            itmX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("EndTime")) = False Then
                            datTime = mds.Tables(0).Rows(j).Item("EndTime")
                            itmX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("DoType")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("DoType")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("Remarks")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Remarks")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) = False Then
                            ' The Tag holds ListNo as a string, with "0" for null; the edit and
                            ' delete handlers treat "0" as no record.
                            itmX.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                        Else
                            itmX.Tag = "0"
                        End If

                        Me.ListView1.Items.Add(itmX)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Selection is restored only if the old index still exists. If index 5 was selected and
        ' only 5 rows remain after a delete, nothing is selected.
        If Me.ListView1.Items.Count > intIndex Then
            Me.ListView1.Items(intIndex).Selected = True
        End If

        ' The wait indicator is hidden on both the normal and the error path.
        Me.UcWaiterFor1.Visible = False
        Exit Sub

LoadData_Err:
        Me.UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshMaintainList()  '刷新列表数据
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo PrintReport_Err
        Dim objFrm As frmListViewPrintSet
        objFrm = New frmListViewPrintSet

        objFrm.m_objListView = Me.ListView1
        objFrm.m_strReportTitle = Me.Text
        ' The printed time is m_datServerTime, captured at form load, not the moment of printing.
        ' The subtitle echoes every current filter value.
        objFrm.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & ", 操作员:" & Trim(Me.ComboBox1.Text) & ", 维护类型:" & Trim(Me.ComboBox2.Text) & ", 房号:" & Trim(Me.TextBox2.Text) & ", 查找:" & Trim(Me.TextBox1.Text) & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        objFrm.ShowDialog()

        ' When the print-settings form saved its configuration, the header clickability is re-read
        ' so sorting follows the new settings.
        If objFrm.m_blnSaveConfitFlag = True Then
            '设置列表头点击是否有效
            If ReadReportConfigSub(Me.ListView1) = True Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        objFrm.Dispose()
        objFrm = Nothing
        Exit Sub

PrintReport_Err:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter in the search box runs the same refresh as Button1.
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo PrintReport_Err
        Dim objFrm As frmMaintainEdit
        objFrm = New frmMaintainEdit

        '新增工程维护记录
        objFrm.m_blnNewFlag = True
        objFrm.m_strListNo = "0"
        objFrm.ShowDialog()

        '刷新列表
        If objFrm.m_blnUpdateFlag = True Then
            Call RefreshMaintainList() '刷新列表数据
        End If

        '关闭窗体
        objFrm.Dispose()
        objFrm = Nothing

        Exit Sub

PrintReport_Err:
        Err.Clear()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo EditData_Err
        Dim strListNo As String
        Dim objFrm As frmMaintainEdit
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                ' A blank or "0" Tag means the row has no ListNo, so the editor is not opened.
                strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)

                If Trim(strListNo) = "" Then strListNo = "0"
                If strListNo = "0" Then Exit Sub

                objFrm = New frmMaintainEdit

                '编辑工程维护记录
                objFrm.m_blnNewFlag = False
                objFrm.m_strListNo = strListNo
                objFrm.ShowDialog()

                '刷新列表
                If objFrm.m_blnUpdateFlag = True Then
                    Call RefreshMaintainList() '刷新列表数据
                End If

                '关闭窗体
                objFrm.Dispose()
                objFrm = Nothing
            End If
        End If
        Exit Sub

EditData_Err:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        On Error GoTo ComboBox1_SelectedIndexChanged_Err
        ' Both combos share this handler, which only moves focus to the search box; choosing a
        ' value does not itself reload, and Enter there does.
        Me.TextBox1.Focus()
        Exit Sub

ComboBox1_SelectedIndexChanged_Err:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo DeleteData_Err
        Dim strListNo As String
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                If MsgBox("确实要删除选择的维护记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then
                    strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)

                    If Trim(strListNo) = "" Then strListNo = "0"
                    If strListNo = "0" Then Exit Sub

                    ' ListNo is compared as a number, so the tag text is inserted without quotes.
                    sqlstr = "DELETE FROM TR_Maintain_List WHERE ListNo=" & strListNo
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        ' The log entry reads DoType from the selected row before
                        ' RefreshMaintainList clears the list, so this order must be kept.
                        Call WriteUsedInform("工程维护:删除维护记录," & Trim(Me.ListView1.SelectedItems(0).SubItems(5).Text))
                        Call RefreshMaintainList()  '刷新列表数据
                    End If
                End If
            End If
        End If

        Exit Sub

DeleteData_Err:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click edits only when Button5 is enabled, reusing its checks on the selected
        ' row.
        If Me.Button5.Enabled = True Then
            Call Button5_Click(sender, e)
        End If
    End Sub
End Class
