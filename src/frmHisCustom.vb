''' <summary>
''' Lists stored guest history records from TR_His_Custom_Inform in ListView1 and lets the user
''' search, print, add, edit, delete and drill into them. On load, InitBasic fills the chain
''' selector and RefreshReport runs the query. Later RefreshReport calls come from the find button,
''' the Enter key and the child dialogs that report a change. RefreshReport builds each query from
''' three controls: the chain picked in ComboBoxX1, the search text in TextBoxX1 and the row cap in
''' IntegerInput1. Every row keeps its ListNo in Tag, and the edit, delete and visit-list handlers
''' read it from there to identify the record. Each handler traps errors with On Error, clears them,
''' and silently skips its remaining steps.
''' </summary>
Public Class frmHisCustom
    ''' <summary>
    ''' Holds the sort direction for the next header click. It is shared by all columns, so clicking
    ''' a different column continues the alternation instead of restarting it.
    ''' </summary>
    Private m_blnSortAscending As Boolean = False

    Private Sub frmHisCustom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_Renamed

        ' Writes the row cap back to main_ParamList so the next time the form loads it starts with
        ' the same value.
        main_ParamList.m_lngHisCustomListBuffer = IntegerInput1.Value

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmHisCustom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_Renamed

        ' Escape closes the form through ButtonX3's handler, and only while that button is
        ' enabled.
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled Then
                ButtonX3_Click(sender, e)
            End If
        End If

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmHisCustom_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed


        ' The load steps must stay in this order. The row cap must be in IntegerInput1 before
        ' RefreshReport, because the query's TOP clause reads it. InitBasic must also run first,
        ' because RefreshReport filters on the chain text that InitBasic places in ComboBoxX1.
        SetFormIcon(Me)

        '装载缓冲区大小参数
        IntegerInput1.Value = CInt(main_ParamList.m_lngHisCustomListBuffer)

        '初始化基本信息
        InitBasic()
        '从数据库初始化显示内容
        RefreshReport()
        ' Headers are made clickable only when ReadReportConfigSub returns True. Non-clickable
        ' headers raise no ColumnClick, so sorting is unavailable otherwise.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Without this right the combo stays disabled, fixed on the current chain that InitBasic
        ' selected, so searches stay limited to that chain.
        If GetUserLimits("men_bar518") = True Then   '设置浏览同酒店他分店的客史档案权限

            ComboBoxX1.Enabled = True
        Else

            ComboBoxX1.Enabled = False

        End If

        Exit Sub
' Any failure above lands here, and the remaining setup steps are skipped without notice.
err_Renamed:
        Err.Clear()
    End Sub
    '列表框中的列单击事件
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_Renamed

        ' Trace: the first click sees False, stores True and sets Sorting to Ascending. The second
        ' click sees True, stores False and sets Sorting to Descending.
        Dim inarry As New clsListViewSort(e.Column)

        ' bAscending takes the order in effect before this click. The stored order is then flipped,
        ' so the next click sees the opposite value and the direction alternates.
        inarry.bAscending = m_blnSortAscending
        m_blnSortAscending = Not inarry.bAscending
        If inarry.bAscending Then
            Me.ListView1.Sorting = SortOrder.Descending
        Else
            Me.ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning the comparer makes the ListView sort once. Clearing it and resetting Sorting
        ' to None afterwards stops later item additions in RefreshReport from being re-sorted, so
        ' they keep the query's ListNo DESC order.
        Me.ListView1.ListViewItemSorter = inarry
        Me.ListView1.ListViewItemSorter = Nothing
        Me.ListView1.Sorting = SortOrder.None

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        On Error GoTo err_Renamed

        ' GroupBox1 stretches to the right edge, and GroupBox2 takes the same width while filling
        ' the height below its Top. ListView1 then sits inside it with a 4-pixel horizontal and
        ' 10-pixel vertical allowance.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    Private Sub frmHisCustom_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Runs on every resize, so the layout follows the window without any anchoring.
        Call ReSizeForm()
    End Sub
    '初始化基本信息
    Private Sub InitBasic()
        On Error GoTo err_Renamed


        '显示等待服务
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        '装载分店列表
        Dim intCount, intLoop As Long
        Dim strTemp As String

        ' Items use the form "ChainNo|ChainName". RefreshReport cuts the text at the first "|" to
        ' get the chain number, and treats the literal first item as "no chain filter".
        ComboBoxX1.Items.Clear()
        ComboBoxX1.Items.Add("<所有>")
        strTemp = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBoxX1.Items.Add(strTemp)

        ' IdTemp and Basic_Type are constants in every row, so ordering by IdTemp leaves the row
        ' order to the database. The WHERE clause leaves out the current chain, which is already
        ' the second item, so it is not listed twice.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        sqlstr = sqlstr & " WHERE Chain_No<>'" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count

                If intCount > 0 Then
                    intCount = intCount - 1
                    ' Indexes 0 to Rows.Count - 1. The Select Case only accepts rows whose
                    ' Basic_Type equals the literal the query itself supplies.
                    For intLoop = 0 To intCount
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Basic_Type")) Then
                            strTemp = Trim(mds.Tables(0).Rows(intLoop).Item("Basic_Type"))
                        Else
                            strTemp = ""
                        End If
                        Select Case strTemp
                            Case "分店名称"
                                ' A null ItemNo or ItemText still yields an entry with an empty
                                ' part around the "|", for example "|Name".
                                If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("ItemNo")) Then
                                    strTemp = Trim(mds.Tables(0).Rows(intLoop).Item("ItemNo").ToString)
                                Else
                                    strTemp = ""
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("ItemText")) Then
                                    strTemp = strTemp & "|" & Trim(mds.Tables(0).Rows(intLoop).Item("ItemText").ToString)
                                Else
                                    strTemp = strTemp & "|"
                                End If
                                ComboBoxX1.Items.Add(strTemp)
                        End Select
                    Next
                End If
            End If
            ' Empties the dataset after its rows are copied into the combo, since RefreshReport
            ' loads mds again.
            mds.Clear()
        End If

        strTemp = Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Preselects the current chain, so the first RefreshReport is filtered to it rather than
        ' to all chains.
        ComboBoxX1.Text = strTemp

        '关闭等待服务
        UcWaiterFor1.CloseWaitFor()

        Exit Sub
err_Renamed:
        ' Closes the wait indicator on the error path as well, so a failed query does not leave it
        ' showing.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo err_Renamed


        '显示等待服务
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' ButtonX6 (delete) is re-enabled or disabled on every refresh from the same permission
        ' check.
        If GetUserLimits("men_bar421") = True Then    '如果具有删除权限
            Me.ButtonX6.Enabled = True
        Else
            Me.ButtonX6.Enabled = False
        End If

        Dim strNoTemp, strTemp As String
        Dim dtm As DateTime
        Dim inti, intCount, intLoop As Integer
        Dim itmX As ListViewItem
        ' Remembers the selected row's position, not its ListNo. After the reload, the row at that
        ' position is selected, which after a delete or a new search may be a different record.
        Dim intSelIndex As Integer = 0

        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems.Item(0).Index
        End If

        '刷新数据
        '先清空列表
        ListView1.Items.Clear()

        ' Example: "001|Main" gives "001". Both the literal first item and any text without "|"
        ' give an empty string, which drops the chain condition.
        strNoTemp = Trim(ComboBoxX1.Text)
        If strNoTemp <> "<所有>" Then
            inti = InStr(strNoTemp, "|")
            If inti > 0 Then
                strNoTemp = Mid(strNoTemp, 1, inti - 1)
            Else
                strNoTemp = ""
            End If
        Else
            strNoTemp = ""
        End If

        ' Single quotes in the search text are doubled, so they stay inside the SQL string
        ' literals below.
        Dim strFind As String = Replace(Trim(TextBoxX1.Text), "'", "''")

        ' Combined with ORDER BY ListNo DESC, the query returns only the N rows with the highest
        ' ListNo, where N is the IntegerInput1 value.
        sqlstr = "SELECT TOP " & Trim(IntegerInput1.Value.ToString) & " * FROM TR_His_Custom_Inform"
        If strNoTemp.Length > 0 Then
            ' Records with an empty Chain_No are returned whichever chain is chosen.
            sqlstr = sqlstr & " WHERE (Chain_No='" & Replace(strNoTemp, "'", "''") & "' OR Chain_No='')"
            ' The search text is matched as a substring in the name, ID number, company, area,
            ' address, phone and remarks columns, but must equal His_Sex exactly.
            If Trim(TextBoxX1.Text) <> "" Then
                '姓名、性别、证件、所在单位、地区、地址、电话
                sqlstr = sqlstr & " AND (His_Name LIKE '%" & strFind & "%' OR His_Sex='" & strFind
                sqlstr = sqlstr & "' OR His_IDNo LIKE '%" & strFind & "%' OR His_Company LIKE '%" & strFind
                sqlstr = sqlstr & "%' OR His_Area LIKE '%" & strFind & "%' OR His_Address LIKE '%" & strFind
                sqlstr = sqlstr & "%' OR His_TelNo LIKE '%" & strFind & "%' OR Remarks LIKE '%" & strFind & "%')"
            End If
        Else
            If Trim(TextBoxX1.Text) <> "" Then
                '姓名、性别、证件、所在单位、地区、地址、电话
                sqlstr = sqlstr & " WHERE (His_Name LIKE '%" & strFind & "%' OR His_Sex='" & strFind
                sqlstr = sqlstr & "' OR His_IDNo LIKE '%" & strFind & "%' OR His_Company LIKE '%" & strFind
                sqlstr = sqlstr & "%' OR His_Area LIKE '%" & strFind & "%' OR His_Address LIKE '%" & strFind
                sqlstr = sqlstr & "%' OR His_TelNo LIKE '%" & strFind & "%' OR Remarks LIKE '%" & strFind & "%')"
            End If
        End If

        sqlstr = sqlstr & " ORDER BY ListNo DESC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count

                If intCount > 0 Then
                    intCount = intCount - 1
                    For intLoop = 0 To intCount
                        ' The subitem order is fixed. ButtonX6_Click reads index 3 (ID number) and
                        ' index 14 (Chain_No) by position, so inserting or reordering columns
                        ' breaks deletion.
                        itmX = New ListViewItem
                        'List索引 0
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_Name")) Then
                            strTemp = Trim(mds.Tables(0).Rows(intLoop).Item("His_Name"))
                            ' Name, ID number, address and phone are passed through
                            ' CreateGuestInformPSW with selectors 0, 1, 3 and 2. The list shows
                            ' its result, and the delete prompt and log reuse that displayed text.
                            strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp)
                            itmX.Text = strTemp
                        Else
                            ' Null fields become a single space, so every row keeps the same
                            ' column count for the positional reads.
                            itmX.Text = " "
                        End If
                        '索引 1
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_Sex")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("His_Sex")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 2
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_IDType")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("His_IDType")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 3
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_IDNo")) Then
                            strTemp = Trim(mds.Tables(0).Rows(intLoop).Item("His_IDNo"))
                            strTemp = main_ParamList.CreateGuestInformPSW(1, strTemp)
                            itmX.SubItems.Add(strTemp)
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 4
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_Borth")) Then
                            ' Dates are shown as yyyy-MM-dd. TradeTime below adds hours and
                            ' minutes.
                            dtm = CDate(mds.Tables(0).Rows(intLoop).Item("His_Borth"))
                            itmX.SubItems.Add(dtm.ToString("yyyy-MM-dd"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 5
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_Nation")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("His_Nation")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 6
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_National")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("His_National")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 7
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_Area")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("His_Area")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 8
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_Address")) Then
                            strTemp = Trim(mds.Tables(0).Rows(intLoop).Item("His_Address"))
                            strTemp = main_ParamList.CreateGuestInformPSW(3, strTemp)
                            itmX.SubItems.Add(strTemp)
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 9
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_TelNo")) Then
                            strTemp = Trim(mds.Tables(0).Rows(intLoop).Item("His_TelNo"))
                            strTemp = main_ParamList.CreateGuestInformPSW(2, strTemp)
                            itmX.SubItems.Add(strTemp)
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 10
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_SumCount")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("His_SumCount").ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        '索引 11
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_SumRooms")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("His_SumRooms").ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '索引 12
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("His_SumValue")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("His_SumValue").ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '索引 13
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("TradeTime")) Then
                            dtm = CDate(mds.Tables(0).Rows(intLoop).Item("TradeTime"))
                            itmX.SubItems.Add(dtm.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '索引 14
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Chain_No")) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Chain_No")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        '索引
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("ListNo")) Then
                            ' Tag carries ListNo as text for the edit, delete and visit-list
                            ' handlers. A null ListNo becomes "0".
                            itmX.Tag = Trim(mds.Tables(0).Rows(intLoop).Item("ListNo").ToString)
                        Else
                            itmX.Tag = "0"
                        End If

                        ListView1.Items.Add(itmX)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Restores the remembered position only if the new list is long enough. Otherwise nothing
        ' is selected.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items.Item(intSelIndex).Selected = True
        End If

        '关闭等待服务
        UcWaiterFor1.CloseWaitFor()

        Exit Sub
err_Renamed:
        ' Same cleanup as in InitBasic, so the wait indicator never stays open after an error.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub
    '打印按钮
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_Renamed


        ' The print dialog receives the live ListView plus a subtitle built from the current chain
        ' and search text. It prints exactly what is on screen.
        Dim m_RoomCardTemp As New frmListViewPrintSet

        m_RoomCardTemp.m_objListView = ListView1
        m_RoomCardTemp.m_strReportTitle = Me.Text
        m_RoomCardTemp.m_strReportSubTitle = "分店:" & Trim(ComboBoxX1.Text) & ", 查找:" & Trim(TextBoxX1.Text)
        m_RoomCardTemp.ShowDialog()
        ' If the dialog saved a column configuration, it is re-read, and the header clickability
        ' is reapplied the same way as in Load.
        If m_RoomCardTemp.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        m_RoomCardTemp.Dispose()
        m_RoomCardTemp = Nothing

        Exit Sub
err_Renamed:
        Err.Clear()

    End Sub

    '退出
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    '查找
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Re-runs the query with the current chain, search text and row cap.
        RefreshReport()

    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        ' Enter in the search box runs the same search as ButtonX1.
        If e.KeyCode = Keys.Enter Then
            RefreshReport()
        End If
    End Sub
    '编辑查看
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_Renamed

        Dim m_RoomCardTemp As frmHisCustomEdit

        ' Without a selected row, nothing opens.
        If (ListView1.Items.Count > 0) Then
            If ListView1.SelectedItems.Count > 0 Then
                m_RoomCardTemp = New frmHisCustomEdit
                ' NewFlag False with the row's ListNo opens the dialog in edit mode for that
                ' record.
                m_RoomCardTemp.m_blnNewFlag = False
                m_RoomCardTemp.m_strListNo = Trim(CStr(ListView1.SelectedItems.Item(0).Tag))
                m_RoomCardTemp.ShowDialog()
                ' The list reloads only when the dialog reports a change, which keeps the
                ' selection position untouched otherwise.
                If m_RoomCardTemp.m_blnUpdateFlag Then
                    '重新刷新数据
                    RefreshReport()
                End If
                m_RoomCardTemp.Dispose()
                m_RoomCardTemp = Nothing
            End If
        End If

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '编辑查看
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click goes through ButtonX4, so disabling that button also disables double-click
        ' editing.
        If ButtonX4.Enabled Then
            ButtonX4_Click(sender, e)
        End If
    End Sub

    '添加客史档案
    Private Sub ButtonX5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX5.Click

        On Error GoTo err_Renamed

        Dim m_RoomCardTemp As New frmHisCustomEdit
        ' NewFlag True with an empty ListNo opens the same edit dialog for a new record.
        m_RoomCardTemp.m_blnNewFlag = True
        m_RoomCardTemp.m_strListNo = ""
        m_RoomCardTemp.ShowDialog()
        If m_RoomCardTemp.m_blnUpdateFlag Then
            '重新刷新数据
            RefreshReport()
        End If
        m_RoomCardTemp.Dispose()
        m_RoomCardTemp = Nothing

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
    '删除客史档案
    Private Sub ButtonX6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo err_Renamed

        If (ListView1.Items.Count > 0) Then
            If ListView1.SelectedItems.Count > 0 Then

                Dim strTemp, strCert, strNo As String
                strTemp = Trim(ListView1.SelectedItems.Item(0).Text)
                strCert = Trim(ListView1.SelectedItems.Item(0).SubItems(3).Text)
                ' SubItems(14) is the displayed Chain_No. Rows whose Chain_No was null show " ",
                ' which trims to an empty string, so they match only when the current chain number
                ' is also empty.
                strNo = Trim(ListView1.SelectedItems.Item(0).SubItems(14).Text)

                If strNo <> Trim(main_ParamList.m_strCurrentChainNo) Then
                    ShowTostMessage(Me, "只能删除归属地为本分店的客史档案资料！", 3000, True)
                Else
                    If MsgBox("确实要删除选择的客史档案信息吗？" & vbCrLf & "姓名:" & strTemp & vbCrLf & "证件:" & strCert, MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = MsgBoxResult.Yes Then

                        ' ListNo goes into the statement unquoted, taken straight from the row's
                        ' Tag.
                        sqlstr = "DELETE TR_His_Custom_Inform WHERE ListNo=" & Trim(CStr(ListView1.SelectedItems.Item(0).Tag))
                        ' The action is logged and the list reloaded only when RunCommSql returns
                        ' True. Otherwise the list is left as it was.
                        If RunCommSql(sqlstr, True, False, False) Then
                            Call WriteUsedInform("删除客史档案:" & strTemp & ",证件号:" & strCert)
                            RefreshReport()
                        End If
                    End If
                End If

            End If

        End If

        Exit Sub
err_Renamed:
        Err.Clear()

    End Sub

    Private Sub ButtonX7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        On Error GoTo err_Renamed

        Dim m_RoomCardTemp As frmHisCustomSitedList

        If (ListView1.Items.Count > 0) Then
            If ListView1.SelectedItems.Count > 0 Then
                m_RoomCardTemp = New frmHisCustomSitedList
                ' Passes the record's ListNo and displayed name to the visit-list dialog. Nothing
                ' is refreshed afterwards, since that dialog reports no change back.
                m_RoomCardTemp.m_strHListNo = Trim(CStr(ListView1.SelectedItems.Item(0).Tag))
                m_RoomCardTemp.m_strCustomName = Trim(ListView1.SelectedItems.Item(0).Text)
                m_RoomCardTemp.ShowDialog()

                m_RoomCardTemp.Dispose()
                m_RoomCardTemp = Nothing
            End If
        End If

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub


End Class
