''' <summary>
''' Lists records from the TR_Room_MadeLock_List table for the current chain, filtered by an
''' operation time range, an optional DoType value and one search text. Load sets the default
''' filters and calls RefreshReport. The search button and the Enter key in the search box both call
''' it again, and each call rebuilds the whole list. Column header clicks sort the loaded rows in
''' place. The print button opens a print-settings dialog on the same ListView. Every handler except
''' RefreshReport clears its errors silently; RefreshReport shows the error text in a message box.
''' </summary>
Public Class frmLockMadeList
    Private m_strRoomNo As String
    ''' <summary>
    ''' The room number is trimmed and stored before the controls exist. Load later copies it into
    ''' TextBoxX1, so the first refresh is already filtered by it.
    ''' </summary>
    Public Sub New(ByVal p_strRoomNo As String)

        ' 此调用是 Windows 窗体设计器所必需的。
        m_strRoomNo = Trim(p_strRoomNo)
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

    '----------------------------------------------------------------------------------------
    'DoSomething: 键盘事件
    'OutPara:     NULL
    '----------------------------------------------------------------------------------------
    Private Sub frmLockMadeList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo L0
        ' Escape acts like the close button, but only while that button is enabled.
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled = True Then ButtonX3_Click(sender, e)
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub frmLockMadeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0

        DateTime1.Value = Today
        ' Adding 23.9999 hours to midnight gives 23:59:59.64 (0.9999 h is 59.994 min), so by
        ' default the range covers the whole of today.
        DateTime2.Value = DateTime1.Value.AddHours(23.9999)

        ComboBoxX1.Items.Add("<所有>")
        ComboBoxX1.Items.Add("制卡")
        ComboBoxX1.Items.Add("注销")
        ' "<所有>" adds no DoType condition in RefreshReport, so this default shows both operation
        ' types.
        ComboBoxX1.Text = "<所有>"
        TextBoxX1.Text = Trim(m_strRoomNo)

        Call RefreshReport()

        ' The report configuration result decides whether headers can be clicked. Non-clickable
        ' headers raise no ColumnClick, so column sorting is only available when the configuration
        ' loads.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo L0
        ' The sorter receives the clicked column and the current direction before Sorting is
        ' flipped, so each click on a column reverses its order.
        Dim retval As New clsListViewSort(e.Column)
        retval.bAscending = (ListView1.Sorting = SortOrder.Ascending)
        If retval.bAscending = True Then
            ListView1.Sorting = System.Windows.Forms.SortOrder.Descending
        Else
            ListView1.Sorting = System.Windows.Forms.SortOrder.Ascending
        End If
        ' Assigning a sorter makes the ListView sort at once. Clearing it straight after keeps the
        ' new order without leaving the sorter attached for later item adds.
        ListView1.ListViewItemSorter = retval
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub
    '----------------------------------------------------------------------------------------
    'DoSomething: 调整FORM窗体大小
    '----------------------------------------------------------------------------------------
    Private Sub ReSizeForm()

        On Error GoTo L0

        ' The group boxes stretch to the client area, and the list is inset slightly inside
        ' GroupBox2. Controls to the left of GroupBox1 keep their width.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub frmLockMadeList_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub RefreshReport()
        On Error GoTo L0
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        Dim DateSub As Date = Nothing, IX As Double = 0
        Dim nIndex As Integer = 0
        Dim sr As ListViewItem, iCount As Integer, Rcd As Integer
        Dim sstr As String

        ' The selected row's position is remembered so the same position can be reselected after
        ' the reload.
        If ListView1.SelectedItems.Count > 0 Then
            nIndex = ListView1.SelectedItems(0).Index
        End If
        Call ListView1.Items.Clear()
        ' Sorting is turned off before the reload so rows keep the ListNo order from the query. A
        ' sort order left over from a header click would re-sort them by text.
        ListView1.Sorting = System.Windows.Forms.SortOrder.None
        ' Both time bounds are inclusive and formatted to the second. The chain number comes from
        ' the shared main_ParamList, so only the current chain's rows are returned.
        sqlstr = "SELECT * FROM TR_Room_MadeLock_List WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        Select Case Trim(ComboBoxX1.Text)
            Case "制卡"
                sqlstr = sqlstr & " AND DoType='制卡'"
            Case "注销"
                sqlstr = sqlstr & " AND DoType='注销'"
        End Select

        If Trim(TextBoxX1.Text) <> "" Then
            ' The same text must exactly equal one of room, order, operator or card number. Single
            ' quotes are doubled so the typed text stays inside each SQL string literal.
            sqlstr = sqlstr & " AND (Room_No='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' OR Order_No='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' OR TradeMan='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "' Or Card_No='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "')"
        End If

        sqlstr = sqlstr & " ORDER BY ListNo ASC"
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                iCount = mds.Tables(0).Rows.Count
                If iCount > 0 Then
                    iCount = iCount - 1
                    ' Each result row becomes one list item. A null column shows a single space,
                    ' so every item has the same number of subitems in column order.
                    For Rcd = 0 To iCount
                        sr = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("TradeTime")) Then
                            DateSub = CType(mds.Tables(0).Rows(Rcd).Item("TradeTime"), Date)
                            sr.Text = DateSub.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            sr.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("TradeMan")) Then
                            sr.SubItems.Add(Trim(mds.Tables(0).Rows(Rcd).Item("TradeMan")))
                        Else
                            sr.SubItems.Add(" ")
                        End If
                        sstr = " "
                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("DoType")) Then
                            sstr = Trim(mds.Tables(0).Rows(Rcd).Item("DoType"))
                        End If
                        sr.SubItems.Add(sstr)

                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("Room_No")) Then
                            sr.SubItems.Add(Trim(mds.Tables(0).Rows(Rcd).Item("Room_No")))
                        Else
                            sr.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("Order_No")) Then
                            sr.SubItems.Add(Trim(mds.Tables(0).Rows(Rcd).Item("Order_No")))
                        Else
                            sr.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("Card_No")) Then
                            sr.SubItems.Add(Trim(mds.Tables(0).Rows(Rcd).Item("Card_No")))
                        Else
                            sr.SubItems.Add(" ")
                        End If
                        ' The lost column shows "√" only when LostFlag is greater than zero. A
                        ' null or zero flag shows "X".
                        sstr = "X"
                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("LostFlag")) Then
                            If mds.Tables(0).Rows(Rcd).Item("LostFlag") > 0 Then sstr = "√"
                        End If
                        sr.SubItems.Add(sstr)

                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("StartTime")) Then
                            DateSub = CType(mds.Tables(0).Rows(Rcd).Item("StartTime"), Date)
                            ' Start and end times are shown to the minute, while the trade time
                            ' above is shown to the second.
                            sr.SubItems.Add(DateSub.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            sr.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("EndTime")) Then
                            DateSub = CType(mds.Tables(0).Rows(Rcd).Item("EndTime"), Date)
                            sr.SubItems.Add(DateSub.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            sr.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(Rcd).Item("ListNo")) Then
                            ' The Tag keeps ListNo as text, falling back to "0" when it is null.
                            sr.Tag = Trim(mds.Tables(0).Rows(Rcd).Item("ListNo").ToString)
                        Else
                            sr.Tag = "0"
                        End If

                        ListView1.Items.Add(sr)
                    Next
                End If
            End If
            ' The shared dataset is cleared once its rows have been copied into the list.
            mds.Clear()
        End If
        ' The previous position is reselected only if it still exists. For example, index 5 with 3
        ' new rows selects nothing.
        If ListView1.Items.Count > nIndex Then ListView1.Items(nIndex).Selected = True

        UcWaiterFor1.CloseWaitFor()

        Exit Sub
L0:
        ' On failure the wait indicator is closed before the message appears, so it is not left on
        ' screen.
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo L0
        Dim objForm As New frmListViewPrintSet
        objForm.m_objListView = ListView1
        objForm.m_strReportTitle = Me.Text
        ' The subtitle repeats the current filters: the time range to the minute and the type
        ' text.
        objForm.m_strReportSubTitle = "操作时间:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 类型:" & Trim(ComboBoxX1.Text)
        Call objForm.ShowDialog()
        ' The header style is re-read only when the dialog reports a saved configuration, because
        ' that is when it can change.
        If objForm.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        Call objForm.Dispose()
        objForm = Nothing
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then Call RefreshReport()
    End Sub

    Private Sub ComboBoxX1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxX1.SelectedIndexChanged
        On Error GoTo L0
        ' Picking a type moves focus to the search box but does not refresh; Enter or the search
        ' button does.
        TextBoxX1.Focus()
        Exit Sub
L0:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo L0
        ' When long-range queries are not allowed, a start date earlier than the server day is
        ' moved onto that day, keeping the chosen time of day. The reassignment raises this event
        ' again, but the new value is no longer earlier, so the adjustment stops there.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
L0:
        Err.Clear()
    End Sub
End Class
