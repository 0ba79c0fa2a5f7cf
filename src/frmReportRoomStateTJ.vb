''' <summary>
''' Shows a room-state report for the current chain in two tabs: a grid of room numbers with their
''' states (ListView1) and per-state statistics (ListView2, copied into ListViewP for narrow receipt
''' printing). Load restores three option check boxes from main_ParamList, fills the building and
''' floor filters, and enables TimerRF, whose single tick does the first refresh; closing writes the
''' options back. Each tab's Tag is "1" when its content is current and "" when it must be rebuilt,
''' so switching tabs re-queries only stale tabs, while Button1 clears both tags to force a rebuild.
''' Every query goes through the shared sqlstr and mds fields and reads its filters from the
''' combo-box texts, where "&lt;所有&gt;" means no filter.
''' </summary>
Public Class frmReportRoomStateTJ
    ''' <summary>
    ''' True only until Load finishes; while it is True, tab and combo-box change events return at
    ''' once, so filling the controls during Load starts no refresh.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Server date read just before the expected-departure query in RefreshItemList; that query's
    ''' cutoff is 23:59 on this date.
    ''' </summary>
    Private m_datServerTime As Date
    ''' <summary>
    ''' Copies the three option check boxes into main_ParamList.m_blnReportCheckFlag slots 0, 1 and
    ''' 10, the same slots Load reads, so the choices carry over to the next time the form opens.
    ''' </summary>
    Private Sub frmReportRoomStateTJ_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo e1
        If CheckBox1.Checked = True Then
            main_ParamList.m_blnReportCheckFlag(0) = True
        Else
            main_ParamList.m_blnReportCheckFlag(0) = False
        End If
        If CheckBox2.Checked = True Then
            main_ParamList.m_blnReportCheckFlag(1) = True
        Else
            main_ParamList.m_blnReportCheckFlag(1) = False
        End If
        If CheckBox3.Checked = True Then
            main_ParamList.m_blnReportCheckFlag(10) = True
        Else
            main_ParamList.m_blnReportCheckFlag(10) = False
        End If
        Exit Sub
e1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Order matters here: the check boxes are set before InitBasicItem and the timer, so the first
    ''' refresh already uses the saved options, and m_blnIsFristRefresh is cleared last, so events
    ''' raised while the controls are filled are ignored.
    ''' </summary>
    Private Sub frmReportRoomStateTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo e1
        CheckBox1.Checked = main_ParamList.m_blnReportCheckFlag(0)
        CheckBox2.Checked = main_ParamList.m_blnReportCheckFlag(1)
        CheckBox3.Checked = main_ParamList.m_blnReportCheckFlag(10)
        Call InitBasicItem()
        ' The grid is not built here. The timer tick can only run after Load returns, and it does
        ' the first build.
        TimerRF.Enabled = True
        ' Tab 0 is marked current because the timer tick builds it. Tab 1 stays stale, so it is
        ' built the first time it is selected, unless CheckBox2 makes the tick build it as well.
        TabControl1.Tabs.Item(0).Tag = "1"
        TabControl1.Tabs.Item(1).Tag = ""
        m_blnIsFristRefresh = False
        Exit Sub
e1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The timer disables itself before refreshing, so each time it is enabled it produces exactly
    ''' one refresh.
    ''' </summary>
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        ' 刷新列表
        On Error GoTo e1
        TimerRF.Enabled = False
        Call RefreshItemList()
        ' With CheckBox2 checked the statistics are built as well, because the POS print in
        ' Button2_Click prints ListViewP and only RefreshItemTJ fills it.
        If CheckBox2.Checked = True Then
            Call RefreshItemTJ()
        End If
        Exit Sub
e1:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' 排序
        On Error GoTo e1
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
e1:
        Err.Clear()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo e1
        Call ListViewSetOrder(ListView2, e.Column)
        Exit Sub
e1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches the tab control to the form's right and bottom edges while keeping its left and
    ''' top offsets, and keeps GroupBox1 as wide as the tab control.
    ''' </summary>
    Private Sub frmReportRoomStateTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo e1
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top
        GroupBox1.Width = TabControl1.Width
        Exit Sub
e1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fits GroupBoxA1 to the tab panel with a 2-pixel bottom margin and makes ListView1 4 pixels
    ''' narrower and 10 pixels shorter than the group box. For example, a 600x400 panel with the
    ''' group at (0, 0) gives a 600x398 group and a 596x388 list.
    ''' </summary>
    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo e1
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2
        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10
        Exit Sub
e1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Same layout rule as TabControlPanel1_Resize, applied to the statistics tab.
    ''' </summary>
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo e1
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2
        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10
        Exit Sub
e1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Refreshes lazily: a tab is rebuilt on selection only when its Tag is "". That happens when
    ''' it has never been built, when Button1 has reset it, or, for the grid tab only, when its last
    ''' build stopped on an error.
    ''' </summary>
    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo e1
        ' Ignored until Load completes.
        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs.Item(0).Tag = "" Then
                    RefreshItemList()
                End If
            Case 1
                If TabControl1.Tabs.Item(1).Tag = "" Then
                    RefreshItemTJ()
                End If
        End Select
        Exit Sub
e1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the building filter (ComboBox1) and the floor filter (ComboBox2) from one UNION query.
    ''' Rows tagged MRID 0 carry building names from TR_Build, rows tagged MRID 1 carry each
    ''' distinct floor of the chain's rooms, and ORDER BY MRID puts the building rows first. Each
    ''' list starts with "&lt;所有&gt;", which both refresh methods read as no filter.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo e1
        Dim lngMRID As Integer
        Dim i As Integer
        Dim cnt As Integer
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ' The second half of the UNION joins rooms to TR_Room_Type on Chain_No, so only floors
        ' that hold rooms of this chain are listed.
        sqlstr = "SELECT 0 AS MRID,ListNo,BuildName FROM TR_Build WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' UNION "
        sqlstr = sqlstr & " SELECT 1 AS MRID,a.Room_Floor AS ListNo,'' AS BuildName FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo)
        sqlstr = sqlstr & "' GROUP BY a.Room_Floor ORDER BY MRID ASC"
        ' mds is reused by every query in this form, so its old contents are cleared before it is
        ' replaced.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                cnt = mds.Tables(0).Rows.Count
                If cnt > 0 Then
                    For i = 0 To cnt - 1
                        ' A null MRID is treated as 0, so that row is handled as a building row.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("MRID")) = False Then
                            lngMRID = mds.Tables(0).Rows(i).Item("MRID")
                        Else
                            lngMRID = 0
                        End If
                        If lngMRID = 0 Then
                            If IsDBNull(mds.Tables(0).Rows(i).Item("BuildName")) = False Then
                                ' Null building names and floors are skipped, not added as blank
                                ' entries.
                                ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("BuildName")))
                            End If
                        ElseIf lngMRID = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                                ' Floors come back as numbers, so ToString runs before Trim. The
                                ' refresh methods read the chosen floor back with Val.
                                ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Shows the no-filter entry, so the first refresh covers all buildings and floors.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        Exit Sub
e1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the grid tab. Rooms are laid out in pairs of rows: the first row holds up to 12 room
    ''' numbers (Text plus 11 sub-items), and the row below holds their states in the same columns.
    ''' A new pair starts on every floor change and after every 12 rooms. After a blank row and a
    ''' "*预离*" label row, rooms due to leave by the end of today are added the same way, one row per
    ''' 12 rooms, with no state row.
    ''' </summary>
    Private Sub RefreshItemList()
        ' 刷新房态列表
        On Error GoTo e1
        Dim strRoomStateName As String
        Dim strRoomNoA As String = ""
        Dim lngFloorNoA As Integer
        ' lngRowIndex is the index of the room-number row of the pair being filled. lngOldColumn
        ' is the next free column in that row, and 0 means no pair is open yet.
        Dim lngRowIndex, lngOldRowIndex, lngOldColumn As Integer
        Dim litFirst1, litSecond1, litSpace1 As ListViewItem
        Dim blnIsBuilding As Boolean '楼栋是否为所有
        Dim i As Integer
        Dim cnt As Integer
        Dim strRoomNo As String
        Dim lngFloorNo As Integer
        ' The selected row index is saved so the selection can be restored at the end. With no
        ' selection it falls back to row 0.
        lngOldRowIndex = 0
        ' 获取上次选择的行
        If ListView1.SelectedItems.Count > 0 Then
            lngOldRowIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        ' The grid tab is marked current before querying. Any runtime error jumps to e1, which
        ' clears the mark so the partial list is rebuilt the next time it is requested.
        TabControl1.Tabs.Item(0).Tag = "1"
        ' blnIsBuilding stays True while no WHERE clause has been written, so the floor filter
        ' knows whether to start with WHERE or AND. Example: building "A" with floor "3" gives
        ' WHERE BuildName='A' AND Room_Floor=3, and floor "3" alone gives WHERE Room_Floor=3.
        blnIsBuilding = True
        ' 刷新房态表
        sqlstr = "SELECT Room_No,State_Name,Room_Floor FROM dbo.TR_RoomStateTJ('" & Trim(main_ParamList.m_strCurrentChainNo) & "')"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            ' Single quotes in the building name are doubled so they stay inside the SQL string
            ' literal.
            sqlstr = sqlstr & " WHERE BuildName='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            blnIsBuilding = False
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            If blnIsBuilding = True Then
                ' Val reads the leading number of the floor text, so "3" gives 3 and text with no
                ' leading digits gives 0.
                sqlstr = sqlstr & " WHERE Room_Floor=" & Val(Trim(ComboBox2.Text))
            Else
                sqlstr = sqlstr & " AND Room_Floor=" & Val(Trim(ComboBox2.Text))
            End If
        End If

        ' Sorting by floor and then by room keeps each floor's rooms together, which the
        ' floor-change test below depends on. State_Name DESC decides which state is shown when a
        ' room has several rows, because only the first row of each room is used.
        sqlstr = sqlstr & " ORDER BY Room_Floor,Room_No ASC,State_Name DESC"

        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                cnt = mds.Tables(0).Rows.Count
                If cnt > 0 Then
                    ' 检查是否还有另一组数据(换组数据提示)
                    cnt = cnt - 1
                    lngOldColumn = 0
                    ' The first row's floor seeds lngFloorNoA, so the first room does not count as
                    ' a floor change. It opens the first pair through the lngOldColumn = 0 branch
                    ' instead.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Floor")) = False Then
                        lngFloorNoA = mds.Tables(0).Rows(0).Item("Room_Floor")
                    Else
                        lngFloorNoA = 0
                    End If
                    For i = 0 To cnt
                        If IsDBNull(mds.Tables(0).Rows(i).Item("State_Name")) = False Then
                            strRoomStateName = Trim(mds.Tables(0).Rows(i).Item("State_Name"))
                        Else
                            strRoomStateName = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                            strRoomNo = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                        Else
                            strRoomNo = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_Floor")) = False Then
                            lngFloorNo = mds.Tables(0).Rows(i).Item("Room_Floor")
                        Else
                            lngFloorNo = 0
                        End If

                        ' Skips repeat rows for the same room, which sit next to each other
                        ' because of the ORDER BY. strRoomNoA starts empty, so a first row with a
                        ' null room number is skipped too.
                        If strRoomNo = strRoomNoA Then
                            Continue For
                        End If
                        ' With CheckBox1 unchecked, the full state names are shortened to codes
                        ' such as VC, OD or LP, and any name not listed is shown unchanged. With
                        ' it checked, the full names stay and the state row uses CheckBox1's font.
                        If CheckBox1.Checked = False Then
                            Select Case Trim(strRoomStateName)
                                Case "空净房"
                                    strRoomStateName = "VC"
                                Case "退客房"
                                    strRoomStateName = "VD"
                                Case "住客脏房"
                                    strRoomStateName = "OD"
                                Case "维修房"
                                    strRoomStateName = "OS"
                                Case "预订房"
                                    strRoomStateName = "PR"
                                Case "在住房"
                                    strRoomStateName = "OC"
                                Case "钟点房"
                                    strRoomStateName = "OCT"
                                Case "免费房"
                                    strRoomStateName = "CMP"
                                Case "锁房"
                                    strRoomStateName = "LP"
                            End Select
                        End If

                        ' Floor change: opens a new pair at column 0 whatever the column count, so
                        ' each floor starts on its own rows. lngRowIndex is taken before the
                        ' optional spacer row is added, so it points at the room-number row, and
                        ' the state row is at lngRowIndex + 1.
                        If lngFloorNo <> lngFloorNoA Then
                            litFirst1 = New ListViewItem
                            litSecond1 = New ListViewItem

                            litFirst1.Text = strRoomNo
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            ' Together with the item font, this applies Label1's font to all 12
                            ' columns of the room-number row.
                            litFirst1.UseItemStyleForSubItems = True
                            litFirst1.Font = Label1.Font

                            litSecond1.Text = strRoomStateName
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            If CheckBox1.Checked = True Then
                                litSecond1.Font = CheckBox1.Font
                                litSecond1.UseItemStyleForSubItems = True
                            End If
                            ListView1.Items.Add(litFirst1)
                            ListView1.Items.Add(litSecond1)
                            lngRowIndex = ListView1.Items.Count - 2
                            ' CheckBox3 adds a blank spacer row under each pair.
                            If CheckBox3.Checked = True Then
                                litSpace1 = New ListViewItem
                                litSpace1.Text = " "
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                ListView1.Items.Add(litSpace1)
                            End If

                            lngOldColumn = 1
                            ' lngFloorNoA is updated only in this branch, so the next room on the
                            ' same floor falls through to the column-filling branch.
                            lngFloorNoA = lngFloorNo
                        ElseIf lngOldColumn = 0 Then
                            litFirst1 = New ListViewItem
                            litSecond1 = New ListViewItem

                            litFirst1.Text = strRoomNo
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.UseItemStyleForSubItems = True
                            litFirst1.Font = Label1.Font

                            litSecond1.Text = strRoomStateName
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            If CheckBox1.Checked = True Then
                                litSecond1.Font = CheckBox1.Font
                                litSecond1.UseItemStyleForSubItems = True
                            End If
                            ListView1.Items.Add(litFirst1)
                            ListView1.Items.Add(litSecond1)
                            lngRowIndex = ListView1.Items.Count - 2

                            If CheckBox3.Checked = True Then
                                litSpace1 = New ListViewItem
                                litSpace1.Text = " "
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                ListView1.Items.Add(litSpace1)
                            End If


                            lngOldColumn = 1
                        ElseIf lngOldColumn > 11 Then
                            litFirst1 = New ListViewItem
                            litSecond1 = New ListViewItem

                            litFirst1.Text = strRoomNo
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.UseItemStyleForSubItems = True
                            litFirst1.Font = Label1.Font

                            litSecond1.Text = strRoomStateName
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            litSecond1.SubItems.Add(" ")
                            If CheckBox1.Checked = True Then
                                litSecond1.Font = CheckBox1.Font
                                litSecond1.UseItemStyleForSubItems = True
                            End If
                            ListView1.Items.Add(litFirst1)
                            ListView1.Items.Add(litSecond1)
                            lngRowIndex = ListView1.Items.Count - 2

                            If CheckBox3.Checked = True Then
                                litSpace1 = New ListViewItem
                                litSpace1.Text = " "
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                litSpace1.SubItems.Add(" ")
                                ListView1.Items.Add(litSpace1)
                            End If

                            lngOldColumn = 1
                        Else
                            ' Fills the next free column in both rows of the open pair. For
                            ' example, the 2nd room of a floor goes to column 1 of rows
                            ' lngRowIndex and lngRowIndex + 1.
                            ListView1.Items(lngRowIndex).SubItems(lngOldColumn).Text = strRoomNo
                            ListView1.Items(lngRowIndex + 1).SubItems(lngOldColumn).Text = strRoomStateName
                            lngOldColumn += 1
                        End If
                        ' Remembered so the next row with the same room number is skipped.
                        strRoomNoA = strRoomNo
                    Next
                End If
            End If
            ' Cleared after use, so mds holds nothing from this query when the next one runs.
            mds.Clear()
        End If

        ' 尾部空一行
        litFirst1 = New ListViewItem
        litFirst1.Text = " "
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.UseItemStyleForSubItems = True
        litFirst1.Font = Label1.Font
        ListView1.Items.Add(litFirst1)

        ' 添加<预离房>信息
        litFirst1 = New ListViewItem
        ' Label row that separates the state grid from the expected-departure rooms. It and the
        ' blank row above are added even when the queries return no rows.
        litFirst1.Text = "*预离*"
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.SubItems.Add(" ")
        litFirst1.UseItemStyleForSubItems = True
        litFirst1.Font = Label1.Font
        ListView1.Items.Add(litFirst1)
        ' 刷新预离房
        m_datServerTime = GetServerDate()
        ' Subquery t lists each room on an order of this chain in state 0 or 1 with SelRoomState =
        ' 1, a room bill state of 2 and a Cancel_Date before 23:59 of the server date. The outer
        ' query joins it to rooms, types and buildings so the same building and floor filters can
        ' apply.
        sqlstr = "SELECT a.Room_No,x.BuildName,a.Room_Floor FROM TR_Room_Inform a,TR_Room_Type b,TR_Build x,(SELECT m.Room_No FROM TR_Order_Room_List m,TR_Order_Inform n"
        sqlstr = sqlstr & " WHERE(m.Order_No = n.Order_No And (n.Order_State = 0 Or n.Order_State = 1) And n.SelRoomState = 1 And m.Room_BillState = 2)"
        sqlstr = sqlstr & " AND m.Cancel_Date<'" & m_datServerTime.ToString("yyyy-MM-dd") & " 23:59' AND n.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY m.Room_No )As t"
        sqlstr = sqlstr & " WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Room_No=t.Room_No And a.BuildListNo=x.ListNo"
        ' The base query already has a WHERE clause here, so both filters always start with AND.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And x.BuildName='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Room_Floor=" & Val(Trim(ComboBox2.Text))
        End If
        sqlstr = sqlstr & " Order By a.Room_Floor,a.Room_No ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                cnt = mds.Tables(0).Rows.Count
                If cnt > 0 Then
                    ' 检查是否还有另一组数据(换组数据提示)
                    cnt = cnt - 1
                    ' The trackers are reset for the new query. lngRowIndex still points into the
                    ' grid, but it is reassigned before use because the first room always opens a
                    ' new row.
                    lngOldColumn = 0
                    strRoomNoA = ""
                    ' 检测楼层是否发生变化
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Room_Floor")) = False Then
                        lngFloorNoA = mds.Tables(0).Rows(0).Item("Room_Floor")
                    Else
                        lngFloorNoA = 0
                    End If
                    For i = 0 To cnt
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                            strRoomNo = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                        Else
                            strRoomNo = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_Floor")) = False Then
                            lngFloorNo = mds.Tables(0).Rows(i).Item("Room_Floor")
                        Else
                            lngFloorNo = 0
                        End If
                        If strRoomNo = strRoomNoA Then
                            Continue For
                        End If
                        ' Same layout rules as the grid, except that each row holds only room
                        ' numbers. So lngRowIndex is the last item rather than the second to last,
                        ' and no state row or spacer is added.
                        If lngFloorNo <> lngFloorNoA Then
                            litFirst1 = New ListViewItem
                            litSecond1 = New ListViewItem

                            litFirst1.Text = strRoomNo
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.UseItemStyleForSubItems = True
                            litFirst1.Font = Label1.Font
                            ListView1.Items.Add(litFirst1)

                            lngRowIndex = ListView1.Items.Count - 1

                            lngOldColumn = 1
                            lngFloorNoA = lngFloorNo
                        ElseIf lngOldColumn = 0 Then
                            litFirst1 = New ListViewItem
                            litSecond1 = New ListViewItem

                            litFirst1.Text = strRoomNo
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.UseItemStyleForSubItems = True
                            litFirst1.Font = Label1.Font
                            ListView1.Items.Add(litFirst1)
                            lngRowIndex = ListView1.Items.Count - 1
                            lngOldColumn = 1
                        ElseIf lngOldColumn > 11 Then
                            litFirst1 = New ListViewItem
                            litSecond1 = New ListViewItem

                            litFirst1.Text = strRoomNo
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.SubItems.Add(" ")
                            litFirst1.UseItemStyleForSubItems = True
                            litFirst1.Font = Label1.Font
                            ListView1.Items.Add(litFirst1)
                            lngRowIndex = ListView1.Items.Count - 1

                            lngOldColumn = 1
                        Else
                            ListView1.Items(lngRowIndex).SubItems(lngOldColumn).Text = strRoomNo
                            lngOldColumn += 1
                        End If
                        strRoomNoA = strRoomNo
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Restores the earlier selection when that index still exists; if the list is now shorter,
        ' nothing is selected.
        If ListView1.Items.Count > lngOldRowIndex Then
            ListView1.Items(lngOldRowIndex).Selected = True
        End If

        Exit Sub
e1:
        Err.Clear()
        TabControl1.Tabs.Item(0).Tag = ""
    End Sub
    ''' <summary>
    ''' Builds the statistics tab as two lists filled side by side: ListView2 for the screen and
    ''' ListViewP for receipt printing. Rooms are grouped by state under a header row whose final
    ''' text is like "Name:&lt;N间&gt;", where N counts the rooms listed. The room numbers follow as
    ''' comma-separated lines, wrapped near 88 characters on screen and 36 for print. Two more
    ''' sections list today's continued-stay rooms and today's expected departures, each with its
    ''' own count.
    ''' </summary>
    Private Sub RefreshItemTJ()
        ' 刷新统计数据
        On Error GoTo e1
        Dim strRoomNo As String
        Dim strRoomState, strRoomNoSum As String
        Dim strRoomStateName As String
        Dim blnIsBuilding As Boolean '楼栋是否为所有
        ' Line-length limit for the print list; the screen list uses the literal 88.
        Dim lngCharLength As Integer = 36
        Dim i As Integer
        Dim cnt As Integer
        Dim datSysDate As Date
        Dim strRoomNoA As String
        Dim Item As ListViewItem
        Dim ItemP As ListViewItem
        ' lngOldRowIndex and lngOldRowCount hold the 1-based position of the current header row in
        ' ListView2 and ListViewP, so a header is reached at that value minus 1. lngOldColumn
        ' counts the rooms listed under the current header.
        Dim lngLVIndex, lngOldRowIndex, lngOldRowCount, lngOldColumn As Integer
        lngLVIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            lngLVIndex = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()

        ' ListViewP is rebuilt together with ListView2, so the print copy matches the latest
        ' statistics build.
        ListViewP.Items.Clear()

        ' The error handler below leaves this Tag as "1", so after a failed build the tab is
        ' rebuilt only through Button1.
        TabControl1.Tabs.Item(1).Tag = "1"
        blnIsBuilding = True
        sqlstr = "SELECT Room_No,State_Name FROM dbo.TR_RoomStateTJ('" & Trim(main_ParamList.m_strCurrentChainNo) & "')"
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " WHERE BuildName='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            blnIsBuilding = False
        End If
        If Trim(ComboBox2.Text) <> "<所有>" Then
            If blnIsBuilding = True Then
                sqlstr = sqlstr & " WHERE Room_Floor=" & Val(Trim(ComboBox2.Text))
            Else
                sqlstr = sqlstr & " AND Room_Floor=" & Val(Trim(ComboBox2.Text))
            End If
        End If

        ' Ordering by state name keeps each state's rooms together, which the group-change test in
        ' the loop depends on.
        sqlstr = sqlstr & " ORDER BY State_Name,Room_No ASC"

        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                cnt = mds.Tables(0).Rows.Count
                If cnt > 0 Then
                    ' 检查是否还有另一组数据(换组数据提示)
                    cnt = cnt - 1
                    ' The first row's state opens the first group. A null state gives a blank
                    ' header text.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("State_Name")) = False Then
                        strRoomStateName = Trim(mds.Tables(0).Rows(0).Item("State_Name"))
                    Else
                        strRoomStateName = ""
                    End If
                    Item = New ListViewItem
                    ItemP = New ListViewItem
                    If strRoomStateName.Length = 0 Then
                        Item.Text = " "
                        ItemP.Text = " "
                    Else
                        Item.Text = strRoomStateName
                        ItemP.Text = strRoomStateName
                    End If
                    ' Header rows are tinted Linen on screen only; the print list keeps the
                    ' default colors.
                    Item.BackColor = Color.Linen
                    ListView2.Items.Add(Item)
                    ListViewP.Items.Add(ItemP)
                    Item.Font = Label1.Font
                    ItemP.Font = Label1.Font
                    ' The header is the first item in both lists, so both 1-based positions start
                    ' at 1.
                    lngOldRowIndex = 1
                    lngOldRowCount = 1
                    lngOldColumn = 0
                    strRoomNoSum = ""
                    strRoomNoA = ""
                    For i = 0 To cnt
                        If IsDBNull(mds.Tables(0).Rows(i).Item("State_Name")) = False Then
                            strRoomState = Trim(mds.Tables(0).Rows(i).Item("State_Name"))
                        Else
                            strRoomState = " "
                        End If
                        ' Same state: before a room is added, a line already longer than 88
                        ' characters (36 for print) is written out as its own row with the
                        ' trailing comma removed. Example with 4-digit rooms, each adding "1001, "
                        ' (6 characters): after 15 rooms the screen text is 90 characters, so the
                        ' 16th room starts a new line. For print, 7 rooms reach 42 characters, so
                        ' the 8th starts a new line. Because the check runs before the append, a
                        ' line can run one room past the limit.
                        If strRoomState = strRoomStateName Then
                            If strRoomNoSum.Length > 88 Then ' 每行最大字符<88>
                                Item = New ListViewItem
                                strRoomNoSum = Trim(strRoomNoSum)
                                ' Trim drops the last space of ", " and this step drops the last
                                ' comma, so "101, 102, " becomes "101, 102".
                                If Mid(strRoomNoSum, strRoomNoSum.Length, 1) = "," Then
                                    strRoomNoSum = Mid(strRoomNoSum, 1, strRoomNoSum.Length - 1)
                                End If
                                Item.Text = strRoomNoSum
                                ListView2.Items.Add(Item)
                                strRoomNoSum = ""
                            End If
                            If strRoomNoA.Length > lngCharLength Then ' 打印(POS)每行最大字符
                                ItemP = New ListViewItem
                                strRoomNoA = Trim(strRoomNoA)
                                If Mid(strRoomNoA, strRoomNoA.Length, 1) = "," Then
                                    strRoomNoA = Mid(strRoomNoA, 1, strRoomNoA.Length - 1)
                                End If
                                ItemP.Text = strRoomNoA
                                ListViewP.Items.Add(ItemP)
                                strRoomNoA = ""
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                                strRoomNoSum &= (Trim(mds.Tables(0).Rows(i).Item("Room_No")) & ", ")
                                strRoomNoA &= (Trim(mds.Tables(0).Rows(i).Item("Room_No")) & ", ")
                                ' Only rooms that have a number count toward the header's room
                                ' count.
                                lngOldColumn += 1
                            End If
                        Else
                            ' State changed: writes out the old group's remaining rooms (screen
                            ' text indented by four spaces) and rewrites the old header with its
                            ' count. Then it opens a header for the new state and starts the new
                            ' list with the current room.
                            Item = New ListViewItem
                            ItemP = New ListViewItem
                            strRoomNoSum = Trim(strRoomNoSum)
                            strRoomNoA = Trim(strRoomNoA)
                            If Mid(strRoomNoSum, strRoomNoSum.Length, 1) = "," Then
                                strRoomNoSum = Mid(strRoomNoSum, 1, strRoomNoSum.Length - 1)
                            End If
                            If Mid(strRoomNoA, strRoomNoA.Length, 1) = "," Then
                                strRoomNoA = Mid(strRoomNoA, 1, strRoomNoA.Length - 1)
                            End If
                            Item.Text = "    " & strRoomNoSum
                            ItemP.Text = strRoomNoA
                            ListView2.Items.Add(Item)
                            ' The header row was added with the bare state name, and its final
                            ' text is written only now that the count is known. The screen form is
                            ' "Name:<3间>" and the print form is "Name<3间>".
                            ListView2.Items(lngOldRowIndex - 1).Text = strRoomStateName & ":<" & Trim(lngOldColumn.ToString) & "间>"
                            ListViewP.Items.Add(ItemP)
                            ListViewP.Items(lngOldRowCount - 1).Text = strRoomStateName & "<" & Trim(lngOldColumn.ToString) & "间>"

                            strRoomNoSum = ""
                            strRoomNoA = ""
                            lngOldColumn = 0
                            strRoomStateName = strRoomState
                            Item = New ListViewItem
                            ItemP = New ListViewItem
                            Item.Text = strRoomStateName
                            ItemP.Text = strRoomStateName
                            Item.Font = Label1.Font
                            ItemP.Font = Label1.Font
                            Item.BackColor = Color.Linen
                            ListView2.Items.Add(Item)
                            ListViewP.Items.Add(ItemP)
                            ' Both lists have gained header rows at the same points, but their
                            ' wrapped lines differ, so each list keeps its own header position.
                            lngOldRowIndex = ListView2.Items.Count
                            lngOldRowCount = ListViewP.Items.Count
                            strRoomNoSum &= (Trim(mds.Tables(0).Rows(i).Item("Room_No")) & ", ")
                            strRoomNoA &= (Trim(mds.Tables(0).Rows(i).Item("Room_No")) & ", ")
                            lngOldColumn += 1
                        End If
                    Next
                    ' The loop sees no state change after the last group, so that group's header
                    ' count and remaining rooms are written here.
                    ListView2.Items(lngOldRowIndex - 1).Text = strRoomStateName & ":<" & Trim(lngOldColumn.ToString) & "间>"
                    ListViewP.Items(lngOldRowCount - 1).Text = strRoomStateName & ":<" & Trim(lngOldColumn.ToString) & "间>"

                    Item = New ListViewItem
                    ItemP = New ListViewItem
                    strRoomNoSum = Trim(strRoomNoSum)
                    strRoomNoA = Trim(strRoomNoA)
                    If Mid(strRoomNoSum, strRoomNoSum.Length, 1) = "," Then
                        strRoomNoSum = Mid(strRoomNoSum, 1, strRoomNoSum.Length - 1)
                    End If
                    If Mid(strRoomNoA, strRoomNoA.Length, 1) = "," Then
                        strRoomNoA = Mid(strRoomNoA, 1, strRoomNoA.Length - 1)
                    End If
                    Item.Text = "    " & strRoomNoSum
                    ItemP.Text = strRoomNoA
                    ListView2.Items.Add(Item)
                    ListViewP.Items.Add(ItemP)
                End If
            End If
            mds.Clear()
        End If
        ' 添加当日续住房统计数据
        datSysDate = GetServerDate()
        ' Continued-stay section. The server date read above sets its time window.
        strRoomNo = ""
        strRoomNoA = ""
        strRoomNoSum = ""
        ' When a building or floor filter is set, strRoomNoSum is reused to hold a subquery that
        ' lists the chain's rooms matching it. With both filters at "<所有>", it stays empty.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            If Trim(ComboBox2.Text) <> "<所有>" Then
                strRoomNoSum = "SELECT a.Room_No FROM TR_Room_Inform a,TR_Room_Type b,TR_Build c WHERE a.TypeListNo=b.ListNo AND a.BuildListNo=c.ListNo"
                strRoomNoSum = strRoomNoSum & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                strRoomNoSum = strRoomNoSum & " AND a.Room_Floor=" & Val(Trim(ComboBox2.Text)) & " AND c.BuildName='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            Else
                strRoomNoSum = "SELECT a.Room_No FROM TR_Room_Inform a,TR_Room_Type b,TR_Build c WHERE a.TypeListNo=b.ListNo AND a.BuildListNo=c.ListNo"
                strRoomNoSum = strRoomNoSum & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                strRoomNoSum = strRoomNoSum & " AND c.BuildName='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If
        ElseIf Trim(ComboBox2.Text) <> "<所有>" Then
            strRoomNoSum = "SELECT a.Room_No FROM TR_Room_Inform a,TR_Room_Type b,TR_Build c WHERE a.TypeListNo=b.ListNo AND a.BuildListNo=c.ListNo"
            strRoomNoSum = strRoomNoSum & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            strRoomNoSum = strRoomNoSum & " AND a.Room_Floor=" & Val(Trim(ComboBox2.Text))
        End If

        sqlstr = "SELECT b.Room_No,Count(b.Room_No)AS RoomCount FROM TR_Order_Inform a,TR_Order_Room_List b"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.Order_State=0 OR a.Order_State=1) AND b.Room_BillState=2"
        ' The test Length > 10 only tells the built subquery apart from the empty string, so the
        ' room filter is added only when a building or floor filter is set.
        If strRoomNoSum.Length > 10 Then
            sqlstr = sqlstr & " AND b.Room_No IN (" & strRoomNoSum & ")"
        End If
        ' Selects rooms on orders in state 0 or 1 with room bill state 2 whose SelectRoomTime is
        ' before 05:00 today and whose Cancel_Date is after 23:59 today. GROUP BY lists each room
        ' once.
        sqlstr = sqlstr & " AND b.SelectRoomTime<'" & datSysDate.ToString("yyyy-MM-dd") & " 05:00' AND b.Cancel_Date>'" _
        & datSysDate.ToString("yyyy-MM-dd") & " 23:59' GROUP BY b.Room_No ORDER BY b.Room_No ASC"
        ' Reset to 0 so the header update after the query runs only if this section's header was
        ' actually added.
        lngOldRowIndex = 0 ' 上次行号
        lngOldRowCount = 0
        lngOldColumn = 0 ' 每行统计数量
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            ' The section header is added only when at least one room is found; otherwise the
            ' whole section is left out.
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                cnt = mds.Tables(0).Rows.Count - 1

                Item = New ListViewItem
                Item.Text = "当日续住房信息"
                Item.Font = Label1.Font
                Item.BackColor = Color.Linen
                ListView2.Items.Add(Item)
                lngOldRowIndex = ListView2.Items.Count

                ItemP = New ListViewItem
                ItemP.Text = "当日续住房信息"
                ItemP.Font = Label1.Font
                ListViewP.Items.Add(ItemP)
                lngOldRowCount = ListViewP.Items.Count
                For i = 0 To cnt
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                        strRoomNoSum = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                    Else
                        strRoomNoSum = ""
                    End If
                    lngOldColumn += 1
                    ' Each room is prefixed with ", ", so a line starts with a separator that
                    ' Mid(..., 3) cuts off when the line is written out. Example: ", 101, 102"
                    ' becomes "101, 102". The length check comes after the append, so a line is
                    ' written out as soon as it passes the limit.
                    strRoomNo = strRoomNo & ", " & strRoomNoSum
                    strRoomNoA = strRoomNoA & ", " & strRoomNoSum
                    ' Screen lines are indented by three spaces; print lines are not.
                    If strRoomNo.Length > 88 Then ' 每行最大字符<88>
                        Item = New ListViewItem
                        strRoomNo = Mid(strRoomNo, 3)
                        Item.Text = "   " & strRoomNo
                        ListView2.Items.Add(Item)
                        strRoomNo = ""
                    End If
                    If strRoomNoA.Length > lngCharLength Then ' 打印(POS)每行最大字符
                        ItemP = New ListViewItem
                        strRoomNoA = Mid(strRoomNoA, 3)
                        ItemP.Text = strRoomNoA
                        ListViewP.Items.Add(ItemP)
                        strRoomNoA = ""
                    End If
                Next
            End If
            mds.Clear()
        End If
        ' Writes the room count into the section header. The screen text has a colon before the
        ' count and the print text does not.
        If lngOldRowIndex > 0 Then
            ListView2.Items(lngOldRowIndex - 1).Text = "当日续住房信息:<" & Trim(lngOldColumn.ToString) & "间>"
        End If
        If lngOldRowCount > 0 Then
            ListViewP.Items(lngOldRowCount - 1).Text = "当日续住房<" & Trim(lngOldColumn.ToString) & "间>"
        End If
        ' Writes out the rooms still pending after the loop as the last line of the section.
        If strRoomNo.Length > 3 Then
            Item = New ListViewItem
            strRoomNo = Mid(strRoomNo, 3)
            Item.Text = "   " & strRoomNo
            ListView2.Items.Add(Item)
            strRoomNo = ""
        End If
        If strRoomNoA.Length > 3 Then
            ItemP = New ListViewItem
            strRoomNoA = Mid(strRoomNoA, 3)
            ItemP.Text = strRoomNoA
            ListViewP.Items.Add(ItemP)
            strRoomNoA = ""
        End If

        ' Expected-departure section. The counters and the filter subquery are rebuilt for the
        ' second query.
        lngOldRowIndex = 0
        lngOldRowCount = 0
        lngOldColumn = 0
        strRoomNo = ""
        strRoomNoSum = ""
        If Trim(ComboBox1.Text) <> "<所有>" Then
            If Trim(ComboBox2.Text) <> "<所有>" Then
                strRoomNoSum = "SELECT a.Room_No FROM TR_Room_Inform a,TR_Room_Type b,TR_Build c WHERE a.TypeListNo=b.ListNo AND a.BuildListNo=c.ListNo"
                strRoomNoSum = strRoomNoSum & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                strRoomNoSum = strRoomNoSum & " AND a.Room_Floor=" & Val(Trim(ComboBox2.Text)) & " AND c.BuildName='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            Else
                strRoomNoSum = "SELECT a.Room_No FROM TR_Room_Inform a,TR_Room_Type b,TR_Build c WHERE a.TypeListNo=b.ListNo AND a.BuildListNo=c.ListNo"
                strRoomNoSum = strRoomNoSum & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                strRoomNoSum = strRoomNoSum & " AND c.BuildName='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            End If
        ElseIf Trim(ComboBox2.Text) <> "<所有>" Then
            strRoomNoSum = "SELECT a.Room_No FROM TR_Room_Inform a,TR_Room_Type b,TR_Build c WHERE a.TypeListNo=b.ListNo AND a.BuildListNo=c.ListNo"
            strRoomNoSum = strRoomNoSum & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            strRoomNoSum = strRoomNoSum & " AND a.Room_Floor=" & Val(Trim(ComboBox2.Text))
        End If
        sqlstr = "SELECT b.Room_No,Count(b.Room_No)AS RoomCount FROM TR_Order_Inform a,TR_Order_Room_List b "
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.Order_State=0 OR a.Order_State=1) AND b.Room_BillState=2"
        If strRoomNoSum.Length > 10 Then
            sqlstr = sqlstr & " AND b.Room_No IN (" & strRoomNoSum & ")"
        End If
        ' Selects rooms on active orders whose Cancel_Date falls between 05:00 and 23:59 of
        ' today's server date.
        sqlstr = sqlstr & " AND b.Cancel_Date>'" & datSysDate.ToString("yyyy-MM-dd") & " 05:00' AND b.Cancel_Date<'" & datSysDate.ToString("yyyy-MM-dd") & " 23:59'"
        sqlstr = sqlstr & " GROUP BY b.Room_No ORDER BY b.Room_No ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                cnt = mds.Tables(0).Rows.Count - 1

                Item = New ListViewItem
                Item.Text = "当日预离房信息"
                Item.Font = Label1.Font
                Item.BackColor = Color.Linen
                ListView2.Items.Add(Item)
                lngOldRowIndex = ListView2.Items.Count

                ItemP = New ListViewItem
                ItemP.Text = "当日预离房信息"
                ItemP.Font = Label1.Font
                ListViewP.Items.Add(ItemP)
                lngOldRowCount = ListViewP.Items.Count
                ' 显示预离房间号码
                For i = 0 To cnt
                    If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                        strRoomNoSum = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                    Else
                        strRoomNoSum = ""
                    End If
                    lngOldColumn += 1
                    strRoomNo = strRoomNo & ", " & strRoomNoSum
                    strRoomNoA = strRoomNoA & ", " & strRoomNoSum
                    If strRoomNo.Length > 88 Then ' 每行最大字符<88>
                        Item = New ListViewItem
                        strRoomNo = Mid(strRoomNo, 3)
                        Item.Text = "   " & strRoomNo
                        ListView2.Items.Add(Item)
                        strRoomNo = ""
                    End If
                    If strRoomNoA.Length > lngCharLength Then ' 打印(POS)每行最大字符
                        ItemP = New ListViewItem
                        strRoomNoA = Mid(strRoomNoA, 3)
                        ItemP.Text = strRoomNoA
                        ListViewP.Items.Add(ItemP)
                        strRoomNoA = ""
                    End If
                Next
            End If
            mds.Clear()
        End If
        If lngOldRowIndex > 0 Then
            ListView2.Items(lngOldRowIndex - 1).Text = "当日预离房信息:<" & Trim(lngOldColumn.ToString) & "间>"
        End If
        If lngOldRowCount > 0 Then
            ListViewP.Items(lngOldRowCount - 1).Text = "当日预离房信息:<" & Trim(lngOldColumn.ToString) & "间>"
        End If
        If strRoomNo.Length > 3 Then
            Item = New ListViewItem
            strRoomNo = Mid(strRoomNo, 3)
            Item.Text = "   " & strRoomNo
            ListView2.Items.Add(Item)
            strRoomNo = ""
        End If
        If strRoomNoA.Length > 3 Then
            ItemP = New ListViewItem
            strRoomNoA = Mid(strRoomNoA, 3)
            ItemP.Text = strRoomNoA
            ListViewP.Items.Add(ItemP)
            strRoomNoA = ""
        End If
        ' Restores the earlier ListView2 selection when that row still exists.
        If ListView2.Items.Count > lngLVIndex Then
            ListView2.Items(lngLVIndex).Selected = True
        End If
        Exit Sub
e1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Marks both tabs stale, then rebuilds the visible one. On the grid tab, the statistics are
    ''' rebuilt too when CheckBox2 is checked, which keeps ListViewP ready for POS printing. On the
    ''' statistics tab only the statistics are rebuilt, and the grid stays stale until it is
    ''' selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo e1
        TabControl1.Tabs.Item(0).Tag = ""
        TabControl1.Tabs.Item(1).Tag = ""
        Select Case TabControl1.SelectedTabIndex
            Case 0
                ' Both Tags were just cleared, so this test always passes.
                If TabControl1.Tabs.Item(0).Tag = "" Then
                    RefreshItemList()
                End If
                If CheckBox2.Checked = True Then
                    RefreshItemTJ()
                End If
            Case 1
                If TabControl1.Tabs.Item(1).Tag = "" Then
                    RefreshItemTJ()
                End If

        End Select
        Exit Sub
e1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Closing raises FormClosing, which saves the option check boxes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' With CheckBox2 checked, ListViewP goes to frmPOSPrinter with the current time in the title.
    ''' Otherwise the visible tab's list goes to frmListViewPrintSet, with titles that differ by
    ''' tab. Both dialogs are modal and are disposed after they close.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo e1
        ' ListViewP holds whatever RefreshItemTJ built last. With CheckBox2 checked, the timer
        ' tick and Button1 rebuild it along with the grid.
        If CheckBox2.Checked = True Then
            Call RefreshPOSPrintView()
            Dim frmPrintPOS As New frmPOSPrinter
            frmPrintPOS.m_objListView = ListViewP
            frmPrintPOS.m_strReportTitle = "房态表:" & Now()
            frmPrintPOS.ShowDialog()
            frmPrintPOS.Dispose()
            frmPrintPOS = Nothing
        Else
            Dim frmPrintSet As New frmListViewPrintSet()
            Select Case TabControl1.SelectedTabIndex
                Case 0
                    frmPrintSet.m_strReportSubTitle = Label6.Text
                    frmPrintSet.m_strReportTitle = Me.Text & "——" & TabControl1.SelectedTab.Text & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
                    frmPrintSet.m_objListView = ListView1
                Case 1
                    frmPrintSet.m_strReportSubTitle = "打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
                    frmPrintSet.m_strReportTitle = Me.Text & "——" & TabControl1.SelectedTab.Text
                    frmPrintSet.m_objListView = ListView2
                ' Any other tab index leaves without showing the dialog.
                Case Else
                    Exit Sub
            End Select
            frmPrintSet.ShowDialog()
            frmPrintSet.Dispose()
            frmPrintSet = Nothing
        End If
        Exit Sub
e1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles both filter combo boxes. A new selection refreshes nothing by itself; it moves focus
    ''' to Button1, where the user applies the filter. The event is ignored while Load is still
    ''' running.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo e1
        If m_blnIsFristRefresh = True Then
            Exit Sub
        End If
        Button1.Focus()
        Exit Sub
e1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Pressing Enter runs the same refresh as clicking Button1.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub
    Private Sub RefreshPOSPrintView()
        ' 刷新打印视图
        On Error GoTo e1

        Exit Sub
e1:
        Err.Clear()
    End Sub
End Class
