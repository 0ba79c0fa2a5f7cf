' Shows a per-customer spending report for the current chain over a chosen start and end time,
' with filters for customer type and a search text. On load it reads the server date and sets the
' range to that whole day. It then applies the saved column setup, fills the type list and runs
' the first query. The query and its dataset live in the shared sqlstr and mds, which both
' InitCustomType and RefreshRoomChangeList clear and reuse. Each customer becomes one list row,
' followed by a totals row. Most handlers discard errors silently; only the refresh reports them
' to the user.
Option Strict Off
Option Explicit On

Public Class frmCustomRepScoreTJ
    '当前时间
        Private m_datServerTime As Date
        Private Sub frmCustomRepScoreTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
            If e.KeyCode = Windows.Forms.Keys.Escape Then
                ' Escape closes the form by going through the same handler as the close button.
                Button3_Click(sender, e)
            End If
    End Sub

    Private Sub frmCustomRepScoreTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo ErrorHandle
        '获取服务器日期
        m_datServerTime = GetServerDate()
        Me.DateTime1.Value = m_datServerTime.Date
        ' 23.9999 hours is 23:59:59.64. The query formats it as 23:59:59, so the default range
        ' covers the whole server day. Setting DateTime1 above also runs DateTime1_ValueChanged,
        ' which may move it forward.
        Me.DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)
        '列排序设置
        If ReadReportConfigSub(Me.ListView1) = True Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        '初始化客户类型
        Call InitCustomType()
        '刷新统计数据
        Call RefreshRoomChangeList()
        Exit Sub
ErrorHandle:
        ' Any failure during load is dropped, and the remaining steps are skipped with no message.
        Err.Clear()
    End Sub

    '排序
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandle
        ' Sorting is delegated entirely to ListViewSetOrder with the clicked column index.
        Call ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo ErrorHandle
        ' GroupBox1 stretches to the right edge. GroupBox2 matches its width and fills down to the
        ' bottom. The list view is inset 4 pixels in width and 10 in height inside it.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top

        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub


    Private Sub frmCustomRepScoreTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Any resize, including the first layout, reflows the controls through ReSizeForm.
        ReSizeForm()
    End Sub

    '初始化客户类型
    Private Sub InitCustomType()
        On Error GoTo ErrorHandle
        Dim intLoop, intCount As Integer
        Dim strTemp As String
        Me.ComboBox1.Items.Clear()

        ' This first entry is a marker meaning no filter. RefreshRoomChangeList compares against
        ' this exact text, so the two strings must stay identical.
        Me.ComboBox1.Items.Add("<所有类型>")
        '从数据库中获取协议类型列表
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR Chain_No='') AND Item_Type='协议类型'"

        sqlstr = sqlstr & " Order By Item_Name ASC"


        '清空数据集
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        '加载协议类型列表
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For intLoop = 0 To intCount - 1
                        ' A null name is added as an empty entry rather than skipped, so every
                        ' returned row gives one list entry.
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Item_Name")) Then
                            strTemp = Trim(mds.Tables(0).Rows(intLoop).Item("Item_Name"))
                        Else
                            strTemp = ""
                        End If
                        Me.ComboBox1.Items.Add(strTemp)
                    Next
                End If
            End If
            ' The shared dataset is emptied after use, so the next caller starts clean.
            mds.Clear()
        End If

        ' Every call resets the filter to all types, which discards any earlier choice.
        Me.ComboBox1.Text = "<所有类型>"
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub RefreshRoomChangeList()
        On Error GoTo ErrorHandle
        Dim intLoop, intCount As Integer
        Dim intSelIn As Integer
        Dim strTemp As String
        Dim lsiItem As ListViewItem
        ' Nine running column totals. Indices 0–4 are the five spending sums, 5 is their subtotal,
        ' 6–7 are the two later sums and 8 is the grand total.
        Dim dblSumLine(8) As Double
        Dim dblTmp, dblTmp1 As Double
        Dim intSumInCount As Long
        Dim intSumRoomCount As Long

        For intLoop = 0 To 8
            dblSumLine(intLoop) = 0
        Next

        dblTmp1 = 0

        intSumInCount = 0
        intSumRoomCount = 0

        intSelIn = 0
        ' Only the row index is kept, not the customer. After a filter change the same position is
        ' reselected even if it now holds a different customer.
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSelIn = Me.ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' The wait indicator is hidden on both the normal and the error exit.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' TR_Custom_Inform is joined to the rows of TR_CustomTJFX through the WHERE clause. b.*
        ' supplies InCount, RoomCount and the score sums read below.
        sqlstr = "SELECT a.ListNo,a.CustomNo,a.CustomName,a.CustomSpell,a.CustomType,a.CustomState,a.LinkMan,a.LinkTelNo,b.* FROM TR_Custom_Inform a,"

        '获取住房信息
        sqlstr = sqlstr & " dbo.TR_CustomTJFX('" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "') b "

        sqlstr = sqlstr & " WHERE b.CustomNo =a.CustomNo AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"

        ' The type filter is added only when the text differs from the marker entry.
        If Trim(Me.ComboBox1.Text) <> "<所有类型>" Then
            sqlstr = sqlstr & " AND a.CustomType='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If

        strTemp = Trim(Me.TextBox1.Text).Replace("'", "''")
        If strTemp.Length > 0 Then
            ' Customer number, contact and phone must match exactly, while name and spelling match
            ' anywhere. For example, "li" becomes LIKE '%li%'.
            sqlstr = sqlstr & " AND (a.CustomNo='" & strTemp & "' OR a.CustomName LIKE '%" & strTemp & "%' OR a.CustomSpell LIKE '%" & strTemp _
                            & "%' OR a.LinkMan='" & strTemp _
                            & "' OR a.LinkTelNo='" & strTemp & "')"
        End If

        sqlstr = sqlstr & " ORDER BY a.CustomNo ASC"

        '清空数据集
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        '加载客户消费信息
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' The count is reduced by one so the loop bound is inclusive over rows 0 to
                    ' n-1.
                    intCount = intCount - 1
                    For intLoop = 0 To intCount
                        ' dblTmp1 is this row's running total. It is reset for each customer and
                        ' built up by the sums that follow.
                        dblTmp1 = 0
                        lsiItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("CustomNo")) Then
                            lsiItem.Text = Trim(mds.Tables(0).Rows(intLoop).Item("CustomNo"))
                        Else
                            ' A blank placeholder is added whenever a value is null. Every column
                            ' therefore keeps its position, which the fixed SubItems indices below
                            ' rely on.
                            lsiItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("CustomName")) Then
                            lsiItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("CustomName"))
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("CustomType")) Then
                            lsiItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("CustomType"))
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("CustomState")) Then
                            lsiItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("CustomState"))
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("LinkMan")) Then
                            lsiItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("LinkMan"))
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("LinkTelNo")) Then
                            lsiItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("LinkTelNo"))
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("InCount")) Then
                            lsiItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("InCount").ToString))
                            ' Adding the field object to a Long relies on late-bound conversion
                            ' under Option Strict Off.
                            intSumInCount = intSumInCount + mds.Tables(0).Rows(intLoop).Item("InCount")
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("RoomCount")) Then
                            lsiItem.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("RoomCount").ToString))
                            intSumRoomCount = intSumRoomCount + mds.Tables(0).Rows(intLoop).Item("RoomCount")
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumRoomScore")) Then
                            dblTmp = mds.Tables(0).Rows(intLoop).Item("SumRoomScore")
                            lsiItem.SubItems.Add(Trim(dblTmp.ToString))
                            ' Each of the five sums is added both to its column total and to the
                            ' row total.
                            dblSumLine(0) = dblSumLine(0) + dblTmp
                            dblTmp1 = dblTmp1 + dblTmp
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumMeetScore")) Then
                            dblTmp = mds.Tables(0).Rows(intLoop).Item("SumMeetScore")
                            lsiItem.SubItems.Add(Trim(dblTmp.ToString))
                            dblSumLine(1) = dblSumLine(1) + dblTmp
                            dblTmp1 = dblTmp1 + dblTmp
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumTelScore")) Then
                            dblTmp = mds.Tables(0).Rows(intLoop).Item("SumTelScore")
                            lsiItem.SubItems.Add(Trim(dblTmp.ToString))
                            dblSumLine(2) = dblSumLine(2) + dblTmp
                            dblTmp1 = dblTmp1 + dblTmp
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumRoomBar")) Then
                            dblTmp = mds.Tables(0).Rows(intLoop).Item("SumRoomBar")
                            lsiItem.SubItems.Add(Trim(dblTmp.ToString))
                            dblSumLine(3) = dblSumLine(3) + dblTmp
                            dblTmp1 = dblTmp1 + dblTmp
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumOtherScore")) Then
                            dblTmp = mds.Tables(0).Rows(intLoop).Item("SumOtherScore")
                            lsiItem.SubItems.Add(Trim(dblTmp.ToString))
                            dblSumLine(4) = dblSumLine(4) + dblTmp
                            dblTmp1 = dblTmp1 + dblTmp
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        ' After five sums the row total is the subtotal. For example, room 100,
                        ' meet 0, tel 20, bar null and other 5 give 125. A zero subtotal is shown
                        ' blank.
                        If dblTmp1 = 0 Then
                            lsiItem.SubItems.Add(" ")
                        Else
                            lsiItem.SubItems.Add(Trim(dblTmp1.ToString))
                        End If
                        ' The column total adds the subtotal even when it is zero, which leaves it
                        ' unchanged.
                        dblSumLine(5) = dblSumLine(5) + dblTmp1

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumMealScore")) Then
                            dblTmp = mds.Tables(0).Rows(intLoop).Item("SumMealScore")
                            lsiItem.SubItems.Add(Trim(dblTmp.ToString))
                            dblSumLine(6) = dblSumLine(6) + dblTmp
                            ' dblTmp1 keeps growing past the subtotal. With meal 30 and Sn 10 in
                            ' the example, the row total becomes 165.
                            dblTmp1 = dblTmp1 + dblTmp
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumSnScore")) Then
                            dblTmp = mds.Tables(0).Rows(intLoop).Item("SumSnScore")
                            lsiItem.SubItems.Add(Trim(dblTmp.ToString))
                            dblSumLine(7) = dblSumLine(7) + dblTmp
                            dblTmp1 = dblTmp1 + dblTmp
                        Else
                            lsiItem.SubItems.Add(" ")
                        End If

                        ' This second cell is the grand total of all seven sums. Like the
                        ' subtotal, it is blank when zero.
                        If dblTmp1 = 0 Then
                            lsiItem.SubItems.Add(" ")
                        Else
                            lsiItem.SubItems.Add(Trim(dblTmp1.ToString))
                        End If

                        dblSumLine(8) = dblSumLine(8) + dblTmp1

                        ' Index 0 is the customer number, so 13 is the subtotal, 14 and 15 are the
                        ' two later sums and 16 is the grand total. The row must hold exactly 17
                        ' cells for these indices to work.
                        lsiItem.SubItems(13).BackColor = Color.Linen
                        lsiItem.SubItems(14).BackColor = Color.Linen
                        lsiItem.SubItems(15).BackColor = Color.Linen
                        lsiItem.SubItems(16).BackColor = Color.Cyan

                        ' Without this the item's own style would override the per-cell colours
                        ' set above.
                        lsiItem.UseItemStyleForSubItems = False

                        ' The tag keeps the row's ListNo. A null converts to an empty string here.
                        lsiItem.Tag = Trim(mds.Tables(0).Rows(intLoop).Item("ListNo").ToString)
                        ListView1.Items.Add(lsiItem)

                    Next

                    ' The totals row is added only when at least one customer was returned. Its
                    ' five blanks line up the sums under the count and money columns.
                    lsiItem = New ListViewItem
                    lsiItem.Text = "合计:"
                    lsiItem.SubItems.Add(" ")
                    lsiItem.SubItems.Add(" ")
                    lsiItem.SubItems.Add(" ")
                    lsiItem.SubItems.Add(" ")
                    lsiItem.SubItems.Add(" ")
                    lsiItem.SubItems.Add(Trim(intSumInCount.ToString))
                    lsiItem.SubItems.Add(Trim(intSumRoomCount.ToString))
                    lsiItem.SubItems.Add(Trim(dblSumLine(0).ToString))
                    lsiItem.SubItems.Add(Trim(dblSumLine(1).ToString))
                    lsiItem.SubItems.Add(Trim(dblSumLine(2).ToString))
                    lsiItem.SubItems.Add(Trim(dblSumLine(3).ToString))
                    lsiItem.SubItems.Add(Trim(dblSumLine(4).ToString))
                    lsiItem.SubItems.Add(Trim(dblSumLine(5).ToString))
                    lsiItem.SubItems.Add(Trim(dblSumLine(6).ToString))
                    lsiItem.SubItems.Add(Trim(dblSumLine(7).ToString))
                    lsiItem.SubItems.Add(Trim(dblSumLine(8).ToString))

                    ' The totals row uses a single row-wide colour instead of per-cell colours.
                    lsiItem.UseItemStyleForSubItems = True
                    lsiItem.BackColor = Color.MistyRose
                    ListView1.Items.Add(lsiItem)
                End If
            End If
            mds.Clear()
        End If

        ' The saved index is reselected only if it still exists; the totals row counts as a valid
        ' target.
        If ListView1.Items.Count > intSelIn Then
            ListView1.Items(intSelIn).Selected = True
        End If


        UcWaiterFor1.Visible = False
        Exit Sub
ErrorHandle:
        UcWaiterFor1.Visible = False
        ' Unlike the other handlers, a refresh failure is shown to the user with the error text.
        MessageBox.Show("刷新数据失败:" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Err.Clear()
    End Sub


    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The button simply reruns the query with the current pickers, type and search text.
        Call RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandle
        Dim frmTmp As New frmListViewPrintSet
        ' The print dialog receives the live list view, so it prints exactly what is currently
        ' shown, including the totals row.
        frmTmp.m_objListView = Me.ListView1
        frmTmp.m_strReportTitle = Me.Text
        frmTmp.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmTmp.ShowDialog()

        ' If the dialog saved a column setup, the header style is reapplied just as on load.
        If frmTmp.m_blnSaveConfitFlag = True Then
            '列排序设置
            If ReadReportConfigSub(Me.ListView1) = True Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        ' The dialog is disposed only after its flag has been read.
        frmTmp.Dispose()
        frmTmp = Nothing
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandle
        ' When long-range queries are not allowed, a start earlier than m_datReportServerDay is
        ' moved to that day and its time of day is kept. For example, 08:30 on an earlier day
        ' becomes 08:30 on the limit day.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' The string is converted implicitly to a Date under Option Strict Off. The
                ' assignment raises this handler again.
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
ErrorHandle:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            ' Enter in the search box refreshes only while the refresh button is enabled.
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub
End Class
