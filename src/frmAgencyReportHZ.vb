' Lists one row per agency company for the current chain number, with the summed RoomPrice, record
' count and summed AgencyVal of its linked room records, then a highlighted totals row. On load
' the form reads the server date and sets both date pickers to that day. It then applies the saved
' column setup and runs the query once. Later queries run from Button0, or from Enter in TextBox1.
' The date range, settlement state and search text are read only when a query runs, so editing
' them changes nothing until the next refresh; Button2 hands the filled ListView1 to a print-setup
' dialog.
Imports System.Windows.Forms

Public Class frmAgencyReportHZ
    '================================================================
    ' 功能描述: 佣金汇总报表(集团帐)
    '================================================================
    Private m_datServerTime As Date '服务器日期

    Private Sub frmAgencyReportHZ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmAgencyReportHZ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any load error is reported, and the form opens with whatever was set before it.
        On Error GoTo LbErr '有错, 转checking处理.
        m_datServerTime = GetServerDate()
        DateTime1.Value = m_datServerTime.Date
        ' 23.9999 hours is 23 h plus 0.9999 × 60 = 59.994 min, i.e. 23:59:59.64, so the default
        ' range covers the whole server day.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)
        ' The boolean result decides the header style; only a Clickable header raises ColumnClick,
        ' which sorts through ListViewSetOrder.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        End If
        ' Must run before the first refresh, because RefreshRoomChangeList reads ComboBox1.Text to
        ' pick the state filter.
        Call InitBasicItem()
        Call RefreshRoomChangeList()
        Exit Sub
LbErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo LbErr
        ' Sort errors are swallowed without a message.
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
LbErr:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        On Error GoTo LbErr '有错, 转checking处理.
        ' GroupBox1 stretches to the right edge; GroupBox2 takes its width and fills to the
        ' bottom, and the list sits 4 pixels narrower and 10 shorter inside it.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
LbErr:
        Err.Clear()
    End Sub
    
    Private Sub frmAgencyReportHZ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub
    
    Private Sub InitBasicItem()
        On Error GoTo LbErr '有错, 转checking处理.
        ' "<所有>" adds no state filter, while "未结" and "已结" become AgState=0 and AgState=1 in the
        ' query; calling this twice would duplicate the items.
        ComboBox1.Items.Add("<所有>")
        ComboBox1.Items.Add("未结")
        ComboBox1.Items.Add("已结")
        ComboBox1.Text = "<所有>"
        Exit Sub
LbErr:
        Err.Clear()
    End Sub
    Private Sub RefreshRoomChangeList()
        On Error GoTo LbErr '有错, 转checking处理.
        Dim dblRoomVal As Double = 0
        Dim dblAGVal As Double = 0
        Dim dblRoomCst As Double
        Dim intSelIndex As Integer = 0
        Dim intLp As Integer
        Dim intCount As Integer
        Dim lviX As System.Windows.Forms.ListViewItem
        Dim lngSumCount As Long = 0
        Dim lngRDCount As Long = 0

        ' The selected position is saved before the list is cleared and restored after the refill.
        If ListView1.SelectedItems.Count > 0 Then
            intSelIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        Call UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        ' The join in the WHERE clause (b.AListNo=a.ListNo) means a company with no room records
        ' produces no row.
        sqlstr = "SELECT a.Comp_No,a.Comp_Name,a.Comp_LinkMan,a.Comp_TelNo,SUM(b.RoomPrice)AS SumRoomVal,SUM(AgencyVal)AS SumAgVal,COUNT(b.ListNo)AS SumRDCount"
        ' Doubling single quotes keeps an apostrophe in the chain number inside the SQL string
        ' literal.
        sqlstr = sqlstr & " FROM TR_Agency_Inform a,TR_Agency_RoomList b WHERE b.AListNo=a.ListNo AND a.Chain_No='" & Trim$(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"
        ' Both ends are inclusive and compared against text in yyyy-MM-dd HH:mm:ss form; with the
        ' box unchecked no date limit applies.
        If CheckBox1.Checked = True Then
            sqlstr = sqlstr & " AND b.RoomDay>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & " AND b.RoomDay<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End If
        If Trim$(ComboBox1.Text) = "未结" Then
            sqlstr = sqlstr & " AND b.AgState=0"
        ElseIf Trim$(ComboBox1.Text) = "已结" Then
            sqlstr = sqlstr & " AND b.AgState=1"
        End If
        ' Number, phone and link man must match exactly, but the name matches as a substring, so
        ' "air" finds a company named "Fairway" but matches Comp_No only if it is exactly "air".
        Dim strFind As String = Trim$(TextBox1.Text)
        If strFind.Length > 0 Then
            strFind = strFind.Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Comp_No='" & strFind & "' OR a.Comp_Name LIKE '%" & strFind & "%'"
            sqlstr = sqlstr & " OR a.Comp_TelNo='" & strFind & "'"
            sqlstr = sqlstr & " OR a.Comp_LinkMan='" & strFind & "')"
        End If
        sqlstr = sqlstr & " GROUP BY a.Comp_No,a.Comp_Name,a.Comp_LinkMan,a.Comp_TelNo ORDER BY a.Comp_No ASC"
        ' Empties the previous result before the dataset variable is replaced.
        If (Not mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If (mds.Tables.Count > 0) Then
                intCount = mds.Tables(0).Rows.Count
                ' With zero rows nothing is added, not even the totals row, so the list stays
                ' empty.
                If intCount > 0 Then
                    intCount = intCount - 1
                    For intLp = 0 To intCount
                        lviX = New System.Windows.Forms.ListViewItem
                        If (Not IsDBNull(mds.Tables(0).Rows(intLp).Item("Comp_No"))) Then
                            lviX.Text = Trim$(mds.Tables(0).Rows(intLp).Item("Comp_No"))
                        Else
                            lviX.Text = " "
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(intLp).Item("Comp_Name"))) Then
                            lviX.SubItems.Add(mds.Tables(0).Rows(intLp).Item("Comp_Name"))
                        Else
                            lviX.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(intLp).Item("Comp_LinkMan"))) Then
                            lviX.SubItems.Add(mds.Tables(0).Rows(intLp).Item("Comp_LinkMan"))
                        Else
                            lviX.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(intLp).Item("Comp_TelNo"))) Then
                            lviX.SubItems.Add(mds.Tables(0).Rows(intLp).Item("Comp_TelNo"))
                        Else
                            lviX.SubItems.Add(" ")
                        End If
                        ' A null sum shows as a blank cell and adds nothing to the totals; columns
                        ' run room value, record count, agency value, not the SELECT order.
                        If (Not IsDBNull(mds.Tables(0).Rows(intLp).Item("SumRoomVal"))) Then
                            dblRoomCst = mds.Tables(0).Rows(intLp).Item("SumRoomVal")
                            lviX.SubItems.Add(Trim$(dblRoomCst.ToString))
                            dblRoomVal = dblRoomVal + dblRoomCst
                        Else
                            lviX.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(intLp).Item("SumRDCount"))) Then
                            lviX.SubItems.Add(Trim$(mds.Tables(0).Rows(intLp).Item("SumRDCount").ToString))
                            lngRDCount = lngRDCount + mds.Tables(0).Rows(intLp).Item("SumRDCount")
                        Else
                            lviX.SubItems.Add(" ")
                        End If
                        If (Not IsDBNull(mds.Tables(0).Rows(intLp).Item("SumAgVal"))) Then
                            dblRoomCst = mds.Tables(0).Rows(intLp).Item("SumAgVal")
                            lviX.SubItems.Add(Trim$(dblRoomCst.ToString))
                            dblAGVal = dblAGVal + dblRoomCst
                        Else
                            lviX.SubItems.Add(" ")
                        End If
                        ' Counts only data rows, so it ends equal to the number of returned rows.
                        lngSumCount = lngSumCount + 1
                        ListView1.Items.Add(lviX)
                    Next
                    ' The totals row puts the row count under the name column and blanks under
                    ' link man and phone, so each sum lines up under its column.
                    lviX = New System.Windows.Forms.ListViewItem
                    lviX.Text = "合计:"
                    lviX.SubItems.Add("行数:" & Trim$(lngSumCount.ToString))
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(" ")
                    lviX.SubItems.Add(Trim$(dblRoomVal.ToString))
                    lviX.SubItems.Add(Trim$(lngRDCount.ToString))
                    lviX.SubItems.Add(Trim$(dblAGVal.ToString))
                    lviX.UseItemStyleForSubItems = True
                    lviX.BackColor = System.Drawing.Color.MistyRose
                    ListView1.Items.Add(lviX)
                End If
            End If
            ' The dataset is emptied once the list is built, so the rows survive only as ListView
            ' items.
            mds.Clear()
        End If
        ' The index is restored by position, not by company; if index 3 was selected and three
        ' companies now return, index 3 is the totals row.
        If ListView1.Items.Count > intSelIndex Then
            ListView1.Items(intSelIndex).Selected = True
        End If
        UcWaiterFor1.Visible = False
        Exit Sub
' On any error the wait panel is hidden and the error reported, which can leave the list half
' filled.
LbErr:
        UcWaiterFor1.Visible = False
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo LbErr '有错, 转checking处理.

        Dim frmPrintSet As HotelRoomT6.frmListViewPrintSet = New HotelRoomT6.frmListViewPrintSet

        ' The dialog gets the live ListView itself, so it prints exactly what is on screen.
        frmPrintSet.m_objListView = Me.ListView1
        frmPrintSet.m_strReportTitle = Me.Text
        ' The date range appears in the subtitle only when the date filter was on, matching what
        ' the query used.
        If CheckBox1.Checked = True Then
            frmPrintSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 状态:" & Trim$(ComboBox1.Text) & "," & _
                                              " 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim$(main_ParamList.m_strUserName)
        Else
            frmPrintSet.m_strReportSubTitle = "状态:" & Trim$(ComboBox1.Text) & "," & _
                                              " 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim$(main_ParamList.m_strUserName)
        End If
        frmPrintSet.ShowDialog()
        ' If the dialog saved a new column setup, it is read back so the header style follows it.
        If frmPrintSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmPrintSet.Dispose()
        frmPrintSet = Nothing
        Exit Sub
LbErr:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo LbErr '有错, 转checking处理.
        ' Changing the state only moves focus; the list is not requeried until Button0 or Enter.
        ListView1.Focus()
        Exit Sub
LbErr:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo LbErr
        ' When long-range queries are not allowed, a start date earlier than m_datReportServerDay
        ' is moved to that day, keeping its time of day; the reassignment raises ValueChanged
        ' again but then passes the check, and DateTime2 has no such limit.
        If main_ParamList.m_blnReportFindLongDay = False Then '报表允许查询的天数
            If (DateTime1.Value < main_ParamList.m_datReportServerDay) Then
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
LbErr:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter searches only while Button0 is enabled, so both ways of starting a query obey
            ' the same rule.
            If Button0.Enabled Then
                Call Button0_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub Button0_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button0.Click
        Call RefreshRoomChangeList()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo LbErr '有错, 转checking处理.
        ' Disabled pickers match the query, which ignores the dates when the box is unchecked.
        If CheckBox1.Checked = True Then
            DateTime1.Enabled = True
            DateTime2.Enabled = True
        Else
            DateTime1.Enabled = False
            DateTime2.Enabled = False
        End If
        Exit Sub
LbErr:
        Err.Clear()
    End Sub
End Class
