' Shows the current chain's meeting rooms in a list, filtered by room type and floor, and lets the
' user add, edit, delete and print them. On load, a timer is enabled. Its first tick turns itself
' off, fills the room-type combo box and then loads the rooms, so the remote queries run after the
' form is up. Every query goes through the same sqlstr and mds variables. The add and edit dialogs
' report changes through m_blnUpdateFlag, and the list is reloaded only when that flag is set.
Imports DevComponents.DotNetBar
Public Class frmMeetingRoom

    Private Sub Buttonx5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        '关闭按扭
        Me.Close()
    End Sub

    Private Sub frmMeetingRoom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If (e.KeyCode = Keys.Escape) Then
            ' Escape reuses the close button's handler, so both paths close the form the same way.
            Buttonx5_Click(sender, e)
        End If
    End Sub

    Private Sub frmMeetingRoom_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any layout error is cleared and the remaining resize steps are skipped.
        On Error GoTo err_err
        ' GroupBox1 stretches to the right edge, and GroupBox2 matches its width and fills the
        ' remaining height. The list view is then inset 2 pixels horizontally and 3 vertically
        ' inside GroupBox2.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - ListView1.Left - 2
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        Exit Sub
err_err:
        Err.Clear()

    End Sub


    Private Sub frmMeetingRoom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '载入数据
        SetFormIcon(Me)
        TextBox1.Text = ""

        ' The data load is deferred to Timer1 rather than done here in Load.
        Me.Timer1.Enabled = True

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Disabled first so the load runs on the first tick only.
        Timer1.Enabled = False
        '先初始房间类型
        Call IntRoomTypeList()
        Call RefreshRoomInform()
    End Sub
    Private Sub IntRoomTypeList()
        On Error GoTo err_info
        Dim intI As Long
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有类型>")
        '显示房间类型
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item Where Item_Type='会议室类型' And (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='') Order By Item_Name ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intI = mds.Tables(0).Rows.Count
                If intI > 0 Then
                    intI = intI - 1
                    Dim intJ As Long = 0
                    ' intI serves as both counter and bound. The bound is read once at loop entry,
                    ' so with 3 rows it is 2 and the loop visits rows 0, 1 and 2.
                    For intI = 0 To intI
                        If Not IsDBNull(mds.Tables(0).Rows(intI)("Item_Name")) Then
                            ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(intI)("Item_Name")))
                        End If
                    Next
                End If
            End If
            Call mds.Clear()
        End If

        ' Starting on the all-types entry means the first refresh applies no type filter.
        ComboBox1.Text = "<所有类型>"

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
err_info:
        ' Errors here are dropped silently, leaving whatever types were already added.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()

    End Sub
    Private Sub RefreshRoomInform()
        On Error GoTo err_info
        Dim intI As Long
        Dim lngJ As Long
        Dim lItem As ListViewItem
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        LabelItem1.Text = "数量:"
        ' The selected row is remembered by position, not by room, so that position can be
        ' reselected after the reload.
        Dim intTmp As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            intTmp = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        sqlstr = "SELECT a.ListNo,a.MT_RoomNo,a.MT_Name,a.MT_Type,b.BuildName,a.MT_Floor,a.MT_Area,a.MT_ManCount,a.Remarks FROM MT_Room_Inform a,TR_Build b"
        ' The join to TR_Build limits the list to rooms whose building belongs to the current
        ' chain.
        sqlstr = sqlstr & " Where a.MT_BListNo=b.ListNo And b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        If Not Trim(ComboBox1.Text) = "<所有类型>" Then
            sqlstr = sqlstr & " And a.MT_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        If Trim(TextBox1.Text).Length > 0 Then
            ' The floor filter passes through StringToLong and CInt and is appended as an unquoted
            ' number, not as quoted text.
            Dim lngTmp As Integer = CInt(main_ParamList.StringToLong(TextBox1.Text))
            sqlstr = sqlstr & " AND a.MT_Floor=" & Trim(lngTmp.ToString())
        End If

        sqlstr = sqlstr & " Order By a.MT_RoomNo ASC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intI = mds.Tables(0).Rows.Count
                If intI > 0 Then
                    intI = intI - 1
                    For lngJ = 0 To intI
                        lItem = New ListViewItem
                        ' Null columns show as a single space. The columns are added in display
                        ' order (number, name, building, type, floor, area, capacity, remarks), so
                        ' building comes before type even though the SELECT lists them the other
                        ' way round.
                        If Not IsDBNull(mds.Tables(0).Rows(lngJ)("MT_RoomNo")) Then
                            lItem.Text = Trim(mds.Tables(0).Rows(lngJ)("MT_RoomNo"))
                        Else
                            lItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngJ)("MT_Name")) Then
                            lItem.SubItems.Add(mds.Tables(0).Rows(lngJ)("MT_Name"))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngJ)("BuildName")) Then
                            lItem.SubItems.Add(mds.Tables(0).Rows(lngJ)("BuildName"))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngJ)("MT_Type")) Then
                            lItem.SubItems.Add(mds.Tables(0).Rows(lngJ)("MT_Type"))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngJ)("MT_Floor")) Then
                            lItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ)("MT_Floor").ToString))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngJ)("MT_Area")) Then
                            lItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ)("MT_Area").ToString))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngJ)("MT_ManCount")) Then
                            lItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngJ)("MT_ManCount").ToString))
                        Else
                            lItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(lngJ)("Remarks")) Then
                            lItem.SubItems.Add(mds.Tables(0).Rows(lngJ)("Remarks"))
                        Else
                            lItem.SubItems.Add(" ")
                        End If

                        ' Tag carries ListNo, which the edit and delete handlers use as the record
                        ' key. It is "0" when ListNo is null.
                        If Not IsDBNull(mds.Tables(0).Rows(lngJ)("ListNo")) Then
                            lItem.Tag = Trim(mds.Tables(0).Rows(lngJ)("ListNo").ToString)
                        Else
                            lItem.Tag = "0"
                        End If

                        ListView1.Items.Add(lItem)
                    Next
                End If

            End If

            mds.Clear()
        End If

        ' Reselects by index. For example, if row 5 was selected and the reload returns only 3
        ' rows, nothing is selected.
        If ListView1.Items.Count > intTmp Then
            ListView1.Items.Item(intTmp).Selected = True
        End If

        LabelItem1.Text = "数量:" & Trim(ListView1.Items.Count.ToString)

        lItem = Nothing

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_info:
        lItem = Nothing

        UcWaiterFor1.CloseWaitFor()
        ' Unlike the type-list loader, this routine shows errors to the user.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()

    End Sub

    Private Sub ButtonX0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX0.Click
        Call RefreshRoomInform()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        '新建还是编辑？
        Dim frm As New frmMTRoomInformEdit
        ' ListNo "0" together with the new flag opens the dialog for a new record.
        frm.m_strListNo = "0"
        frm.m_blnIsNewFlag = True
        frm.ShowDialog()

        ' The list is reloaded only when the dialog reports that it saved a change.
        If frm.m_blnUpdateFlag Then
            Call RefreshRoomInform()
        End If
        frm.Dispose()
        frm = Nothing
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        If ListView1.SelectedItems.Count < 1 Then
            MsgBox("请选择要修改的会议室信息！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        Dim frm As New frmMTRoomInformEdit
        frm.m_blnIsNewFlag = False
        ' The selected row's Tag (ListNo) tells the dialog which record to edit.
        frm.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        frm.ShowDialog()

        If frm.m_blnUpdateFlag Then
            Call RefreshRoomInform()
        End If
        frm.Dispose()
        frm = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo err_info
        Dim strCode As String
        Dim strListNo As String
        If ListView1.SelectedItems.Count > 0 Then
            strCode = Trim(ListView1.SelectedItems(0).Text)
            strListNo = Trim(ListView1.SelectedItems(0).Tag)
        Else
            MsgBox("请选择要删除的会议室！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If
        ' A selected row whose room number is blank is treated as if nothing were selected.
        If Trim(strCode) = "" Then
            MsgBox("请选择要删除的会议室！", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "提示")
            Exit Sub
        End If

        If MsgBox("确实要删除选择的会议室信息吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, _
                  "提示") <> MsgBoxResult.Yes Then Exit Sub


        ' ListNo comes from the row's Tag and is inserted unquoted as a numeric key.
        sqlstr = "Delete From MT_Room_Inform WHERE ListNo=" & Trim(strListNo)
        ' Reloading and logging happen only when the delete succeeds. The log entry records ListNo
        ' and the room number separated by "|".
        If RunCommSql(sqlstr, True, False, False) Then
            Call RefreshRoomInform()
            WriteUsedInform("删除会议室:" & strListNo & "|" & strCode)
        End If



        Exit Sub
err_info:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click edits only while ButtonX2 is enabled, so disabling that button also blocks
        ' this path.
        If ButtonX2.Enabled = True Then
            Call ButtonX2_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        '打印
        Dim frm As New frmListViewPrintSet
        ' The print dialog gets the list view itself. The subtitle records the chain, the active
        ' type filter, the operator and the print time.
        frm.m_objListView = ListView1
        frm.m_strReportTitle = "会议室信息"
        frm.m_strReportSubTitle = "分店:" & Trim(main_ParamList.m_strCurrentChainNo) & "|" & Trim(main_ParamList.m_strCurrentChainName) & ",会议室类型:" & Trim(ComboBox1.Text) & _
                                  ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
    End Sub
 
End Class
