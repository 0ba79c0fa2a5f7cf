' Shows a customer receivables summary for one chain over a chosen date range, with a totals row
' at the bottom. On load it sets a one-day range from the server date, loads the saved column
' settings and fills the agreement-type and salesperson filters, then runs the query.
' RefreshRoomChangeList is the one query path: form load, the refresh button and Enter in the
' search box all call it. It reads the two date pickers, the search text and both combo boxes. It
' and InitCustomType share the outside sqlstr and mds fields, so each clears mds before reuse and
' again when done.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Public Class frmCustomRepReceiveTJ
    ''' <summary>
    ''' Server time taken once at load. It sets the default date range and is later printed as the
    ''' print time in the report subtitle, so a print hours later still shows the load time.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmCustomRepReceiveTJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape goes through the close button's handler, so both ways of leaving the form behave
        ' the same.
        If e.KeyCode = Keys.Escape Then Call Button3_Click(sender, e)
    End Sub

    Private Sub frmCustomRepReceiveTJ_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler
        m_datServerTime = GetServerDate()
        DateTime1.Value = m_datServerTime.Date
        ' 23.9999 hours is 23:59:59.64, so a server date of the 5th gives a range of the 5th 00:00
        ' to the 5th 23:59:59.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)
        ' Column headers become clickable for sorting only when saved report settings were read
        ' into the list.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' The filters must be filled first, because the refresh reads both combo boxes' text and
        ' treats the placeholders as no filter.
        Call InitCustomType()
        Call RefreshRoomChangeList()
        Exit Sub
ErrorHandler:
        ' Any load error is dropped silently, and the form keeps whatever had been set up to that
        ' point.
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler
        ' Sorts by the clicked column, and the totals row is sorted along with the data; errors
        ' are ignored.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler
        ' Stretches the group boxes to the right and bottom of the client area, with the list
        ' inset 4 and 10 pixels inside GroupBox2. Sizes that go negative on a tiny window raise
        ' errors, which are swallowed.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmCustomRepReceiveTJ_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitCustomType()
        On Error GoTo ErrorHandler
        '================================================
        '功能：初始化客户类型下拉框
        '================================================
        ComboBox1.Items.Clear()
        ComboBox1.Items.Add("<所有类型>")
        ComboBoxS1.Items.Clear()
        ComboBoxS1.Items.Add("<所有>")
        ' Rows with an empty Chain_No are included alongside the current chain's rows. Single
        ' quotes in the chain number are doubled to keep the literal intact.
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR Chain_No='') AND (Item_Type='协议类型' OR Item_Type='营销员')"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    Dim intLoop As Integer
                    Dim strType As String, strName As String
                    For intLoop = 0 To intCount - 1
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("Item_Name")) = False Then
                            strName = Trim(mds.Tables(0).Rows(intLoop).Item("Item_Name"))
                        Else
                            strName = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop).Item("Item_Type")) = False Then
                            strType = Trim(mds.Tables(0).Rows(intLoop).Item("Item_Type"))
                        Else
                            strType = ""
                        End If
                        If strType = "营销员" Then
                            ComboBoxS1.Items.Add(strName)
                        Else
                            ComboBox1.Items.Add(strName)
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Resetting both texts to the placeholders means the first refresh applies neither filter.
        ComboBoxS1.Text = "<所有>"
        ComboBox1.Text = "<所有类型>"
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub RefreshRoomChangeList()
        On Error GoTo ErrorHandler
        Dim dblSumAll As Double, dblSumGet As Double, dblSumFor As Double, dblSumSend As Double
        Dim dblSumAllTol As Double = 0
        Dim dblSumGetTol As Double = 0, dblSumForTol As Double = 0, dblSumSendTol As Double = 0, dblSumTol As Double = 0
        ' Keeps the selected row's index so the same position can be reselected after the list is
        ' rebuilt; with no selection it stays 0.
        Dim intSelect As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelect = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        Dim intCount As Integer, intLoop As Integer
        Dim objItem As ListViewItem
        Dim strFind As String
        ' The table function gives one row per customer for the range, and the join on ListNo to
        ' TR_Custom_Inform adds the salesperson. Both dates are sent as yyyy-MM-dd HH:mm:ss text.
        sqlstr = "SELECT b.AgreeSaler,a.* FROM dbo.TR_CustomReceiveTJ('" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "','" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "') a,TR_Custom_Inform b WHERE a.ListNo=b.ListNo"
        strFind = Trim(TextBox1.Text).Replace("'", "''")
        ' The search text must match the customer number, contact or phone exactly, but may appear
        ' anywhere in the name or spelling.
        If strFind.Length > 0 Then sqlstr = sqlstr & " And (a.CustomNo='" & strFind & "' OR a.CustomName LIKE '%" & strFind & "%' OR a.CustomSpell LIKE '%" & strFind & "%' OR a.LinkMan='" & strFind & "' OR a.LinkTelNo='" & strFind & "')"

        ' Text equal to the placeholder means no type filter, and the same holds for the
        ' salesperson box below.
        If Trim(ComboBox1.Text) <> "<所有类型>" Then
            sqlstr = sqlstr & " AND a.CustomType='" & Trim(ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBoxS1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.AgreeSaler='" & Trim(ComboBoxS1.Text).Replace("'", "''") & "'"
        End If
        sqlstr = sqlstr & " ORDER BY a.CustomNo ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        ' These early exits hide the wait indicator and leave the list empty, with no totals row.
        If mds Is Nothing Then UcWaiterFor1.Visible = False : Exit Sub
        If mds.Tables.Count <= 0 Then mds.Clear() : UcWaiterFor1.Visible = False : Exit Sub
        intCount = mds.Tables(0).Rows.Count
        If intCount <= 0 Then mds.Clear() : UcWaiterFor1.Visible = False : Exit Sub
        intCount = intCount - 1
        For intLoop = 0 To intCount
            objItem = New ListViewItem
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("CustomNo")) = False Then
                objItem.Text = Trim(mds.Tables(0).Rows(intLoop).Item("CustomNo"))
            Else
                ' Null cells get a single space so each later value stays in its own column.
                objItem.Text = " "
            End If
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("CustomName")) = False Then
                objItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("CustomName"))
            Else
                objItem.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("CustomType")) = False Then
                objItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("CustomType"))
            Else
                objItem.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("CustomState")) = False Then
                objItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("CustomState"))
            Else
                objItem.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("LinkMan")) = False Then
                objItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("LinkMan"))
            Else
                objItem.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("LinkTelNo")) = False Then
                objItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("LinkTelNo"))
            Else
                objItem.SubItems.Add(" ")
            End If
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("AgreeSaler")) = False Then
                objItem.SubItems.Add(mds.Tables(0).Rows(intLoop).Item("AgreeSaler"))
            Else
                objItem.SubItems.Add(" ")
            End If

            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumALL")) = False Then
                dblSumAll = CDbl(mds.Tables(0).Rows(intLoop).Item("SumALL")) '场面额
                objItem.SubItems.Add(Trim(dblSumAll.ToString()))
            Else
                dblSumAll = 0
                objItem.SubItems.Add(" ")
            End If
            ' The raw amount is added to its total here, before dblSumAll is reused below as the
            ' running balance, so this order matters.
            dblSumAllTol += dblSumAll
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumValue")) = False Then
                dblSumGet = CDbl(mds.Tables(0).Rows(intLoop).Item("SumValue")) '已收
                objItem.SubItems.Add(Trim(dblSumGet.ToString()))
            Else
                dblSumGet = 0
                objItem.SubItems.Add(" ")
            End If
            ' Balance = SumALL + SumValue − SumPayFor − SumSendVal. For example, 1000 + 200 − 150
            ' − 50 gives 1000.
            dblSumAll = dblSumAll + dblSumGet
            dblSumGetTol += dblSumGet
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumPayFor")) = False Then
                dblSumFor = CDbl(mds.Tables(0).Rows(intLoop).Item("SumPayFor")) '已抵
                objItem.SubItems.Add(Trim(dblSumFor.ToString()))
            Else
                dblSumFor = 0
                objItem.SubItems.Add(" ")
            End If
            dblSumAll = dblSumAll - dblSumFor
            dblSumForTol += dblSumFor
            If IsDBNull(mds.Tables(0).Rows(intLoop).Item("SumSendVal")) = False Then
                dblSumSend = CDbl(mds.Tables(0).Rows(intLoop).Item("SumSendVal")) '已赠送
                objItem.SubItems.Add(Trim(dblSumSend.ToString()))
            Else
                dblSumSend = 0
                objItem.SubItems.Add(" ")
            End If
            ' Only the balance is rounded to two places; the other money cells show the plain
            ' Double text.
            dblSumAll = Math.Round(dblSumAll - dblSumSend, 2)
            dblSumSendTol += dblSumSend
            dblSumTol += dblSumAll
            objItem.SubItems.Add(Trim(dblSumAll.ToString()))
            ' The row's ListNo is kept in Tag rather than in a visible column.
            objItem.Tag = Trim(mds.Tables(0).Rows(intLoop).Item("ListNo").ToString())
            ListView1.Items.Add(objItem)
        Next
        '添加合计行
        objItem = New ListViewItem
        ' Six blank cells after the label line up the five sums under the money and balance
        ' columns. The balance total adds up the rounded per-row balances.
        objItem.Text = "合计:"
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(" ")
        objItem.SubItems.Add(Trim(dblSumAllTol.ToString()))
        objItem.SubItems.Add(Trim(dblSumGetTol.ToString()))
        objItem.SubItems.Add(Trim(dblSumForTol.ToString()))
        objItem.SubItems.Add(Trim(dblSumSendTol.ToString()))
        objItem.SubItems.Add(Trim(dblSumTol.ToString()))
        ' The whole totals row, including its subitems, takes the row's background color.
        objItem.UseItemStyleForSubItems = True
        objItem.BackColor = Color.MistyRose
        ListView1.Items.Add(objItem)

        mds.Clear()
        ' Reselects by position, not by customer, so after a filter change the index may point to
        ' another customer or to the totals row.
        If ListView1.Items.Count > intSelect Then
            ListView1.Items(intSelect).Selected = True
        End If

        UcWaiterFor1.Visible = False
        Exit Sub
ErrorHandler:
        UcWaiterFor1.Visible = False
        ' Unlike the other routines here, refresh errors are reported to the user.
        MessageBox.Show("刷新数据失败:" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler
        Dim frmSet As New frmListViewPrintSet
        frmSet.m_objListView = ListView1
        frmSet.m_strReportTitle = Me.Text
        ' The subtitle records the query range, the load-time server time and the current user's
        ' name.
        frmSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        frmSet.ShowDialog()
        ' When the dialog saved new column settings, they are reloaded so the list matches them at
        ' once.
        If frmSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        frmSet.Dispose() : frmSet = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler
        ' When history lookup is not allowed, the start date is kept on or after the report server
        ' day.
        If main_ParamList.m_blnReportFindLongDay = False Then
            '如果不允许查找历史数据,则时间不能小于服务器时间
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Keeps the picked time of day but moves the date to the server day, through a
                ' string converted back to a Date. For example, a server day of the 10th and a
                ' pick of the 8th at 08:30 give the 10th at 08:30.
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter refreshes only while the refresh button is enabled, matching what a click could
        ' do.
        If e.KeyCode = Keys.Enter AndAlso Button1.Enabled = True Then
            Call Button1_Click(sender, e)
        End If
    End Sub
End Class
