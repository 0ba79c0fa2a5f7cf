' Lists the intermediary-company records of the current chain in a ListView and opens the dialogs
' that add, edit, delete or report on them. RefreshReport is the hub: it gates the buttons by user
' permission, builds the query from the search box, and refills the list, storing each row's
' ListNo in the item Tag. The edit, delete, room-list and payment-list handlers then read the
' selected item's Tag, text and name column, and refresh the list again when a dialog reports a
' change. Every handler with an error trap clears the error and returns without telling the user.
Option Strict Off
Option Explicit On

Public Class frmAgencyInform
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Escape closes the form only while the close button is enabled, so disabling ButtonX3 also
    ''' blocks closing by keyboard.
    ''' </summary>
    Private Sub frmAgencyInform_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo err_Renamed
        If e.KeyCode = Windows.Forms.Keys.Escape Then
            If ButtonX3.Enabled = True Then
                Call ButtonX3_Click(sender, e)
            End If
        End If
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub

    Private Sub frmAgencyInform_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed


        ' The list is filled before the saved column layout is applied, and column headers accept
        ' clicks only when ReadReportConfigSub returns True.
        Call RefreshReport()
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_Renamed


        ' bAscending receives True when the list was ascending before this click, and Sorting is
        ' then flipped; after a refresh Sorting is None, so the first click gives bAscending False
        ' and sets Ascending.
        Dim objClass As New clsListViewSort(eventArgs.Column)
        objClass.bAscending = (Me.ListView1.Sorting = SortOrder.Ascending)
        If objClass.bAscending Then
            Me.ListView1.Sorting = SortOrder.Descending
        Else
            Me.ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning the comparer applies the sort, and it is detached right after so that items
        ' added by a later refresh are not reordered by it.
        Me.ListView1.ListViewItemSorter = objClass
        Me.ListView1.ListViewItemSorter = Nothing
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub
    
    Private Sub ReSizeForm()
        On Error GoTo err_Renamed


        ' GroupBox1 stretches to the right edge and GroupBox2 fills the rest; with an 800x600
        ' client area, GroupBox1.Left 0 and GroupBox2.Top 60, GroupBox2 becomes 800x540 and the
        ' list 796x530.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub

    Private Sub frmAgencyInform_Resize(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo err_Renamed


        Call UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Each action button is enabled only when GetUserLimits returns True for its own key;
        ' ButtonX4 (edit) is not gated here.
        If GetUserLimits("men_bar502") = True Then
            Me.ButtonX5.Enabled = True
        Else
            Me.ButtonX5.Enabled = False
        End If
        If GetUserLimits("men_bar504") = True Then
            Me.ButtonX6.Enabled = True
        Else
            Me.ButtonX6.Enabled = False
        End If
        If GetUserLimits("men_bar506") = True Then
            Me.ButtonX7.Enabled = True
        Else
            Me.ButtonX7.Enabled = False
        End If
        If GetUserLimits("men_bar507") = True Then
            Me.ButtonX8.Enabled = True
        Else
            Me.ButtonX8.Enabled = False
        End If
        If GetUserLimits("men_bar509") = True Then
            Me.ButtonX9.Enabled = True
        Else
            Me.ButtonX9.Enabled = False
        End If

        ' The selected row's index, not its record, is remembered so the same position can be
        ' reselected after the reload.
        Dim iCount As Integer = 0
        If Me.ListView1.SelectedItems.Count > 0 Then iCount = Me.ListView1.SelectedItems(0).Index

        Me.ListView1.Items.Clear()
        ' Clearing the sort order keeps rows in the query's Comp_No order instead of the last
        ' column sort.
        Me.ListView1.Sorting = SortOrder.None
        ' Single quotes are doubled so a quote typed in the search box or held in the chain number
        ' stays inside the SQL string literal.
        sqlstr = "SELECT * FROM TR_Agency_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
        Dim strFindStr As String = Trim(Me.TextBoxX1.Text).Replace("'", "''")

        If strFindStr.Length > 0 Then
            ' Comp_No and Comp_LinkMan must match the search text exactly, while name, spelling,
            ' address, phone and remarks match any substring.
            sqlstr = sqlstr & " AND (Comp_No='" & strFindStr & "' OR Comp_Name LIKE '%" & strFindStr & "%' OR Comp_Spell LIKE '%" & strFindStr & "%'"
            sqlstr = sqlstr & " OR Comp_Address LIKE '%" & strFindStr & "%' OR Comp_TelNo LIKE '%" & strFindStr & "%' OR Comp_LinkMan='" & strFindStr & "'"
            sqlstr = sqlstr & " OR Remarks LIKE '%" & strFindStr & "%')"
        End If

        sqlstr = sqlstr & " ORDER BY Comp_No ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim iCount1 As Integer = mds.Tables(0).Rows.Count
                If iCount1 > 0 Then
                    Dim i As Integer
                    iCount1 = iCount1 - 1
                    For i = 0 To iCount1
                        Dim Item As New System.Windows.Forms.ListViewItem()
                        ' Column order is fixed: code as item text, then name, phone, link man,
                        ' address and remarks as subitems, so SubItems(1) is the name read by the
                        ' delete and list handlers; NULL fields show as a single space.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Comp_No")) Then
                            Item.Text = Trim(mds.Tables(0).Rows(i).Item("Comp_No"))
                        Else
                            Item.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Comp_Name")) Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Comp_Name")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Comp_TelNo")) Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Comp_TelNo")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Comp_LinkMan")) Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Comp_LinkMan")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Comp_Address")) Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Comp_Address")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            Item.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            ' Tag holds ListNo as a string and falls back to "0" for NULL; the
                            ' edit, delete and list dialogs identify the record only through this
                            ' value.
                            Item.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            Item.Tag = "0"
                        End If
                        Me.ListView1.Items.Add(Item)
                    Next i
                End If
            End If
            ' The shared DataSet is emptied once its rows have been copied into the list.
            mds.Clear()
        End If

        ' Reselection is skipped when the list shrank; for example, index 5 is not reselected if
        ' the new search returns only 3 rows.
        If Me.ListView1.Items.Count > iCount Then
            Me.ListView1.Items.Item(iCount).Selected = True
        End If

        Call UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_Renamed:
        ' The wait indicator is closed here too, so a failed query does not leave it on screen.
        Call UcWaiterFor1.CloseWaitFor()
        Call Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo err_Renamed


        Dim fromObj As New frmListViewPrintSet
        fromObj.m_objListView = Me.ListView1 '设置要打印的ListView
        fromObj.m_strReportTitle = Me.Text '设置报表标题
        ' The subtitle carries the current search text, so a printout shows which filter produced
        ' the rows.
        fromObj.m_strReportSubTitle = "查找:" & Trim(Me.TextBoxX1.Text) '设置副标题
        fromObj.ShowDialog() '弹出配置界面
        ' The column layout is read again only when the print dialog reports that it saved its
        ' settings, which also resets whether headers are clickable.
        If fromObj.m_blnSaveConfitFlag Then '保存标题则重新读取标题设置
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        fromObj.Dispose()
        fromObj = Nothing
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub
    Private Sub ButtonX3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If eventArgs.KeyCode = Windows.Forms.Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub
    Private Sub ButtonX4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_Renamed


        ' Both checks are needed: an item must exist and be selected before its Tag is read.
        If Me.ListView1.Items.Count <= 0 Then Exit Sub
        If Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub

        Dim frm As New frmAgencyEdit
        ' Edit mode passes the selected record's ListNo, and the list is reloaded only if the
        ' dialog sets its update flag.
        frm.m_blnIsNewFlag = False
        frm.m_strBListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then RefreshReport()
        frm.Dispose()
        frm = Nothing
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking follows the same enabled state as the edit button, so a disabled edit
        ' button also blocks editing by double-click.
        If Not Me.ButtonX4.Enabled Then Exit Sub
        Call ButtonX4_Click(sender, e)
    End Sub

    Private Sub ButtonX5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo err_Renamed

        Dim frm As New frmAgencyEdit
        ' New records are opened with the new-record flag set and ListNo "0" in place of an
        ' existing key.
        frm.m_blnIsNewFlag = True
        frm.m_strBListNo = "0"
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then RefreshReport()
        frm.Dispose()
        frm = Nothing
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub

    Private Sub ButtonX6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo err_Renamed


        If Me.ListView1.Items.Count <= 0 Then Exit Sub
        If Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub

        Dim strName As String = Trim(Me.ListView1.SelectedItems(0).Text)
        Dim strComp As String = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
        ' The prompt shows the code and name joined by "|" and warns that the company's account
        ' details are removed along with it.
        If MsgBox("确实要删除选择的中介公司吗？" & vbCrLf & vbCrLf _
                        & "一旦删除该中介公司的账目明细将自动删除！" & vbCrLf & vbCrLf _
                        & "中介公司:" & strName & "|" & strComp, vbYesNo + vbQuestion, "提示") = vbYes Then

            ' The Tag is placed in the statement as a number, without quotes.
            sqlstr = "DELETE TR_Agency_Inform WHERE ListNo=" & Trim(Me.ListView1.SelectedItems(0).Tag)
            ' The log entry and refresh happen only when RunCommSql returns True; otherwise the
            ' list is left as it was.
            If RunCommSql(sqlstr, True, False, False) Then
                WriteUsedInform("删除中介公司:" & strName & "|" & strComp)
                Call RefreshReport()
            End If

        End If
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub

    Private Sub ButtonX7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX7.Click
        On Error GoTo err_Renamed
        If Me.ListView1.Items.Count <= 0 Then Exit Sub
        If Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub

        Dim frm As New frmAgencyRoomList
        ' The room-list dialog receives the record key, code and name from the selection, with a
        ' fixed m_strPListNo of "0" and read-only mode off.
        frm.m_strBListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        frm.m_strCustomNo = Trim(Me.ListView1.SelectedItems(0).Text)
        frm.m_strCustomName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
        frm.m_strPListNo = "0"
        frm.m_blnReadOnly = False
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub

    Private Sub ButtonX8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX8.Click
        On Error GoTo err_Renamed
        If Me.ListView1.Items.Count <= 0 Then Exit Sub
        If Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub

        Dim frm As New frmAgencyPayList
        ' The payment-list dialog gets the same key, code and name, and the list is not refreshed
        ' afterwards.
        frm.m_strBListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
        frm.m_strCustomNo = Trim(Me.ListView1.SelectedItems(0).Text)
        frm.m_strCustomName = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Text)
        frm.ShowDialog()
        frm.Dispose()
        frm = Nothing
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub

    Private Sub ButtonX9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX9.Click
        On Error GoTo err_Renamed
        Dim frm As Form

        ' Only one summary report window is kept: an existing MDI child of that type is brought
        ' forward and maximised instead of opening another.
        For Each frm In frmMain.MdiChildren
            If TypeOf frm Is frmAgencyReportHZ Then
                frm.Activate()
                frm.WindowState = FormWindowState.Maximized
                Exit Sub
            End If
        Next

        ' The report form becomes an MDI child of frmMain and is maximised after Show.
        frm = New frmAgencyReportHZ
        frm.MdiParent = frmMain
        frm.Show()
        frm.WindowState = FormWindowState.Maximized
        Exit Sub
err_Renamed:
        Call Err.Clear()
    End Sub

End Class
