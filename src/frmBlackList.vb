' Shows blacklist records from TR_BlackList in ListView1, filtered by a branch chosen in
' ComboBoxX1 and a search text in TextBoxX1. On load, InitBasic fills the branch list and sets its
' text before RefreshReport runs, because RefreshReport takes its branch filter from that text.
' RefreshReport rebuilds the whole list, and it runs again after an add, edit or delete made
' through frmBlackListEdit or the delete button. Each row keeps the record key in its Tag and the
' raw branch number in the sex cell's Tag, and edit and delete read these back. Both query methods
' share the sqlstr and mds variables.
Imports System.Windows.Forms.ListView
Imports DevComponents.DotNetBar

Public Class frmBlackList
    ''' <summary>
    ''' Any error raised while the form closes is cleared and dropped.
    ''' </summary>
    Private Sub frmBlackList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Line_Error

Exit_Here:
        Exit Sub

Line_Error:
        Err.Clear()
        Resume Exit_Here
    End Sub
    Private Sub frmBlackList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Line_Error
        ' Escape acts like the close button, but only while that button is enabled.
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled Then
                ButtonX3_Click(sender, e)
            End If
        End If
Exit_Here:
        Exit Sub

Line_Error:
        Err.Clear()
        Resume Exit_Here
    End Sub
    Private Sub frmBlackList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Line_Error
        SetFormIcon(Me)
        ' Order matters: InitBasic sets ComboBoxX1.Text to the current branch, and RefreshReport
        ' parses that text to build its filter.
        InitBasic()
        RefreshReport()
        ' ReadReportConfigSub applies the saved column layout, and header clicks (and so sorting)
        ' are allowed only when it returns True.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' Without the men_bar518 right, the branch box stays locked on the current branch, so the
        ' user sees only that branch plus shared records.
        If GetUserLimits("men_bar518") Then
            Me.ComboBoxX1.Enabled = True
        Else
            Me.ComboBoxX1.Enabled = False
        End If
Exit_Here:
        Exit Sub

Line_Error:
        Err.Clear()
        Resume Exit_Here
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Line_Error
        ' The sorter is built for the clicked column. bAscending records whether the list was
        ' ascending before this click, and Sorting is then flipped so the next click reverses the
        ' order.
        Dim ch1 As New clsListViewSort(e.Column)
        ch1.bAscending = Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        If ch1.bAscending Then
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Descending
        Else
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        End If
        ' Assigning the sorter makes the ListView sort at once, and it is cleared right after so
        ' the custom sorter does not stay attached.
        Me.ListView1.ListViewItemSorter = ch1
        Me.ListView1.ListViewItemSorter = Nothing
Exit_Here:
        Exit Sub

Line_Error:
        Err.Clear()
        Resume Exit_Here
    End Sub


    '********************************************************
    '功  能：窗体大小改变时自动调节对象
    '********************************************************
    Private Sub ReSizeForm()
        On Error GoTo Line_Error

        ' The group boxes stretch to the client area's right and bottom edges, and the list sits
        ' inset inside GroupBox2. For example, a client width of 800 with GroupBox1.Left at 8
        ' gives boxes 792 wide and a list 788 wide.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        Me.ListView1.Width = GroupBox2.Width - 4
        Me.ListView1.Height = GroupBox2.Height - 10

Exit_Here:
        Exit Sub

Line_Error:
        Err.Clear()
        Resume Exit_Here
    End Sub
    '窗体的大小发生改变时会发生此事件
    Private Sub frmBlackList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    Private Sub InitBasic()
        Dim i As Integer
        Dim n, m As Long
        Dim strTemp As String

        On Error GoTo Line_Error

        ' The wait indicator is closed at Exit_Here, which both the normal path and the error path
        ' reach.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)
        '-----------------------------------------------------------------------------
        '查找分店信息
        '-----------------------------------------------------------------------------
        Me.ComboBoxX1.Items.Clear()
        ' "<所有>" is offered first only when the user may see all branches, and RefreshReport
        ' treats it as no branch filter.
        If main_ParamList.m_blnIsAllChain Then
            Me.ComboBoxX1.Items.Add("<所有>")
        End If
        '-----------------------------------------------------------------------------
        '当前分店在第一个位置
        '-----------------------------------------------------------------------------
        '加入当前选择的分店
        strTemp = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Me.ComboBoxX1.Items.Add(strTemp)
        '-----------------------------------------------------------------------------
        sqlstr = "Select 1 As IdTemp,Chain_Name As ItemText,Chain_No As ItemNo" & _
            " From dbo.TRF_AppGetChainFromUser('" & Replace(Trim(main_ParamList.m_strUserNo), "'", "''") & "')" & _
            " Where Chain_No<>'" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                m = mds.Tables(0).Rows.Count
                If m > 0 Then
                    m = m - 1
                    For n = 0 To m
                        If Not IsDBNull(mds.Tables(0).Rows(n).Item("IdTemp")) Then
                            i = CInt(Trim(CStr(mds.Tables(0).Rows(n).Item("IdTemp"))))
                        Else
                            i = CInt("")
                        End If
                        ' The query returns IdTemp as the constant 1, so every returned branch row
                        ' passes this check.
                        If i = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(n).Item("ItemNo")) Then
                                strTemp = Trim(mds.Tables(0).Rows(n).Item("ItemNo").ToString)
                            Else
                                strTemp = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(n).Item("ItemText")) Then
                                strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(n).Item("ItemText").ToString)
                            Else
                                ' A missing name still keeps the "|" so the number can be split
                                ' off later.
                                strTemp = strTemp & "|"
                            End If
                            Me.ComboBoxX1.Items.Add(strTemp)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Selecting the current branch here makes it the default filter for the first
        ' RefreshReport.
        strTemp = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        Me.ComboBoxX1.Text = strTemp

        '*********************************************************
Exit_Here:
        UcWaiterFor1.CloseWaitFor()
        Exit Sub

Line_Error:
        GoTo Exit_Here

    End Sub
    '********************************************************
    '功  能：刷新数据
    '********************************************************
    Private Sub RefreshReport()
        Dim i, n, m As Integer
        Dim dateDate As DateTime
        Dim lstItem As ListViewItem
        Dim strTemp, strChainNo As String
        Dim selectIndex As Integer = 0

        On Error GoTo Line_Error
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        ' Delete rights are checked again on every refresh.
        If GetUserLimits("men_bar462") Then
            ButtonX6.Enabled = True
        Else
            ButtonX6.Enabled = False
        End If
        '记录当前选中的行号
        If ListView1.SelectedItems.Count > 0 Then
            selectIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        ' Sorting is turned off so rows stay in the query's order, newest ListNo first.
        ListView1.Sorting = Windows.Forms.SortOrder.None

        ' For example, "003|East" gives "003", while "<所有>" or text without "|" gives an empty
        ' number, which drops the branch condition.
        strChainNo = Trim(Me.ComboBoxX1.Text)
        If strChainNo <> "<所有>" Then
            i = InStr(strChainNo, "|")
            If i > 0 Then
                strChainNo = Mid(strChainNo, 1, i - 1)
            Else
                strChainNo = ""
            End If
        Else
            strChainNo = ""
        End If

        sqlstr = "SELECT ListNo,Chain_No,Chain_Name,TradeTime,TradeMan,BlackName,BlackSex,BlackIDType,BlackIDNo,Remarks,PhotoFlag FROM TR_BlackList"
        If strChainNo.Length > 0 Then
            ' A branch filter also keeps records with an empty Chain_No, so those records show
            ' under every branch.
            sqlstr = sqlstr & " WHERE (Chain_No='" & Replace(strChainNo, "'", "''") & "' OR Chain_No='')"

            If Trim(Me.TextBoxX1.Text) <> "" Then
                ' The search text matches name, ID number and remarks as substrings, but sex only
                ' as an exact value.
                sqlstr = sqlstr & " AND (BlackName LIKE '%" & Replace(Trim(Me.TextBoxX1.Text), "'", "''") & "%' OR BlackSex='" & Replace(Trim(Me.TextBoxX1.Text), "'", "''") & "'"
                sqlstr = sqlstr & " OR BlackIDNo LIKE '%" & Replace(Trim(Me.TextBoxX1.Text), "'", "''") & "%' OR Remarks LIKE '%" & Replace(Trim(Me.TextBoxX1.Text), "'", "''") & "%')"
            End If
        Else
            If Trim(Me.TextBoxX1.Text) <> "" Then
                sqlstr = sqlstr & " WHERE (BlackName LIKE '%" & Replace(Trim(Me.TextBoxX1.Text), "'", "''") & "%' OR BlackSex='" & Replace(Trim(Me.TextBoxX1.Text), "'", "''") & "'"
                sqlstr = sqlstr & " OR BlackIDNo LIKE '%" & Replace(Trim(Me.TextBoxX1.Text), "'", "''") & "%' OR Remarks LIKE '%" & Replace(Trim(Me.TextBoxX1.Text), "'", "''") & "%')"
            End If
        End If
        sqlstr = sqlstr & " ORDER BY ListNo DESC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                n = mds.Tables(0).Rows.Count
                If n > 0 Then
                    n = n - 1
                    For m = 0 To n

                        ' Cell order is name (item text), sex, ID type, ID number, photo mark,
                        ' remarks, time, operator and branch, and ButtonX6 reads the ID number
                        ' from sub-item 3. Null values become a single space.
                        lstItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("BlackName")) Then
                            lstItem.Text = Trim(CStr(mds.Tables(0).Rows(m).Item("BlackName")))
                        Else
                            lstItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("BlackSex")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(m).Item("BlackSex"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("BlackIDType")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(m).Item("BlackIDType"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("BlackIDNo")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(m).Item("BlackIDNo"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        strTemp = "X"
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("PhotoFlag")) Then
                            ' A positive PhotoFlag shows a tick, and null, zero or a negative
                            ' value shows "X".
                            If mds.Tables(0).Rows(m).Item("PhotoFlag") > 0 Then strTemp = "√"
                        End If
                        lstItem.SubItems.Add(strTemp)
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("Remarks")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(m).Item("Remarks"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("TradeTime")) Then
                            dateDate = CDate(mds.Tables(0).Rows(m).Item("TradeTime"))
                            lstItem.SubItems.Add(dateDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("TradeMan")) Then
                            lstItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(m).Item("TradeMan"))))
                        Else
                            lstItem.SubItems.Add(" ")
                        End If
                        '扩展列单元
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("Chain_No")) Then
                            strTemp = Trim(CStr(mds.Tables(0).Rows(m).Item("Chain_No")))
                        Else
                            strTemp = ""
                        End If
                        ' The visible branch cell may also carry the name, so the plain branch
                        ' number is kept in the sex cell's Tag for ButtonX6's ownership check.
                        lstItem.SubItems(1).Tag = strTemp
                        ' An empty branch number stays empty, with no "|" or name added.
                        If strTemp.Length > 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(m).Item("Chain_Name")) Then
                                strTemp = strTemp & "|" & Trim(CStr(mds.Tables(0).Rows(m).Item("Chain_Name")))
                            End If
                        End If
                        lstItem.SubItems.Add(strTemp)
                        If Not IsDBNull(mds.Tables(0).Rows(m).Item("ListNo")) Then
                            ' This is the record key used by edit and delete, and "0" is used when
                            ' ListNo is null.
                            lstItem.Tag = Trim(mds.Tables(0).Rows(m).Item("ListNo").ToString)
                        Else
                            lstItem.Tag = "0"
                        End If
                        ListView1.Items.Add(lstItem)

                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Guards against the remembered row no longer existing, for example after deleting the
        ' last row or narrowing the search.
        If ListView1.Items.Count > selectIndex Then
            ListView1.Items(selectIndex).Selected = True
        End If

        '***********************************************************
Exit_Here:
        UcWaiterFor1.CloseWaitFor()
        Exit Sub

Line_Error:
        GoTo Exit_Here
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo Line_Error
        Dim frmTemp As New frmListViewPrintSet
        frmTemp.m_objListView = Me.ListView1
        frmTemp.m_strReportTitle = Me.Text
        ' The subtitle records the branch and search text that produced the printed rows.
        frmTemp.m_strReportSubTitle = "分店:" & Trim(ComboBoxX1.Text) & ", 查找:" & Trim(TextBoxX1.Text)
        frmTemp.ShowDialog()
        ' When the print settings saved a new column layout, it is read again so header
        ' clickability matches it.
        If frmTemp.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmTemp.Dispose()
        frmTemp = Nothing

Exit_Here:
        Exit Sub

Line_Error:
        Err.Clear()
        Resume Exit_Here
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        RefreshReport()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        ' Enter in the search box runs the search without pressing ButtonX1.
        If e.KeyCode = Keys.Enter Then
            RefreshReport()
        End If
    End Sub
    '编辑查看
    Private Sub ButtonX4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo Line_Error
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim frmTemp As New frmBlackListEdit
                frmTemp.m_blnNewFlag = False
                ' The record key from the row's Tag tells the edit form which record to load.
                frmTemp.m_strListNo = Trim(CStr(ListView1.SelectedItems(0).Tag))
                frmTemp.ShowDialog()
                ' The list is reloaded only when the edit form reports a change.
                If frmTemp.m_blnUpdateFlag = True Then
                    '刷新数据
                    RefreshReport()
                End If
                frmTemp.Dispose()
                frmTemp = Nothing
            End If
        End If
Exit_Here:
        Exit Sub
Line_Error:
        Err.Clear()
        Resume Exit_Here
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click opens the same editor, but only while editing is enabled.
        If ButtonX4.Enabled Then
            ButtonX4_Click(sender, e)
        End If
    End Sub
    '添加
    Private Sub ButtonX5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo Line_Error

        Dim frmTemp As New frmBlackListEdit
        ' Opens the editor in new mode with an empty key, and the list reloads only if the form
        ' reports that a record was saved.
        frmTemp.m_blnNewFlag = True
        frmTemp.m_strListNo = ""
        frmTemp.ShowDialog()
        If frmTemp.m_blnUpdateFlag = True Then
            '刷新数据
            RefreshReport()
        End If
        frmTemp.Dispose()
        frmTemp = Nothing
Exit_Here:
        Exit Sub
Line_Error:
        Err.Clear()
        Resume Exit_Here
    End Sub
    '删除
    Private Sub ButtonX6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo Line_Error

        Dim strName As String
        Dim strIDNo As String
        Dim strChainNo As String

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                strName = Trim(ListView1.SelectedItems(0).Text)
                strIDNo = Trim(ListView1.SelectedItems(0).SubItems(3).Text)
                strChainNo = Trim(CStr(ListView1.SelectedItems(0).SubItems(1).Tag))
                ' Only records owned by the current branch may be deleted. Shared records with an
                ' empty branch number fail this check unless the current branch number is also
                ' empty.
                If strChainNo <> Trim(main_ParamList.m_strCurrentChainNo) Then
                    ShowTostMessage(Me, "只能删除归属地为本店的黑名单信息！", 3000, True)
                    Exit Sub
                End If
                If MsgBox("确实要删除选择的黑名单信息吗？" & vbCrLf & _
                    "姓名:" & strName & vbCrLf & "证件:" & strIDNo, vbQuestion + MsgBoxStyle.YesNo, "提示") _
                    = vbYes Then
                    ' ListNo comes from the row's Tag and goes into the statement unquoted, as a
                    ' number.
                    sqlstr = "DELETE TR_BlackList WHERE ListNo=" & Trim(CStr(ListView1.SelectedItems(0).Tag))
                    ' The deletion is logged and the list reloaded only when the command reports
                    ' success.
                    If RunCommSql(sqlstr, True, False, False) Then
                        WriteUsedInform("删除黑名单:" & strName & ",证件号:" & strIDNo)
                        '刷新数据
                        RefreshReport()
                    End If
                End If
            End If
        End If

Exit_Here:
        Exit Sub
Line_Error:
        Err.Clear()
        Resume Exit_Here
    End Sub
End Class
