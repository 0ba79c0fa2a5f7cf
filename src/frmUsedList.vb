' Shows usage log records from the Used_Record table, filtered by a start and end time, a branch
' chosen in a combo box and an optional search text, with the row count capped by a user-set
' value. On load, InitBasic fills the branch list, and RefreshReport runs the query only when
' main_ParamList.m_intDataSourceType is 0. The refresh button and Enter in the search box run the
' same query again. The row cap is read from main_ParamList on load and written back on closing.
' Double-clicking a row opens a detail window showing that row's remarks.
Imports DevComponents.DotNetBar
Imports DevComponents
Public Class frmUsedList

    ''' <summary>
    ''' Trimmed default search text. The constructor or ReSetDefText sets it, and Load copies it
    ''' into TextBoxX1.
    ''' </summary>
    Private m_strDefText As String

    Private Sub frmUsedList_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo Labl_frmUsedList_FormClosing_Error


        '记录缓冲区大小值
        main_ParamList.m_lngUsedListBuffer = IntegerInput1.Value

        Exit Sub

Labl_frmUsedList_FormClosing_Error:
        Err.Clear()
    End Sub

    Private Sub frmUsedList_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo Labl_frmUsedList_KeyDown_Error

        ' Escape closes the form through ButtonX3's handler, but only while that button is
        ' enabled.
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled Then
                ButtonX3_Click(sender, e)
            End If
        End If

        Exit Sub

Labl_frmUsedList_KeyDown_Error:
        Err.Clear()
    End Sub

    Private Sub frmUsedList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)

        DateTimeInput1.Value = Today
        ' Adding 23.9999 hours gives about 23:59:59.64 today; the query formats it to whole
        ' seconds, so the default window is today 00:00:00 to 23:59:59.
        DateTimeInput2.Value = DateTimeInput1.Value.AddHours(23.9999)
        IntegerInput1.Value = CInt(main_ParamList.m_lngUsedListBuffer)

        TextBoxX1.Text = Me.m_strDefText

        ' Must run before RefreshReport, because the query takes its branch filter from
        ' ComboBoxX1.Text, which InitBasic sets to the current branch.
        Call InitBasic()

        ' When this flag is false the combo stays locked on the current branch, so only that
        ' branch's records can be listed.
        If main_ParamList.m_blnIsAllChain = True Then
            ComboBoxX1.Enabled = True
        Else
            ComboBoxX1.Enabled = False
        End If

        '将内部信息显示出来
        If main_ParamList.m_intDataSourceType = 0 Then
            '从本地数据库加载信息
            Call RefreshReport()
        End If

        ' The result of ReadReportConfigSub decides whether headers are clickable, and therefore
        ' whether ColumnClick sorting is available.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    Private Sub ListView1_ColumnClick(sender As System.Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Labl_ListView1_ColumnClick_Error

        Dim tempListViewSort As New clsListViewSort(e.Column)

        ' bAscending receives the list's order before the flip; an ascending list is switched to
        ' descending, and any other state is switched to ascending.
        tempListViewSort.bAscending = (ListView1.Sorting = SortOrder.Ascending)
        If tempListViewSort.bAscending Then
            ListView1.Sorting = Windows.Forms.SortOrder.Descending
        Else
            ListView1.Sorting = Windows.Forms.SortOrder.Ascending
        End If
        ' Assigning the comparer sorts the items at once; it is detached straight away, so the
        ' sort happens only on this click.
        ListView1.ListViewItemSorter = tempListViewSort
        ListView1.ListViewItemSorter = Nothing

        Exit Sub

Labl_ListView1_ColumnClick_Error:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo Labl_ReSizeForm_Error

        GroupBox1.Width = Me.ClientSize.Width
        GroupBox2.Width = GroupBox1.Width

        ' GroupBox2 stretches to the bottom of the form. For example, a client height of 600 and a
        ' Top of 80 give a height of 520, and the list inside gets 510.
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub

Labl_ReSizeForm_Error:
        Err.Clear()
    End Sub

    Private Sub frmUsedList_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasic()
        On Error GoTo Labl_InitBasic_Error

        Dim lngCount As Long
        Dim lngNum As Long

        Dim strType As String
        Dim strNewText As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' Builds the entries in a fixed order: "<所有>" first, then the current branch, then every
        ' other branch. Each branch entry is "number|name", and RefreshReport splits it at the
        ' "|".
        ComboBoxX1.Items.Clear()

        ComboBoxX1.Items.Add("<所有>")
        '增加初始分店信息
        strNewText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBoxX1.Items.Add(strNewText)

        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current branch is left out here because it was already added above, so it does not
        ' appear twice.
        sqlstr = sqlstr & " WHERE Chain_No<>'" & Trim(main_ParamList.m_strSelChainNo) & "'"
        sqlstr = sqlstr & " Order By IdTemp"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngNum = 0 To lngCount
                        If IsDBNull(mds.Tables(0).Rows(lngNum)("Basic_Type")) = False Then
                            strType = Trim(mds.Tables(0).Rows(lngNum)("Basic_Type"))
                        Else
                            strType = ""
                        End If
                        ' The query returns the same constant type on every row, so every row with
                        ' a non-null type is added.
                        Select Case strType
                            Case "分店名称"
                                If IsDBNull(mds.Tables(0).Rows(lngNum)("ItemNo")) = False Then
                                    strNewText = Trim(mds.Tables(0).Rows(lngNum)("ItemNo").ToString)
                                Else
                                    ' A null branch number gives an entry like "|name", which
                                    ' RefreshReport turns into an empty branch filter.
                                    strNewText = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(lngNum)("ItemText")) = False Then
                                    strNewText = strNewText & "|" & Trim(mds.Tables(0).Rows(lngNum)("ItemText").ToString)
                                Else
                                    strNewText = strNewText & "|"
                                End If
                                ComboBoxX1.Items.Add(strNewText)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        strNewText = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Selects the current branch as the default filter even when the combo is disabled.
        ComboBoxX1.Text = strNewText

        UcWaiterFor1.CloseWaitFor()

        Exit Sub

Labl_InitBasic_Error:
        ' Closes the waiting indicator on failure as well, so it never stays on screen.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '刷新报表
    Private Sub RefreshReport()
        On Error GoTo Labl_RefreshReport_Error

        Dim tt As DateTime

        Dim lngCount As Integer
        Dim lngNum As Integer
        Dim strText As String
        Dim lngIndex As Integer
        Dim itmX As ListViewItem

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selection is remembered by position, not by record, and is restored after reloading.
        Dim intSelIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        ' Clears any sort order left by ColumnClick, so rows keep the List_No DESC order from the
        ' query.
        ListView1.Sorting = SortOrder.None

        strText = Trim(ComboBoxX1.Text)
        If strText <> "<所有>" Then
            ' Keeps the branch number before the first "|": "001|Main" becomes "001". Text without
            ' a "|" becomes "", which filters on Chain_No=''.
            lngIndex = InStr(strText, "|")
            If lngIndex > 0 Then
                strText = Mid(strText, 1, lngIndex - 1)
            Else
                strText = ""
            End If
        End If

        ' TOP takes the cap from IntegerInput1. Both time bounds are inclusive and formatted to
        ' whole seconds.
        sqlstr = "Select Top " & Trim(IntegerInput1.Value.ToString) & " * From Used_Record"
        sqlstr = sqlstr & " WHERE Start_Time>='" & DateTimeInput1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " And Start_Time<='" & DateTimeInput2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        ' "<所有>" passes through unchanged from the split above, and in that case no branch
        ' condition is added.
        If Trim(strText) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Trim(strText) & "'"
        End If

        If Trim(TextBoxX1.Text) <> "" Then
            ' Single quotes are doubled. The text must exactly match the user name, IP or
            ' workstation name, or appear anywhere in Remarks. The brackets keep the OR group
            ' ANDed with the time and branch filters.
            sqlstr = sqlstr & " And (User_Name='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "'"
            sqlstr = sqlstr & " Or Workstateip='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "'"
            sqlstr = sqlstr & " Or Workstatename='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "'"
            sqlstr = sqlstr & " Or Remarks Like '%" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%')"
        End If
        ' Sorting by List_No DESC means TOP keeps the records with the highest list numbers.
        sqlstr = sqlstr & " Order By List_No DESC"

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    lngCount = lngCount - 1
                    For lngNum = 0 To lngCount
                        ' Columns run in this order: user, start time, IP, workstation, branch,
                        ' remarks. Null values show as a single space. Remarks is sub-item 5,
                        ' which the double-click handler reads.
                        itmX = New ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(lngNum)("User_Name")) = False Then
                            itmX.Text = Trim(mds.Tables(0).Rows(lngNum)("User_Name"))
                        Else
                            itmX.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngNum)("Start_Time")) = False Then
                            tt = CDate(mds.Tables(0).Rows(lngNum)("Start_Time"))
                            itmX.SubItems.Add(tt.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngNum)("Workstateip")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngNum)("Workstateip")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngNum)("Workstatename")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngNum)("Workstatename")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngNum)("Chain_No")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngNum)("Chain_No")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngNum)("Remarks")) = False Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(lngNum)("Remarks")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(lngNum)("List_No")) = False Then
                            itmX.Tag = Trim(mds.Tables(0).Rows(lngNum)("List_No").ToString)
                        Else
                            ' The Tag holds List_No as text, or "0" when it is null.
                            itmX.Tag = "0"
                        End If
                        ListView1.Items.Add(itmX)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' If the new result has fewer rows than the remembered position, nothing is selected.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items(intSelIndex).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        Exit Sub

Labl_RefreshReport_Error:
        UcWaiterFor1.CloseWaitFor()
        ' Unlike the other handlers, a failed refresh is reported to the user rather than silently
        ' cleared.
        MessageBox.Show("刷新失败:" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Err.Clear()

    End Sub

    Private Sub ButtonX2_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX2.Click
        Dim frmtemp As New frmListViewPrintSet

        frmtemp.m_objListView = ListView1
        frmtemp.m_strReportTitle = "操作日志记录"
        ' The subtitle repeats the time range to the minute and the branch combo text, so the
        ' printout shows which filter produced it.
        frmtemp.m_strReportSubTitle = "操作时间:" & DateTimeInput1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTimeInput2.Value.ToString("yyyy-MM-dd HH:mm") & ",  分店:" & Trim(ComboBoxX1.Text)

        frmtemp.ShowDialog()
        ' Only when the print setup saved a column configuration is it read back, which updates
        ' header clickability.
        If frmtemp.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmtemp.Dispose()
        frmtemp = Nothing
    End Sub

    Private Sub ButtonX3_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(sender As System.Object, e As System.EventArgs) Handles ButtonX1.Click
        '刷新报表
        Call RefreshReport()
    End Sub

    Private Sub TextBoxX1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    Public Sub ReSetDefText(p_strDefText As String)
        On Error GoTo Labl_ReSetDefText_Error

        ' Stores the trimmed text but puts the untrimmed text into the box. The list is not
        ' queried again here.
        Me.m_strDefText = Trim(p_strDefText)
        TextBoxX1.Text = p_strDefText

        Exit Sub

Labl_ReSetDefText_Error:
        Err.Clear()
    End Sub

    Public Sub New(p_strDefText As String)

        ' Set before InitializeComponent so it is ready when Load copies it into TextBoxX1.
        m_strDefText = Trim(p_strDefText)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub ListView1_DoubleClick(sender As Object, e As System.EventArgs) Handles ListView1.DoubleClick
        On Error GoTo Labl_ListView1_DoubleClick_Error

        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim frmtemp As New frmUsedListView

                ' Passes the trimmed Remarks column of the first selected row to the modal detail
                ' window, which is disposed once it closes.
                frmtemp.m_strText = Trim(ListView1.SelectedItems(0).SubItems(5).Text)
                frmtemp.ShowDialog()

                frmtemp.Dispose()
                frmtemp = Nothing
            End If
        End If

        Exit Sub

Labl_ListView1_DoubleClick_Error:
        Err.Clear()
    End Sub

End Class
