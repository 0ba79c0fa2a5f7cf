' Shows a date-ranged, filterable list of lend-out records for the current chain and opens editing
' and print-setup dialogs over it. On load the form sets a default three-day window, fills the
' status filter, queries once and applies the saved column layout. RefreshReport is the single
' query path; the search button, Enter in the search box, and a successful edit or add all call
' it. It builds SQL in the shared mdlDataBase.sqlstr, loads mdlDataBase.mds, turns each row into a
' ListViewItem whose Tag carries ListNo, and the edit path later reads that Tag back. Errors in
' each handler are swallowed through On Error.
Option Explicit On

Imports System.Windows.Forms
Imports DevComponents.Editors


Public Class frmLendOutList

    ''' <summary>
    ''' Any error while closing is cleared, so it cannot stop the close.
    ''' </summary>
    Private Sub frmLendOutList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrHand
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape acts like the close button, and only while that button is enabled.
    ''' </summary>
    Private Sub frmLendOutList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo ErrHand
        If e.KeyCode = Keys.Escape Then
            If ButtonX3.Enabled Then ButtonX3_Click(sender, e)
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmLendOutList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHand
        Call SetFormIcon(Me)

        ' The window runs from midnight three days ago to the end of today. AddHours(23.9999) on
        ' midnight gives 23:59:59.64; the seconds-only SQL format cuts this to 23:59:59. DateTime1
        ' is moved back only after DateTime2 has been derived from it.
        Me.DateTime1.Value = Today
        Me.DateTime2.Value = Me.DateTime1.Value.AddHours(23.9999)
        Me.DateTime1.Value = Me.DateTime1.Value.AddDays(-3)

        ' The status list must exist before RefreshReport, which reads ComboBoxX1.Text to choose
        ' the LendOutState filter.
        Call InitBasicItem()

        Call RefreshReport()

        ' Headers become clickable only when the saved layout is applied. With Nonclickable
        ' headers ListView1_ColumnClick never fires, so sorting is off.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' Adding a record through ButtonX5 depends on the "men_bar405" permission.
        If GetUserLimits("men_bar405") Then
            ButtonX5.Enabled = True
        Else
            ButtonX5.Enabled = False
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(sender As Object, e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrHand
        ' A click flips the order. If the list is Ascending, bAscending is True and the list turns
        ' Descending; from None or Descending it goes Ascending.
        Dim cls As clsListViewSort = New clsListViewSort(e.Column)
        '判定排序的依据
        cls.bAscending = (ListView1.Sorting = SortOrder.Ascending)
        '排序后，判定具体的排序类型
        If cls.bAscending Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ' Assigning the comparer sorts the rows at once. Clearing it straight away stops items
        ' added by a later refresh from being re-sorted with this column's comparer.
        ListView1.ListViewItemSorter = cls
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo ErrHand
        ' The group boxes stretch to the right and bottom edges of the client area. The list is
        ' inset 4 px in width and 10 px in height inside GroupBox2.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmLendOutList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo ErrHand
        ' The first entry matches none of the branches in RefreshReport, so choosing it adds no
        ' LendOutState condition. The other three map to states 0, 1 and 2.
        Me.ComboBoxX1.Items.Add("<所有>")
        Me.ComboBoxX1.Items.Add("未归还")
        Me.ComboBoxX1.Items.Add("已归还")
        Me.ComboBoxX1.Items.Add("已损坏")

        Me.ComboBoxX1.Text = "<所有>"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    '刷新数据
    Private Sub RefreshReport()
        On Error GoTo ErrHand
        Dim itmX As ListViewItem
        Dim i As Integer
        Dim j As Integer
        Dim datTime As Date
        Dim sngTemp As Double
        Dim tmp_Str As String
        Dim lngListNo As Integer
        Dim Temp_Str As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected index is kept so the same position can be reselected after reload. With no
        ' selection it defaults to the first row.
        lngListNo = 0
        If ListView1.SelectedItems.Count > 0 Then lngListNo = ListView1.SelectedItems(0).Index

        ListView1.Items.Clear()
        ' Sorting is reset so new rows keep the query's ListNo DESC order.
        ListView1.Sorting = SortOrder.None

        mdlDataBase.sqlstr = "SELECT * FROM TR_LendOut_List WHERE LendOutTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND LendOutTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Single quotes are doubled because every value is spliced into the SQL text as a quoted
        ' literal.
        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"

        tmp_Str = Trim(Me.ComboBoxX1.Text)
        If tmp_Str = "已归还" Then
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND LendOutState=1"
        ElseIf tmp_Str = "未归还" Then
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND LendOutState=0"
        ElseIf tmp_Str = "已损坏" Then
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND LendOutState=2"
        End If

        ' The search text must equal one of six columns exactly; only Remarks matches as a
        ' substring. A blank box adds no condition.
        If Trim(Me.TextBoxX1.Text) <> "" Then
            Temp_Str = Replace(Trim(Me.TextBoxX1.Text), "'", "''")
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " AND (Order_No='" & Temp_Str & "' OR Room_No='" & Temp_Str & "' OR Custom_Name='" & Temp_Str & "' OR LendOutMan='" & Temp_Str & "'"
            mdlDataBase.sqlstr = mdlDataBase.sqlstr & " OR ItemName='" & Temp_Str & "' OR ReturnMan='" & Temp_Str & "' OR Remarks LIKE '%" & Temp_Str & "%')"
        End If

        mdlDataBase.sqlstr = mdlDataBase.sqlstr & " ORDER BY ListNo DESC"

        mdlDataBase.mds = mdlDataBase.GetDateSet(mdlDataBase.sqlstr, True, False)

        If Not mdlDataBase.mds Is Nothing Then
            If mdlDataBase.mds.Tables.Count > 0 Then
                ' i becomes the last row index for the loop. With zero rows the loop is skipped
                ' and the list stays empty.
                i = mdlDataBase.mds.Tables(0).Rows.Count
                If i > 0 Then
                    i = i - 1
                    For j = 0 To i
                        itmX = New ListViewItem
                        ' Each null cell becomes a single space, so every row has the same number
                        ' of subitems in a fixed column order. A non-null column is never skipped,
                        ' so the cells stay aligned under their headers.
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("LendOutTime")) Then
                            datTime = mdlDataBase.mds.Tables(0).Rows(j)("LendOutTime")
                            itmX.Text = datTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            itmX.Text = " "
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("LendOutMan")) Then
                            itmX.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j)("LendOutMan")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("Order_No")) Then
                            itmX.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j)("Order_No")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("Room_No")) Then
                            itmX.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j)("Room_No")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("Custom_Name")) Then
                            itmX.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j)("Custom_Name")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("ItemName")) Then
                            itmX.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j)("ItemName")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("LendOutCount")) Then
                            itmX.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j)("LendOutCount").ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("ItemPrice")) Then
                            sngTemp = mdlDataBase.mds.Tables(0).Rows(j)("ItemPrice")
                            itmX.SubItems.Add(Trim(sngTemp.ToString))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' Any state other than 0, 1 or 2, or a null, shows a blank status. Only
                        ' states 1 and 2 tint the row. UseItemStyleForSubItems makes the tint fill
                        ' the whole row.
                        Temp_Str = " "
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("LendOutState")) Then
                            Select Case mdlDataBase.mds.Tables(0).Rows(j)("LendOutState")
                                Case 0
                                    Temp_Str = "未归还"
                                Case 1
                                    Temp_Str = "已归还"
                                Case 2
                                    Temp_Str = "已损坏"
                            End Select
                        End If
                        If Temp_Str = "已归还" Then
                            itmX.BackColor = Color.OldLace
                            itmX.UseItemStyleForSubItems = True
                        ElseIf Temp_Str = "已损坏" Then
                            itmX.BackColor = Color.Bisque
                            itmX.UseItemStyleForSubItems = True
                        End If
                        itmX.SubItems.Add(Temp_Str)

                        ' A FreeFlag greater than zero shows a check mark; zero or null shows X.
                        Temp_Str = "X"
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("FreeFlag")) Then
                            If mdlDataBase.mds.Tables(0).Rows(j)("FreeFlag") > 0 Then Temp_Str = "√"
                        End If
                        itmX.SubItems.Add(Temp_Str)

                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("ReturnTime")) Then
                            datTime = mdlDataBase.mds.Tables(0).Rows(j)("ReturnTime")
                            ' A return time in the year 2001 is shown blank, like a null return
                            ' time.
                            If datTime.Year = 2001 Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("ReturnMan")) Then
                            itmX.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j)("ReturnMan")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("Remarks")) Then
                            itmX.SubItems.Add(Trim(mdlDataBase.mds.Tables(0).Rows(j)("Remarks")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ' Tag keeps ListNo for ButtonX4_Click to pass to the edit form. A null
                        ' ListNo is stored as "0".
                        If Not IsDBNull(mdlDataBase.mds.Tables(0).Rows(j)("ListNo")) Then
                            itmX.Tag = Trim(mdlDataBase.mds.Tables(0).Rows(j)("ListNo").ToString)
                        Else
                            itmX.Tag = "0"
                        End If

                        ListView1.Items.Add(itmX)
                    Next
                End If
            End If
            ' The shared dataset is emptied once its rows have been copied into the list.
            mdlDataBase.mds.Clear()
        End If

        ' The old position is reselected only if it still exists. For example, index 5 after a
        ' reload of 3 rows leaves nothing selected.
        If ListView1.Items.Count > lngListNo Then
            ListView1.Items(lngListNo).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrHand:
        ' The wait overlay is closed on the error path too, so a failed query does not leave it on
        ' screen.
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrHand
        ' The print dialog gets the live ListView plus a subtitle built from the current date
        ' range and status filter.
        Dim vvfrm As New frmListViewPrintSet
        vvfrm.m_objListView = ListView1
        vvfrm.m_strReportTitle = Me.Text
        vvfrm.m_strReportSubTitle = "登记时间:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 状态:" & Trim(Me.ComboBoxX1.Text)
        vvfrm.ShowDialog()
        ' If the dialog saved a new column setup, it is read back so header clickability follows
        ' it.
        If vvfrm.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        vvfrm.Dispose()
        vvfrm = Nothing
        Exit Sub
ErrHand:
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
        On Error GoTo ErrHand
        ' Editing needs a selected row; its Tag supplies the ListNo that frmLendOutEdit opens in
        ' edit mode.
        If Me.ListView1.Items.Count <= 0 Then Exit Sub
        If Me.ListView1.SelectedItems.Count <= 0 Then Exit Sub

        Dim frm As New frmLendOutEdit
        frm.m_blnIsNewFlag = False
        frm.m_strDefCustomName = ""
        frm.m_strDefOrderNo = ""
        frm.m_strDefRoomNo = ""
        frm.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
        frm.m_blnIsCancelRoom = False
        frm.ShowDialog()
        ' The list is reloaded only when the dialog reports a change, and the reload keeps the
        ' same row position.
        If frm.m_blnUpdateFlag Then Call RefreshReport()
        frm.Dispose()
        frm = Nothing
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A double-click is ignored while ButtonX4 is disabled.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If ButtonX4.Enabled Then
            Call ButtonX4_Click(sender, e)
        End If
    End Sub

    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo ErrHand
        Dim frm As New frmLendOutEdit
        ' New-record mode is opened with an empty ListNo and no default customer, order or room.
        frm.m_blnIsNewFlag = True
        frm.m_strDefCustomName = ""
        frm.m_strDefOrderNo = ""
        frm.m_strDefRoomNo = ""
        frm.m_strListNo = ""
        frm.m_blnIsCancelRoom = False
        frm.ShowDialog()
        If frm.m_blnUpdateFlag Then Call RefreshReport()
        frm.Dispose()
        frm = Nothing
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrHand
        ' Unless long-range searches are allowed, the start date cannot fall before
        ' m_datReportServerDay. An earlier value keeps its time of day but takes that day's date.
        ' This also runs when Load sets DateTime1, so the default three-day window can be
        ' shortened.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
End Class
