''' <summary>
''' Lists rows of TR_WorkPC_List in a ListView, filtered by a registration time range, a chain
''' chosen in ComboBoxX1 and a search text, and lets the user print, re-sort, open a registration
''' dialog for the selected device, or delete it. Load fills the chain combo through InitBasic, runs
''' RefreshReport once only when main_ParamList.m_intDataSourceType is 0, then applies the saved
''' column layout. The refresh button and Enter in the search box both rerun RefreshReport. Each row
''' keeps "Chain_No|Chain_Name" as its text, the device serial in subitem 1 and ListNo in Tag, which
''' the register and delete handlers read back.
''' </summary>
Public Class frmWorkPCList
    ''' <summary>
    ''' True until frmWorkPCList_Load finishes; while set, ComboBoxX1_SelectedIndexChanged returns
    ''' at once, so filling and selecting the combo during load does not move focus.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean = True
    ''' <summary>
    ''' Starts False, so the first header click gives the sorter bAscending False and sets Sorting
    ''' to Ascending; the next click on any column flips both.
    ''' </summary>
    Dim m_blnSortAscending As Boolean = False

    Private Sub frmWorkPCList_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any runtime error ends the handler without a message.
        On Error GoTo ErrorHandler
        If e.KeyCode = Keys.Escape Then
            ' Escape closes the form only when the close button is enabled, so it follows that
            ' button's state.
            If ButtonX3.Enabled = True Then
                Call ButtonX3_Click(sender, e)
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmWorkPCList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call SetFormIcon(Me)
        DateTimeInput1.Value = Today().AddDays(-100D)
        ' 23.9999 hours is 23:59:59.64, which the query's "ss" format truncates to 23:59:59, so
        ' the default range runs from 100 days ago at midnight to the last second of today.
        DateTimeInput2.Value = Today().AddHours(23.9999)
        TextBoxX1.Text = ""
        Call InitBasic()

        ' The chain combo is editable only in all-chain mode; otherwise it stays on the current
        ' chain that InitBasic selects.
        If main_ParamList.m_blnIsAllChain = True Then
            ComboBoxX1.Enabled = True
        Else
            ComboBoxX1.Enabled = False
        End If

        ' For other data source types the list stays empty until the user refreshes.
        If main_ParamList.m_intDataSourceType = 0 Then
            RefreshReport()
        End If

        ' The saved layout decides whether headers are clickable, and so whether
        ' ListView1_ColumnClick sorting can happen at all.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' Cleared last, so only combo changes made after load move focus.
        m_blnIsFristRef = False
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler
        ' The sorter is built for the clicked column index.
        Dim Sorter As New clsListViewSort(e.Column)
        ' m_blnSortAscending records the direction between clicks, so it is read before being
        ' toggled.
        Sorter.bAscending = m_blnSortAscending
        m_blnSortAscending = Not m_blnSortAscending
        ' bAscending True pairs with SortOrder.Descending and False with SortOrder.Ascending.
        If Sorter.bAscending = True Then
            ListView1.Sorting = SortOrder.Descending
        Else
            ListView1.Sorting = SortOrder.Ascending
        End If
        ListView1.ListViewItemSorter = Sorter
        ' Assigning the sorter sorts once. Resetting Sorting and clearing the sorter stops later
        ' Items.Add calls from re-sorting, so a refresh shows rows in query order again.
        ListView1.Sorting = SortOrder.None
        ListView1.ListViewItemSorter = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the client width and the lower one down to the client bottom,
    ''' keeping the list 4 pixels narrower and 10 shorter than its box; e.g. an 800x600 client with
    ''' GroupBox2.Top 80 gives an 800x520 box and a 796x510 list.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler
        GroupBox1.Width = Me.ClientSize.Width()
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height() - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmWorkPCList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills ComboBoxX1 with "&lt;所有&gt;", then the current chain as "number|name", then each other
    ''' chain from Chain_Infor in the same form, and finally selects the current chain by text. The
    ''' wait indicator is closed on both the normal and the error path.
    ''' </summary>
    Private Sub InitBasic()
        On Error GoTo ErrorHandler
        Dim intCount, i As Long
        Dim strBasicType, strItemValue As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ComboBoxX1.Items.Clear()
        ComboBoxX1.Items.Add("<所有>")
        strItemValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBoxX1.Items.Add(strItemValue)

        ' The constant Basic_Type column lets the loop pick rows by type; only rows tagged "分店名称"
        ' become combo entries.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From Chain_Infor"
        ' The current chain is left out here because it was already added second, so it does not
        ' appear twice; single quotes are doubled to keep the SQL literal valid.
        sqlstr = sqlstr & " WHERE Chain_No<>'" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        sqlstr = sqlstr & " Order By IdTemp"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            Dim myTab As New DataTable
            If mds.Tables.Count > 0 Then
                myTab = mds.Tables(0)
                intCount = myTab.Rows.Count
                If intCount > 0 Then
                    ' Turns the row count into the last index for the inclusive For loop; an empty
                    ' table skips the loop.
                    intCount = intCount - 1
                    For i = 0 To intCount
                        If Not IsDBNull(myTab.Rows(i).Item("Basic_Type")) Then
                            strBasicType = Trim(myTab.Rows(i).Item("Basic_Type"))
                        Else
                            strBasicType = ""
                        End If
                        Select Case strBasicType
                            Case "分店名称"
                                If Not IsDBNull(myTab.Rows(i).Item("ItemNo")) Then
                                    ' A null ItemNo or ItemText still yields an entry with that
                                    ' side of the bar empty, e.g. a null name gives "105|".
                                    strItemValue = Trim(myTab.Rows(i).Item("ItemNo").ToString)
                                Else
                                    strItemValue = ""
                                End If
                                If Not IsDBNull(myTab.Rows(i).Item("ItemText")) Then
                                    strItemValue = strItemValue & "|" & Trim(myTab.Rows(i).Item("ItemText").ToString)
                                Else
                                    strItemValue = strItemValue & "|"
                                End If
                                ComboBoxX1.Items.Add(strItemValue)
                        End Select
                    Next
                End If
            End If
            ' Empties the shared DataSet once its rows are copied into the combo.
            mds.Clear()
        End If

        strItemValue = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ' Selects the current chain by matching the "number|name" text built the same way as the
        ' second entry.
        ComboBoxX1.Text = strItemValue
        UcWaiterFor1.CloseWaitFor() '关闭等侯
        Exit Sub
ErrorHandler:
        UcWaiterFor1.CloseWaitFor() '关闭等侯
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds the list from TR_WorkPC_List using both date pickers, the chain in ComboBoxX1 and
    ''' the search text, newest ListNo first, then reselects the previously selected position if it
    ''' still exists.
    ''' </summary>
    Private Sub RefreshReport()
        On Error GoTo ErrorHandler
        Dim objItem As ListViewItem
        Dim intCount, i, PreSel As Integer
        Dim dtmNow As Date
        Dim strSubValue, strPCSerNo As String
        Dim strCaption As String

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Register and delete buttons are re-checked against the user's permissions on each
        ' refresh.
        If GetUserLimits("men_bar391") Then
            ButtonX4.Enabled = True
        Else
            ButtonX4.Enabled = False
        End If
        If GetUserLimits("men_bar392") Then
            ButtonX5.Enabled = True
        Else
            ButtonX5.Enabled = False
        End If

        ' Only the index is remembered, so a refresh reselects the same position even if another
        ' record now sits there.
        PreSel = 0
        If ListView1.SelectedItems.Count > 0 Then
            PreSel = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' With no sort order set, rows keep the query's ListNo DESC order as they are added.
        ListView1.Sorting = SortOrder.None

        strSubValue = Trim(ComboBoxX1.Text)
        ' Reduces "number|name" to the chain number, e.g. "012|East" gives "012". Text without a
        ' bar becomes empty, which is still not "<所有>", so the query then filters on Chain_No=''.
        If strSubValue <> "<所有>" Then
            i = InStr(strSubValue, "|")
            If i > 0 Then
                strSubValue = Mid(strSubValue, 1, i - 1)
            Else
                strSubValue = ""
            End If
        End If
        sqlstr = "Select ListNo,Chain_No,Chain_Name,TradeTime,PCSerialNo,PCSerialCode,LastInTime,LastInIP,LastInName,Remarks From TR_WorkPC_List"
        ' Both ends are inclusive and compared as "yyyy-MM-dd HH:mm:ss" text literals.
        sqlstr = sqlstr & " WHERE TradeTime>='" & DateTimeInput1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & _
                             " And TradeTime<='" & DateTimeInput2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(strSubValue) <> "<所有>" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(strSubValue), "'", "''") & "'"
        End If
        ' A search text matches the serial or last-login name exactly, or appears anywhere in
        ' Remarks; % or _ typed by the user still act as LIKE wildcards.
        If Trim(TextBoxX1.Text) <> "" Then
            sqlstr = sqlstr & " And (PCSerialNo='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "'" & _
                                   " Or LastInName='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "'" & _
                                   " Or Remarks Like '%" & Replace(Trim(TextBoxX1.Text), "'", "''") & "%')"
        End If
        sqlstr = sqlstr & " Order By ListNo DESC"
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            Dim myTab As New DataTable
            If mds.Tables.Count > 0 Then
                myTab = mds.Tables(0)
                intCount = myTab.Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1
                    For i = 0 To intCount
                        objItem = New ListViewItem
                        If Not IsDBNull(myTab.Rows(i).Item("Chain_No")) Then
                            strCaption = Trim(myTab.Rows(i).Item("Chain_No"))
                        Else
                            strCaption = ""
                        End If
                        ' With a null Chain_Name the bar is omitted, so the text is just the chain
                        ' number.
                        If Not IsDBNull(myTab.Rows(i).Item("Chain_Name")) Then
                            strCaption = strCaption & "|" & Trim(myTab.Rows(i).Item("Chain_Name"))
                        End If
                        objItem.Text = strCaption
                        ' Nulls become a single space so every row keeps the same subitem
                        ' positions; subitem 1 is the serial the register and delete handlers
                        ' read.
                        If Not IsDBNull(myTab.Rows(i).Item("PCSerialNo")) Then
                            objItem.SubItems.Add(Trim(myTab.Rows(i).Item("PCSerialNo")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(myTab.Rows(i).Item("PCSerialCode")) Then
                            strPCSerNo = Trim(myTab.Rows(i).Item("PCSerialCode"))
                        Else
                            strPCSerNo = ""
                        End If
                        ' Only a marker is shown, never the code: a trimmed code of 11 or more
                        ' characters shows "授权", and one of 10 or fewer shows a blank.
                        If strPCSerNo.Length > 10 Then
                            objItem.SubItems.Add("授权")
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(myTab.Rows(i).Item("TradeTime")) Then
                            dtmNow = myTab.Rows(i).Item("TradeTime")
                            ' Times are shown to the minute, although the filter compares to the
                            ' second.
                            objItem.SubItems.Add(dtmNow.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(myTab.Rows(i).Item("LastInTime")) Then
                            dtmNow = myTab.Rows(i).Item("LastInTime")
                            objItem.SubItems.Add(dtmNow.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(myTab.Rows(i).Item("LastInIP")) Then
                            objItem.SubItems.Add(Trim(myTab.Rows(i).Item("LastInIP")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(myTab.Rows(i).Item("LastInName")) Then
                            objItem.SubItems.Add(Trim(myTab.Rows(i).Item("LastInName")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(myTab.Rows(i).Item("Remarks")) Then
                            objItem.SubItems.Add(Trim(myTab.Rows(i).Item("Remarks")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If
                        ' Tag keeps ListNo as text for the delete statement; a null ListNo gives
                        ' "0".
                        If Not IsDBNull(myTab.Rows(i).Item("ListNo")) Then
                            objItem.Tag = Trim(myTab.Rows(i).Item("ListNo").ToString)
                        Else
                            objItem.Tag = "0"
                        End If
                        ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the old index only if enough rows came back, e.g. PreSel 5 with 3 rows leaves
        ' nothing selected.
        If ListView1.Items.Count > PreSel Then
            ListView1.Items(PreSel).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor() '关闭等侯
        Exit Sub
ErrorHandler:
        UcWaiterFor1.CloseWaitFor() '关闭等侯
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes the ListView, the form caption and a subtitle built from the date range and combo
    ''' text to the print dialog; if that dialog saved a layout, header clickability is re-read from
    ''' it.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim frmTemp As New frmListViewPrintSet
        frmTemp.m_objListView = ListView1
        frmTemp.m_strReportTitle = Me.Text()
        frmTemp.m_strReportSubTitle = "登记日期:" & DateTimeInput1.Value.ToString("yyyy-MM-dd HH:mm") & _
                                    "至" & DateTimeInput2.Value.ToString("yyyy-MM-dd HH:mm") & _
                                    ", 分店:" & Trim(ComboBoxX1.Text)
        frmTemp.ShowDialog()
        If frmTemp.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' Disposed only after its save flag has been read.
        frmTemp.Dispose()
        frmTemp = Nothing
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Call RefreshReport()
    End Sub

    Private Sub TextBoxX1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call RefreshReport()
        End If
    End Sub

    ''' <summary>
    ''' Opens the registration dialog with the selected row's serial and reloads the list only when
    ''' the dialog reports an update; rows whose text is "合计:" are ignored.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo ErrorHandler
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim(ListView1.SelectedItems.Item(0).Text) = "合计:" Then Exit Sub
                Dim frmTemp As New frmPCRegistCode
                frmTemp.m_strDefPCSerNo = Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text)
                frmTemp.ShowDialog()
                If frmTemp.m_blnUpdateFlag = True Then
                    RefreshReport()
                End If
                frmTemp.Dispose()
                frmTemp = Nothing
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' After load, choosing a chain only moves focus to the search box; the list is not requeried
    ''' until refresh or Enter.
    ''' </summary>
    Private Sub ComboBoxX1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBoxX1.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If m_blnIsFristRef = True Then
            Exit Sub
        End If
        TextBoxX1.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected record after a Yes/No prompt naming its serial, and reloads the list
    ''' only when RunCommSql returns True; rows whose text is "合计:" are ignored.
    ''' </summary>
    Private Sub ButtonX5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX5.Click
        On Error GoTo ErrorHandler
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim(ListView1.SelectedItems.Item(0).Text) = "合计:" Then Exit Sub
                If MsgBox("确实要删除设备号为 " & Trim(ListView1.SelectedItems.Item(0).SubItems(1).Text) & " 的信息吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") = vbYes Then
                    ' ListNo comes from the row's Tag and is concatenated unquoted as a number; a
                    ' row built from a null ListNo carries "0".
                    sqlstr = "DELETE FROM TR_WorkPC_List WHERE ListNo=" & Trim(ListView1.SelectedItems.Item(0).Tag)
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        RefreshReport()
                    End If
                End If
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
