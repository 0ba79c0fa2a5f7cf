' Lists check-item records from TR_CheckItem_List for the current chain within a date range,
' filtered by operator, item type and free text, and opens a review dialog for the selected
' record. On load the form sets the default range from the server clock and applies the saved
' column settings. It then fills both filter combos through InitBasicItem and calls
' RefreshRoomCreditList, which builds one query from all filter controls and rebuilds ListView1.
' The same refresh runs from Button1, from Enter in TextBox1, and after the review dialog reports
' an update. Both query methods reuse the shared sqlstr and mds, clearing mds before and after
' use, and most methods swallow errors through On Error and Err.Clear.
Option Strict Off
Option Explicit On

Public Class frmCheckItemList

    ''' <summary>
    ''' Server time read once at load; it sets the default date range and is printed in the report
    ''' subtitle, so later refreshes and prints still show this load-time value.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmCheckItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errProc

        TextBox1.Text = ""

        m_datServerTime = GetServerDate()

        ' The default start is ten days before the server's day at midnight, so with server day D
        ' the range opens at D minus 10 days, 00:00:00.
        DateTime1.Value = m_datServerTime.Date.AddDays(-10)
        ' 23.99 hours is 23:59:24, so the default end bound stays inside today; the query below
        ' extends this bound to the last second of its minute.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.99)

        ' Headers allow click-to-sort only when the saved report config was read successfully.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' The combos must be filled before the first refresh, because RefreshRoomCreditList builds
        ' its filter from their text.
        Call InitBasicItem()

        Call RefreshRoomCreditList()

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errProc
        ' Sorting is delegated entirely to ListViewSetOrder, which receives the list and the
        ' clicked column index.
        ListViewSetOrder(ListView1, e.Column)

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo errProc

        ' Stretches the group boxes to the right and bottom edges of the client area while keeping
        ' their left and top positions; the list is then inset 4 px in width and 10 px in height
        ' inside GroupBox2.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub frmCheckItemList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo errProc

        ' <所有> is the no-filter entry; RefreshRoomCreditList compares against this exact text, so
        ' the two must stay identical.
        ComboBox1.Items.Add("<所有>")
        ' Each type name is matched by its text in RefreshRoomCreditList and mapped to ItemID 1 to
        ' 11, and mapped back to the same text when rows are shown, so a renamed entry must be
        ' renamed in both Select Case blocks.
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("删除过期账")
        ComboBox2.Items.Add("删除临时帐")
        ComboBox2.Items.Add("冲账")
        ComboBox2.Items.Add("结账返单当天")
        ComboBox2.Items.Add("结账返单过期")
        ComboBox2.Items.Add("更改房价当天")
        ComboBox2.Items.Add("更改房价隔天")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("日租转钟点")
        ComboBox2.Items.Add("钟点转日租")
        ComboBox2.Items.Add("其他")

        ' Operator names come from users whose group belongs to the current chain or to the <所有>
        ' chain, sorted by name.
        sqlstr = "SELECT a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='" & "<所有>" & "')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"

        If Not (mds Is Nothing) Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                Dim m_intCount As Integer
                Dim I As Integer
                m_intCount = mds.Tables(0).Rows.Count
                If m_intCount > 0 Then
                    For I = 0 To m_intCount - 1
                        ' Null names are skipped; any duplicate names in the result are added as
                        ' they come.
                        If IsDBNull(mds.Tables(0).Rows(I).Item("Item_Name")) = False Then
                            ComboBox1.Items.Add(Trim(CType(mds.Tables(0).Rows(I).Item("Item_Name"), String)))
                        End If
                    Next
                End If
            End If

            mds.Clear()
        End If

        ' Both filters start at the no-filter entry, so the first refresh is limited only by date
        ' range and chain.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    '申请记录
    Private Sub RefreshRoomCreditList()
        On Error GoTo errProc

        Dim m_intIndex As Integer
        Dim m_intTemp As Integer
        Dim m_strTemp As String
        Dim I, m_intCount As Integer
        Dim m_objItem As System.Windows.Forms.ListViewItem
        Dim m_datTemp As Date

        ' The selected position is remembered before clearing and reselected after reloading; it
        ' is a row index, not a record, so it can land on a different record when the result
        ' changes.
        m_intIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            m_intIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' The start bound keeps its seconds, while the end bound is cut to the minute and padded
        ' with :59, so an end of 18:30:10 is sent as 18:30:59.
        sqlstr = "SELECT * FROM TR_CheckItem_List WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ":59'"

        sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        ' Single quotes in the operator name are doubled so the name stays inside the SQL literal.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If

        ' Any text not listed here, including <所有>, adds no type condition.
        Select Case Trim(ComboBox2.Text)
            Case "删除过期账"
                sqlstr = sqlstr & " AND ItemID=1"

            Case "删除临时帐"
                sqlstr = sqlstr & " AND ItemID=2"
            Case "冲账"
                sqlstr = sqlstr & " AND ItemID=3"

            Case "结账返单当天"
                sqlstr = sqlstr & " AND ItemID=4"
            Case "结账返单过期"
                sqlstr = sqlstr & " AND ItemID=5"

            Case "更改房价当天"
                sqlstr = sqlstr & " AND ItemID=6"
            Case "更改房价隔天"
                sqlstr = sqlstr & " AND ItemID=7"

            Case "免费房"
                sqlstr = sqlstr & " AND ItemID=8"

            Case "日租转钟点"
                sqlstr = sqlstr & " AND ItemID=9"

            Case "钟点转日租"
                sqlstr = sqlstr & " AND ItemID=10"

            Case "其他"
                sqlstr = sqlstr & " AND ItemID=11"

        End Select

        m_strTemp = Trim(TextBox1.Text)
        If m_strTemp.Length > 0 Then
            m_strTemp = Replace(m_strTemp, "'", "''")
            ' The search text matches anywhere inside ItemText or CheckText but must equal
            ' CheckMan exactly; entering Li finds a CheckText containing Li, but a CheckMan only
            ' when it is exactly Li.
            sqlstr = sqlstr & " AND (ItemText LIKE '%" & m_strTemp & "%' OR CheckText LIKE '%" & m_strTemp & "%' OR CheckMan='" & m_strTemp & "')"
        End If

        If Not (mds Is Nothing) Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                m_intCount = mds.Tables(0).Rows.Count
                If m_intCount > 0 Then
                    m_intCount = m_intCount - 1
                    For I = 0 To m_intCount
                        m_objItem = New System.Windows.Forms.ListViewItem

                        ' Each missing value is shown as a single space, not an empty string, in
                        ' every column.
                        If IsDBNull(mds.Tables(0).Rows(I).Item("TradeTime")) = False Then
                            m_datTemp = CType(mds.Tables(0).Rows(I).Item("TradeTime"), Date)
                            m_objItem.Text = m_datTemp.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            m_objItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(I).Item("TradeMan")) = False Then
                            m_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("TradeMan")))
                        Else
                            m_objItem.SubItems.Add(" ")
                        End If

                        ' A null ItemID becomes 0, and any ID outside 1 to 11 leaves the type
                        ' column as a space.
                        m_strTemp = " "
                        If IsDBNull(mds.Tables(0).Rows(I).Item("ItemID")) = False Then
                            m_intTemp = CType(mds.Tables(0).Rows(I).Item("ItemID"), Integer)
                        Else
                            m_intTemp = 0
                        End If
                        Select Case m_intTemp
                            Case 1
                                m_strTemp = "删除过期账"
                            Case 2
                                m_strTemp = "删除临时帐"
                            Case 3
                                m_strTemp = "冲账"
                            Case 4
                                m_strTemp = "结账返单当天"
                            Case 5
                                m_strTemp = "结账返单过期"
                            Case 6
                                m_strTemp = "更改房价当天"
                            Case 7
                                m_strTemp = "更改房价隔天"
                            Case 8
                                m_strTemp = "免费房"
                            Case 9
                                m_strTemp = "日租转钟点"
                            Case 10
                                m_strTemp = "钟点转日租"
                            Case 11
                                m_strTemp = "其他"
                        End Select
                        m_objItem.SubItems.Add(m_strTemp)

                        If IsDBNull(mds.Tables(0).Rows(I).Item("ItemText")) = False Then
                            m_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("ItemText")))
                        Else
                            m_objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(I).Item("ItemState")) = False Then
                            m_intTemp = CType(mds.Tables(0).Rows(I).Item("ItemState"), Integer)
                        Else
                            m_intTemp = 0
                        End If
                        ' States 1, 2 and 3 colour the whole row, because UseItemStyleForSubItems
                        ' makes every subitem take the item's BackColor; state 0, which also
                        ' covers a null, gives a blank state and the default colour.
                        If m_intTemp = 0 Then
                            m_strTemp = " "
                        ElseIf m_intTemp = 1 Then
                            m_strTemp = "通过"

                            m_objItem.BackColor = Color.Linen
                            m_objItem.UseItemStyleForSubItems = True

                        ElseIf m_intTemp = 2 Then
                            m_strTemp = "未通过"

                            m_objItem.BackColor = Color.Cyan
                            m_objItem.UseItemStyleForSubItems = True

                        ElseIf m_intTemp = 3 Then
                            m_strTemp = "已取消"

                            m_objItem.BackColor = Color.WhiteSmoke
                            m_objItem.UseItemStyleForSubItems = True

                        End If
                        m_objItem.SubItems.Add(m_strTemp)
                        ' The operator column's Tag holds the raw ItemID value (0 when null);
                        ' Button4_Click reads it back from this Tag, so the column index and the
                        ' value stored here must stay in step with that handler.
                        m_objItem.SubItems.Item(1).Tag = Trim(CStr(CInt(IIf(IsDBNull(mds.Tables(0).Rows(I).Item("ItemID")), 0, mds.Tables(0).Rows(I).Item("ItemID")))))

                        If IsDBNull(mds.Tables(0).Rows(I).Item("CheckTime")) = False Then
                            m_datTemp = CType(mds.Tables(0).Rows(I).Item("CheckTime"), Date)
                            ' A CheckTime in year 1900 is shown blank, the same as a null.
                            If m_datTemp.Year = 1900 Then
                                m_objItem.SubItems.Add(" ")
                            Else
                                m_objItem.SubItems.Add(m_datTemp.ToString("yyyy-MM-dd HH:mm:ss"))
                            End If
                        Else
                            m_objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(I).Item("CheckMan")) = False Then
                            m_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("CheckMan")))
                        Else
                            m_objItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(I).Item("CheckText")) = False Then
                            m_objItem.SubItems.Add(Trim(mds.Tables(0).Rows(I).Item("CheckText")))
                        Else
                            m_objItem.SubItems.Add(" ")
                        End If

                        ' ListNo becomes the row Tag; a null gives "0", which Button4_Click treats
                        ' as no record and ignores.
                        If IsDBNull(mds.Tables(0).Rows(I).Item("ListNo")) = False Then
                            m_objItem.Tag = Trim(mds.Tables(0).Rows(I).Item("ListNo").ToString())
                        Else
                            m_objItem.Tag = "0"
                        End If

                        ListView1.Items.Add(m_objItem)

                    Next
                End If
            End If

            mds.Clear()
        End If

        ' The old position is reselected only when the new list is long enough; otherwise no row
        ' is selected.
        If ListView1.Items.Count > m_intIndex Then
            ListView1.Items(m_intIndex).Selected = True
        End If

        UcWaiterFor1.Visible = False

        Exit Sub
errProc:
        ' The wait indicator is also hidden on the error path, so a failed query does not leave it
        ' on screen.
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomCreditList()
    End Sub

    '打印
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errProc

        Dim m_frmPrintSet As frmListViewPrintSet

        m_frmPrintSet = New frmListViewPrintSet

        m_frmPrintSet.m_objListView = ListView1
        m_frmPrintSet.m_strReportTitle = Me.Text
        ' The subtitle shows the date range without times, the current filter texts, and the print
        ' time taken from the load-time server clock rather than the moment of printing.
        m_frmPrintSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & "至" & DateTime2.Value.ToString("yyyy-MM-dd") & ", 操作员:" & Trim(ComboBox1.Text) & ", 类型:" & Trim(ComboBox2.Text) & ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)


        m_frmPrintSet.ShowDialog()
        ' The column config is re-read only when the print dialog saved it, so a changed layout
        ' applies to the list at once.
        If m_frmPrintSet.m_blnSaveConfitFlag = True Then
            If mdlIniFile.ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        m_frmPrintSet.Dispose()
        m_frmPrintSet = Nothing

        Exit Sub
errProc:
        Err.Clear()
    End Sub


    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = System.Windows.Forms.Keys.Enter Then
            ' Enter runs the same refresh as Button1.
            Call Button1_Click(sender, e)
        End If
    End Sub

    '审核
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo errProc

        ' Without a selected row there is nothing to review.
        If ListView1.Items.Count <= 0 OrElse ListView1.SelectedItems.Count <= 0 Then
            Exit Sub
        End If

        Dim m_strListNo As String
        Dim m_frmEdit As frmCheckItemEdit

        m_strListNo = Trim(CType(ListView1.SelectedItems(0).Tag, String))
        If Trim(m_strListNo) = "" Then
            m_strListNo = "0"
        End If

        ' A blank Tag has been folded into "0", so both a blank and a null ListNo leave without
        ' opening the dialog.
        If m_strListNo = "0" Then
            Exit Sub
        End If

        m_frmEdit = New frmCheckItemEdit()
        m_frmEdit.m_blnIsNewFlag = False
        m_frmEdit.m_strListNo = Trim(m_strListNo)
        ' The ItemID comes from the operator column's Tag set during refresh; if that Tag is not
        ' numeric, CInt fails, control jumps to errProc, and the dialog never opens.
        m_frmEdit.m_intItemID = CInt(Trim(CStr(ListView1.SelectedItems(0).SubItems.Item(1).Tag)))

        m_frmEdit.ShowDialog()
        ' The list is reloaded only when the dialog reports a change, which also re-applies the
        ' current filters.
        If m_frmEdit.m_blnUpdateFlag = True Then
            Call RefreshRoomCreditList()
        End If

        m_frmEdit.Dispose()
        m_frmEdit = Nothing

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        On Error GoTo errProc

        ' A change in either combo only moves focus to the search box; the list is not refreshed
        ' until Enter or Button1.
        TextBox1.Focus()

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errProc

        ' Unless long-range search is allowed, a start before m_datReportServerDay is moved to
        ' that day while keeping the chosen time of day. Setting Value raises this event again,
        ' but the new value is no longer earlier, so it stops after one pass.
        If main_ParamList.m_blnReportFindLongDay = False AndAlso DateTime1.Value < main_ParamList.m_datReportServerDay Then
            DateTime1.Value = CType(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss"), Date)
        End If

        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click opens the review only while Button4 is enabled, so disabling that button
        ' also blocks this path.
        If Button4.Enabled = True Then
            Call Button4_Click(sender, e)
        End If
    End Sub
End Class
