' Lists lost-and-found records from TR_Lost_List for the current chain store within a date range,
' optionally narrowed by claimed state and a search string, and lets the user add, edit, print or
' close. On load the range defaults to three days back through almost the end of today, the state
' combo is filled, and then RefreshReport builds the SQL, fills ListView1 and restores the
' selected position. Add and edit open frmLostItemEdit modally and re-run RefreshReport only when
' that form sets m_blnUpdateFlag. Each row's Tag carries the ListNo that the edit form needs. Most
' handlers swallow errors with Err.Clear; only RefreshReport reports them in a message box.
Imports DevComponents.Editors.DateTimeAdv
Imports DevComponents.DotNetBar
Public Class frmLostItemList
    Inherits OfficeForm

    ''' <summary>
    ''' The closing handler does no work of its own; it only clears any error raised while the form
    ''' closes.
    ''' </summary>
    Private Sub frmLostItemList_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo errHandle

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub frmLostItemList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        On Error GoTo errHandle

        ' KeyPreview lets the form see Esc before the focused control.
        If e.KeyCode = Keys.Escape Then        '判断按下的是（ESC）
            ' Esc goes through the close button's handler, and only while that button is enabled.
            If Me.ButtonX3.Enabled Then
                ButtonX3_Click(sender, e)
            End If
        End If
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub frmLostItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errHandle

        SetFormIcon(Me)

        Me.DateTime1.Value = Today
        ' DateTime2 must be set before DateTime1 is moved back. Today plus 23.9999 hours is about
        ' 23:59:59.64, so the end of the range covers all of today.
        Me.DateTime2.Value = Me.DateTime1.Value.AddHours(23.9999)
        ' The start becomes midnight three days before today, so the default range spans four
        ' calendar days. Assigning it also fires DateTime1_ValueChanged, which may pull it
        ' forward.
        Me.DateTime1.Value = Me.DateTime1.Value.AddDays(-3)

        '初始化基本项目
        InitBasicItem()

        '刷新基本数据
        Call RefreshReport()

        ''读出初始设置
        If ReadReportConfigSub(Me.ListView1) Then
            ' Column headers become clickable for sorting only when ReadReportConfigSub reports
            ' success for this list view.
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errHandle

        ' Create an instance of the ColumnSorter class, and assign it to the ListView control.

        Dim objListViewSorter As New clsListViewSort(e.Column)
        ' The direction is read from the current Sorting and then Sorting is flipped. For example,
        ' Ascending gives bAscending True and switches Sorting to Descending. After a refresh
        ' Sorting is None, so the first click is handled as not ascending and sets Sorting to
        ' Ascending.
        objListViewSorter.bAscending = IIf(Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending, True, False)
        If objListViewSorter.bAscending Then
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Descending
        Else
            Me.ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        End If

        ' 分配自定义排序到ListView控件。
        Me.ListView1.ListViewItemSorter = objListViewSorter

        ' The sorter stays attached only long enough for the assignment to reorder the items, and
        ' is then detached.
        Me.ListView1.ListViewItemSorter = Nothing
        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub ReSizeForm()
        On Error GoTo errHandle

        ' GroupBox1 stretches to the right edge, and GroupBox2 takes the same width and fills down
        ' to the bottom. The list view sits inside it, 4 px narrower and 10 px shorter.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub frmLostItemList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub


    '初始化基本项目
    Private Sub InitBasicItem()
        On Error GoTo errHandle
        ' RefreshReport matches these exact texts to choose the LostState filter. "<所有>" matches
        ' neither filter text, so it adds no condition.
        Me.ComboBoxX1.Items.Add("<所有>")
        Me.ComboBoxX1.Items.Add("未领取")
        Me.ComboBoxX1.Items.Add("已领取")
        Me.ComboBoxX1.Text = "<所有>"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    '刷新基本数据
    Private Sub RefreshReport()
        On Error GoTo errHandle

        ' The wait indicator is shown before the query and closed on both the normal path and the
        ' error path.
        Call Me.UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Dim lvltmX As System.Windows.Forms.ListViewItem
        Dim datTmp As Date
        Dim HavDisTi As Integer = 0

        If Me.ListView1.SelectedItems.Count > 0 Then
            ' The index of the selected row is remembered, not its ListNo, so the same position is
            ' reselected after the reload. When nothing is selected the index stays 0, so the
            ' first row gets selected.
            HavDisTi = Me.ListView1.SelectedItems.Item(0).Index
        End If
        Me.ListView1.Items.Clear()
        ' Sorting is reset to None so rows stay in the ListNo DESC order returned by the query.
        Me.ListView1.Sorting = Windows.Forms.SortOrder.None

        ' The dates are embedded as text literals and both ends are inclusive. The chain number
        ' comes from main_ParamList, so only the current store's records appear.
        sqlstr = "SELECT * FROM TR_Lost_List WHERE TradeTime>='" & _
                Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"        '起始日期
        sqlstr = sqlstr & " AND TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                    " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"             '截至时间，连锁店号

        Dim ComStr As String
        ComStr = Trim(Me.ComboBoxX1.Text)
        ' These mappings (1 for 已领取, 0 for 未领取) match the ones used to display the state below.
        If ComStr = "已领取" Then
            sqlstr = sqlstr & " AND LostState=1"
        ElseIf ComStr = "未领取" Then
            sqlstr = sqlstr & " AND LostState=0"
        End If

        If Trim(Me.TextBoxX1.Text) <> "" Then
            ' Single quotes are doubled before the text is embedded; for example, a'b becomes
            ' a''b. The three person fields must match exactly, while the two notes and LostName
            ' match any substring.
            Dim FindStr As String = Replace(Trim(Me.TextBoxX1.Text), "'", "''")
            sqlstr = sqlstr & " AND (TradeMan='" & FindStr & "' OR PickUpMan='" & FindStr & "' OR GetMan='" & FindStr & "' OR PickUpComm LIKE '%" & FindStr & "%' OR GetComm LIKE '%" & _
                               FindStr & "%' OR LostName LIKE '%" & FindStr & "%')"
        End If

        sqlstr = sqlstr & " ORDER BY ListNo DESC"

        Dim GetRowCount As Integer      '记录总数
        Dim TmpCount As Integer         '循环变量
        Dim TmpStr As String
        ' The result lands in the shared mds dataset, which is emptied once all rows have been
        ' copied into the list.
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                GetRowCount = mds.Tables(0).Rows.Count
                If GetRowCount > 0 Then
                    ' The row count is turned into the last index for the inclusive loop; for
                    ' example, 5 rows run from 0 to 4.
                    GetRowCount = GetRowCount - 1
                    For TmpCount = 0 To GetRowCount
                        lvltmX = New System.Windows.Forms.ListViewItem

                        '操作时间
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("TradeTime")) = False Then
                            datTmp = mds.Tables(0).Rows(TmpCount).Item("TradeTime")
                            lvltmX.Text = datTmp.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ' Every column adds exactly one value per row, and a null adds a
                            ' single space, so later subitems keep their positions.
                            lvltmX.Text = " "
                        End If

                        '操作员
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("TradeMan")) = False Then
                            lvltmX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(TmpCount).Item("TradeMan"), String)))
                        Else
                            lvltmX.SubItems.Add(" ")
                        End If

                        '状态
                        TmpStr = " "
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("LostState")) = False Then
                            ' Any LostState other than 0 or 1 leaves the state text as a single
                            ' space.
                            Select Case mds.Tables(0).Rows(TmpCount).Item("LostState")
                                Case 0
                                    TmpStr = "未领取"
                                Case 1
                                    TmpStr = "已领取"
                            End Select
                        End If
                        If TmpStr = "已领取" Then
                            ' Claimed rows are tinted OldLace across all of their subitems.
                            lvltmX.BackColor = Color.OldLace
                            lvltmX.UseItemStyleForSubItems = True
                        End If
                        lvltmX.SubItems.Add(TmpStr)


                        '物品名称
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("LostName")) = False Then
                            lvltmX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(TmpCount).Item("LostName"), String)))
                        Else
                            lvltmX.SubItems.Add(" ")
                        End If


                        '拾物时间
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("PickUpTime")) = False Then
                            datTmp = mds.Tables(0).Rows(TmpCount).Item("PickUpTime")
                            lvltmX.SubItems.Add(datTmp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            lvltmX.SubItems.Add(" ")
                        End If

                        '拾物人
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("PickUpMan")) = False Then
                            lvltmX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(TmpCount).Item("PickUpMan"), String)))
                        Else
                            lvltmX.SubItems.Add(" ")
                        End If

                        '拾物说明
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("PickUpComm")) = False Then
                            lvltmX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(TmpCount).Item("PickUpComm"), String)))
                        Else
                            lvltmX.SubItems.Add(" ")
                        End If

                        '领取时间
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("GetTime")) = False Then
                            datTmp = mds.Tables(0).Rows(TmpCount).Item("GetTime")
                            ' Any GetTime in the year 2001 is shown blank, the same as a null.
                            If datTmp.Year = 2001 Then
                                lvltmX.SubItems.Add(" ")
                            Else
                                lvltmX.SubItems.Add(datTmp.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            lvltmX.SubItems.Add(" ")
                        End If

                        '领取人
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("GetMan")) = False Then
                            lvltmX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(TmpCount).Item("GetMan"), String)))
                        Else
                            lvltmX.SubItems.Add(" ")
                        End If

                        '领取说明
                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("GetComm")) = False Then
                            lvltmX.SubItems.Add(Trim(CType(mds.Tables(0).Rows(TmpCount).Item("GetComm"), String)))
                        Else
                            lvltmX.SubItems.Add(" ")
                        End If


                        If IsDBNull(mds.Tables(0).Rows(TmpCount).Item("ListNo")) = False Then
                            ' The Tag holds ListNo as text, or "0" when it is null. ButtonX4
                            ' passes it to the edit form to identify the record.
                            lvltmX.Tag = Trim(mds.Tables(0).Rows(TmpCount).Item("ListNo").ToString)
                        Else
                            lvltmX.Tag = "0"
                        End If

                        Me.ListView1.Items.Add(lvltmX)
                    Next
                End If
            End If
            mds.Clear()

        End If
        ' If the reloaded list is shorter than the remembered index, no row is selected.
        If Me.ListView1.Items.Count > HavDisTi Then
            Me.ListView1.Items(HavDisTi).Selected = True
        End If

        Call Me.UcWaiterFor1.CloseWaitFor()

        Exit Sub
errHandle:
        Call Me.UcWaiterFor1.CloseWaitFor()
        ' Query or fill errors are shown to the user; rows added before the error stay in the
        ' list.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo errHandle

        Dim Fm As New frmListViewPrintSet
        Fm.m_objListView = Me.ListView1
        Fm.m_strReportTitle = Me.Text
        With Fm
            ' The printout's subtitle repeats the current date range and state filter so the
            ' report matches what is shown.
            .m_strReportSubTitle = "登记时间:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & _
                            "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                               ", 状态:" & Trim(Me.ComboBoxX1.Text)
        End With

        Fm.ShowDialog()


        '''如果设置过则保存，并重新设置
        If Fm.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        Fm.Dispose()
        Fm = Nothing

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        RefreshReport()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Pressing Enter in the search box re-runs the query with the current filters.
            Call RefreshReport()
        End If
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo errHandle

        If Me.ListView1.Items.Count > 0 Then
            ' Editing needs a selected row. The first selected item's Tag identifies the record,
            ' and m_blnNewFlag False opens it in edit mode.
            If Me.ListView1.SelectedItems.Count > 0 Then


                Dim tmpFm As New frmLostItemEdit

                tmpFm.m_blnNewFlag = False
                tmpFm.m_strListNo = Trim(CStr(Me.ListView1.SelectedItems.Item(0).Tag))
                tmpFm.ShowDialog()

                '返回后决定是否刷新
                If tmpFm.m_blnUpdateFlag Then
                    Call RefreshReport()
                End If
                tmpFm.Dispose()
                tmpFm = Nothing
            End If
        End If
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click reuses the edit button's handler, and only while that button is enabled.
        If Me.ButtonX4.Enabled Then
            ButtonX4_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo errHandle

        Dim tmpFm As New frmLostItemEdit

        ' A new entry is requested with m_blnNewFlag True and an empty ListNo.
        tmpFm.m_blnNewFlag = True
        tmpFm.m_strListNo = ""
        tmpFm.ShowDialog()

        '返回后决定是否刷新
        If tmpFm.m_blnUpdateFlag Then
            Call RefreshReport()
        End If
        tmpFm.Dispose()
        tmpFm = Nothing

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errHandle

        ''判断是否有权查找远期,查询远期的日期进行改变
        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CType(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"), Date)
            End If
        End If
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

End Class
