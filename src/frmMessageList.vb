''' <summary>
''' Lists the current chain's messages from TR_Message_List for a date range, with an optional
''' message-type filter and an optional keyword filter, and offers printing, editing and adding
''' messages. On load the form sets a default range, fills the type combo from TR_Basic_Item,
''' queries once, and then applies the saved column layout. RefreshReport rebuilds ListView1 from
''' scratch. It runs from the refresh button, from Enter in the keyword box, and after an edit
''' dialog reports a change. InitBasicItem and RefreshReport share the sqlstr and mds variables
''' declared outside this class. Most handlers trap errors and clear them silently; only
''' RefreshReport shows a message.
''' </summary>
Public Class frmMessageList
    Private Sub frmMessageList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmMessageList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrorHandler
        ' Escape closes the form through ButtonX3 only while that button is enabled, so disabling
        ' the button also disables the shortcut.
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled = True Then
                Call ButtonX3_Click(sender, e)
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmMessageList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        Call mdlPublic.SetFormIcon(Me)

        DateTime1.Value = Today
        ' DateTime2 is taken from today's midnight before DateTime1 is moved back. 23.9999 hours
        ' is 86399.64 seconds, so the end is today at 23:59:59.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)
        ' The default range starts at midnight two days ago. This assignment fires
        ' DateTime1_ValueChanged, which may pull the start forward to the server day.
        DateTime1.Value = DateTime1.Value.AddDays(-2)

        ' This must run before RefreshReport, because RefreshReport reads ComboBoxX1.Text, and
        ' InitBasicItem sets it to the "<所有>" sentinel.
        Call InitBasicItem()
        Call RefreshReport()

        ' Header clicks, and therefore column sorting, are enabled only when ReadReportConfigSub
        ' returns True.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler
        Dim objListSort As New clsListViewSort(e.Column)
        ' bAscending records whether the list is currently ascending, and Sorting is then flipped.
        ' A first click from None gives bAscending False and Ascending; a second click gives True
        ' and Descending.
        objListSort.bAscending = ListView1.Sorting = SortOrder.Ascending
        If objListSort.bAscending = True Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning the sorter sorts the items once. Clearing it right after stops the later
        ' Items.Add calls in RefreshReport from being re-sorted by this comparer.
        ListView1.ListViewItemSorter = objListSort
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler
        ' The group boxes stretch to the right edge, and GroupBox2 fills to the bottom. ListView1
        ' keeps a 4 px margin on the width and a 10 px margin on the height inside GroupBox2.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmMessageList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo ErrorHandler

        ' "<所有>" is the no-filter entry that RefreshReport checks before adding a MsgType
        ' condition.
        ComboBoxX1.Items.Add("<所有>")
        ' Single quotes in the chain number are doubled so the value stays inside its SQL string
        ' literal.
        mdlDataBase.sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Item_Type='消息类型'"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Dim nCount As Int32 = mds.Tables(0).Rows.Count
                If nCount > 0 Then
                    For i As Int32 = 0 To nCount - 1
                        ' Rows with a null Item_Name are skipped rather than added as empty
                        ' entries.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            ComboBoxX1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ComboBoxX1.Text = "<所有>"
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo ErrorHandler
        ' The wait indicator is closed on both the success path and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim listItem As ListViewItem
        Dim datValue1 As DateTime
        Dim nCount As Integer, i As Integer
        Dim strMsgAutoFlag As String

        ' Only the position of the selected row is remembered, not its ListNo. If rows are added
        ' or removed, a different message may end up selected after the refresh.
        Dim nSelectIndex As Int32 = 0
        If ListView1.SelectedItems.Count > 0 Then
            nSelectIndex = ListView1.SelectedItems.Item(0).Index
        End If

        ListView1.Items.Clear()

        ' Both ends of the range are inclusive, and both are sent as "yyyy-MM-dd HH:mm:ss"
        ' strings.
        sqlstr = "SELECT * FROM TR_Message_List WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        If Trim(ComboBoxX1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND MsgType='" & Replace(Trim(ComboBoxX1.Text), "'", "''") & "'"
        End If
        If Trim(TextBoxX1.Text) <> "" Then
            ' The keyword must match TradeMan exactly, or appear anywhere inside MsgText.
            sqlstr = sqlstr & " AND (TradeMan='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' OR MsgText Like '%" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%')"
        End If
        ' Newest ListNo first. Row index 0 is therefore the most recent message.
        sqlstr = sqlstr & " ORDER BY ListNo DESC"

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                nCount = mds.Tables(0).Rows.Count
                If nCount > 0 Then
                    nCount = nCount - 1
                    For i = 0 To nCount
                        ' Column order is time, TradeMan, MsgType, Room_No, state, auto flag, auto
                        ' time, text, MsgOkMan, and null fields show as a single space.
                        ' ButtonX4_Click reads SubItems(3) as Room_No, so reordering these columns
                        ' would break editing.
                        listItem = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                            datValue1 = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            listItem.Text = datValue1.ToString("yyyy-MM-dd HH:mm")
                        Else
                            listItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) = False Then
                            listItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeMan")))
                        Else
                            listItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("MsgType")) = False Then
                            listItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("MsgType")))
                        Else
                            listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                            listItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_No")))
                        Else
                            listItem.SubItems.Add(" ")
                        End If

                        Dim strMsgState As String = " "
                        If IsDBNull(mds.Tables(0).Rows(i).Item("MsgState")) = False Then
                            ' MsgState 0 shows "有效" and 1 shows "完成". Any other value leaves the
                            ' cell blank.
                            Select Case mds.Tables(0).Rows(i).Item("MsgState")
                                Case Is = 0
                                    strMsgState = "有效"
                                Case Is = 1
                                    strMsgState = "完成"
                            End Select
                        End If
                        listItem.SubItems.Add(strMsgState)

                        ' The auto flag shows "√" only for a positive value, for example 2. A
                        ' null, 0 or negative value shows "X".
                        strMsgAutoFlag = "X"
                        If IsDBNull(mds.Tables(0).Rows(i).Item("MsgAutoFlag")) = False Then
                            If mds.Tables(0).Rows(i).Item("MsgAutoFlag") > 0 Then
                                strMsgAutoFlag = "√"
                            End If
                        End If
                        listItem.SubItems.Add(strMsgAutoFlag)

                        If IsDBNull(mds.Tables(0).Rows(i).Item("MsgAutoTime")) = False Then
                            datValue1 = CDate(mds.Tables(0).Rows(i).Item("MsgAutoTime"))
                            listItem.SubItems.Add(datValue1.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("MsgText")) = False Then
                            listItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("MsgText")))
                        Else
                            listItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i).Item("MsgOkMan")) = False Then
                            listItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("MsgOkMan")))
                        Else
                            listItem.SubItems.Add(" ")
                        End If
                        ' Tag carries ListNo as a string, which ButtonX4_Click passes to the edit
                        ' dialog. A null ListNo becomes "0".
                        If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
                            Dim strListNo As String = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString())
                            listItem.Tag = strListNo
                        Else
                            listItem.Tag = "0"
                        End If

                        ListView1.Items.Add(listItem)
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' The old index is reselected only if the new list is long enough; otherwise nothing is
        ' selected.
        If ListView1.Items.Count > nSelectIndex Then
            ListView1.Items(nSelectIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrorHandler:
        ' On failure the rows added so far stay in the list, and the error text is shown to the
        ' user.
        UcWaiterFor1.CloseWaitFor()
        MsgBox("读取消息列表失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrorHandler
        Dim dlg1 As New frmListViewPrintSet
        dlg1.m_objListView = ListView1

        dlg1.m_strReportTitle = Me.Text
        ' The subtitle repeats the query range and the combo text, so the printout states which
        ' filter produced it.
        dlg1.m_strReportSubTitle = "登记时间:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 类型:" & Trim(ComboBoxX1.Text)
        dlg1.ShowDialog()

        ' The layout is re-read only when the print dialog says it saved the configuration, so
        ' header clickability follows the new saved state.
        If dlg1.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        dlg1.Dispose()
        dlg1 = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo ErrorHandler
        ' Editing needs a selected row. With nothing selected the button does nothing.
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            Dim dlg1 As New frmMessageEdit

            dlg1.m_blnNewFlag = False
            ' The message is identified by the ListNo stored in Tag. The room comes from the
            ' Room_No column (SubItems index 3).
            dlg1.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
            dlg1.m_strRoomNo = Trim(ListView1.SelectedItems(0).SubItems(3).Text)

            dlg1.ShowDialog()
            ' The list is reloaded only when the dialog reports a change, which avoids an extra
            ' remote query after a cancel.
            If dlg1.m_blnUpdateFlag = True Then
                Call RefreshReport()
            End If
            dlg1.Dispose()
            dlg1 = Nothing
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click goes through ButtonX4 only if it is enabled, so it keeps the same enable
        ' state as the button.
        If ButtonX4.Enabled Then
            ButtonX4_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo ErrorHandler
        Dim dlg1 As New frmMessageEdit
        ' A new message starts with an empty ListNo and room. The dialog uses m_blnNewFlag to tell
        ' an add from an edit.
        dlg1.m_blnNewFlag = True
        dlg1.m_strListNo = ""
        dlg1.m_strRoomNo = ""
        dlg1.ShowDialog()
        If dlg1.m_blnUpdateFlag = True Then
            Call RefreshReport()
        End If
        dlg1.Dispose()
        dlg1 = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler
        ' When long-range searches are not allowed, a start before the server day is moved onto
        ' that day, keeping the chosen time of day. With server day D, a choice of D-5 08:30
        ' becomes D 08:30.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " _
                    & DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
