''' <summary>
''' Builds a three-tab report of bill lines from CGS_Bill_Item joined to CGS_Bill_Inform. The rows
''' are filtered by usage-date range, chain, bill state, run, item type and a search text, all read
''' from the form's controls. Load fills the filter combos through InitBasic and then fills the
''' first tab. The other tabs are filled when first selected or when ButtonX1 is clicked, and
''' m_blnHaveRef records which tabs already hold current data. The first tab lists each item line,
''' the second sums lines per item, and the third pivots per-item sums into three columns per chain.
''' For the third tab, RefreshReportStruct rebuilds the columns and sets m_intChainCount,
''' RefreshReportC places the figures, and RefreshReportSum adds the totals, so the three must run
''' in that order.
''' </summary>
Public Class frmGMSReport
    ''' <summary>
    ''' True while the Load handler is still running. SelectedTabChanged returns at once while it is
    ''' set, so tab events raised during setup start no query.
    ''' </summary>
    Private m_blnIsFristRef As Boolean = True
    Private m_mds As New DataSet                '数据集
    ''' <summary>
    ''' One flag per tab, indexed 0 to 2 in the same way as SuperTabControl1.SelectedTabIndex. A
    ''' True entry lets SelectedTabChanged skip the query for that tab, and ButtonX1 resets all
    ''' three to False.
    ''' </summary>
    Private m_blnHaveRef(2) As Boolean          '是否刷新过
    Private m_strSelChainNo As String = ""      '选定分店
    ''' <summary>
    ''' Read once at Load. The default date range is derived from the server's time rather than from
    ''' the local clock.
    ''' </summary>
    Private m_datServerTime As Date             '服务器时间
    Private m_strDepartName As String           '所属部门名称
    ''' <summary>
    ''' Number of chains that RefreshReportStruct gave a column group. RefreshReportSum uses it to
    ''' size its total arrays and to locate chain K's columns at (K-1)*3+5.
    ''' </summary>
    Private m_intChainCount As Integer          '分店数

    Private Sub frmGMSReport_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_Renamed
        ' Releases m_mds when the form closes. Any error is cleared, so a failure here does not
        ' keep the form from closing.
        If (m_mds Is Nothing = False) Then
            m_mds.Clear()
            m_mds.Dispose()
        End If
        m_mds = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmGMSReport_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SetFormIcon(Me)
        '初始化
        m_blnHaveRef(0) = False
        ' All three tabs start as not yet filled, so the first visit to the second or third tab
        ' runs its query.
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False

        UcWaiterFor1.Top = 300
        ' The server date anchors the default range shown in the two date pickers.
        m_datServerTime = GetServerDate()
        ' If the server date is day D, the From picker starts at midnight of D-1. The To picker is
        ' D+1 plus 23.9999 hours, about 23 h 59 m 59.6 s, which is the end of D+1. The refresh
        ' methods use only the date part of DateTime2 and append 23:59:59 themselves.
        DateTime1.Value = m_datServerTime.Date.AddDays(-1)
        DateTime2.Value = m_datServerTime.Date.AddDays(1).AddHours(23.9999)

        '初始化基础信息(要初始化后才可调整)
        InitBasic()
        '刷新数据
        RefreshReportA()
        '重新设置ListView 是否定制排序
        ReSetListViewOrder()

        ' InitBasic has to run before RefreshReportA because the report query reads its filters
        ' from the combo texts that InitBasic sets. The flag is cleared only here, so tab events
        ' raised during setup start no query.
        m_blnIsFristRef = False
    End Sub

    Private Sub frmGMSReport_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ReSizeForm()
    End Sub


    '------重新设置ListView 是否定制排序
    Private Sub ReSetListViewOrder()
        ' ReadReportConfigSub's answer for each list view decides whether its header is clickable.
        ' With a non-clickable header the ColumnClick handlers below receive no clicks, so
        ' ListViewSetOrder sorting is offered only where the stored configuration allows it.
        If (ReadReportConfigSub(ListView1) = True) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If (ReadReportConfigSub(ListView2) = True) Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If (ReadReportConfigSub(ListView3) = True) Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_Renamed
        ' Passes the clicked column index to ListViewSetOrder. An error in sorting is cleared and
        ' ignored, and the other two list views are handled the same way.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo err_Renamed
        ListViewSetOrder(ListView2, e.Column)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub


    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo err_Renamed
        ListViewSetOrder(ListView3, e.Column)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub


    '&&&&&&&调整窗体大小
    Private Sub ReSizeForm()
        On Error GoTo err_Renamed
        ' Stretches the filter group to the form's width and lets the tab control fill the client
        ' area below its own top edge. Each tab panel's Resize handler then fits its group box and
        ' list view to the new size.
        GroupBox1.Width = Me.ClientSize.Width
        SuperTabControl1.Width = GroupBox1.Width
        SuperTabControl1.Height = Me.ClientSize.Height - SuperTabControl1.Top
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub


    '------组件调整大小
    Private Sub SuperTabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel1.Resize
        On Error GoTo err_Renamed
        ' The group box fills the panel from its current offset, and the list view is then sized
        ' inside it with a 3 pixel margin to the right and below. The second and third panels
        ' repeat this layout with their own controls.
        GroupBox2.Width = SuperTabControlPanel1.Width - GroupBox2.Left
        GroupBox2.Height = SuperTabControlPanel1.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - ListView1.Left - 3
        ListView1.Height = GroupBox2.Height - ListView1.Top - 3
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel2.Resize
        On Error GoTo err_Renamed
        GroupBox3.Width = SuperTabControlPanel2.Width - GroupBox3.Left
        GroupBox3.Height = SuperTabControlPanel2.Height - GroupBox3.Top
        ListView2.Width = GroupBox3.Width - ListView2.Left - 3
        ListView2.Height = GroupBox3.Height - ListView2.Top - 3
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub SuperTabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles SuperTabControlPanel3.Resize
        On Error GoTo err_Renamed
        GroupBox4.Width = SuperTabControlPanel3.Width - GroupBox4.Left
        GroupBox4.Height = SuperTabControlPanel3.Height - GroupBox4.Top
        ListView3.Width = GroupBox4.Width - ListView3.Left - 3
        ListView3.Height = GroupBox4.Height - ListView3.Top - 3
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    'SQL 字符串中的单引号转义
    Private Function SqlQuote(ByVal p_strValue As String) As String
        ' Doubles each single quote so a value can sit inside a quoted SQL literal, for example
        ' a'b becomes a''b. Every user-chosen filter value the form builds into SQL passes through
        ' here. The date strings and bill-state codes do not, because the code formats those
        ' itself.
        Return Replace(p_strValue, "'", "''")
    End Function

    '初始化基本信息
    Private Sub InitBasic()
        ' Fills the four filter combos, each with <所有> first. ComboBox2 gets four fixed bill
        ' states. ComboBox1, ComboBox3 and ComboBox4 get chains, runs and item types from one
        ' database query. The wait indicator is closed on both the normal and the error path.
        Dim I As Long
        Dim J As Long
        Dim strType As String

        On Error GoTo err_Renamed
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,获取信息,请稍后...", 0)

        ' Clearing first means a rerun starts from empty lists instead of appending duplicates.
        ComboBox1.Items.Clear()
        ComboBox2.Items.Clear()
        ComboBox3.Items.Clear()
        ComboBox4.Items.Clear()

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox3.Items.Add("<所有>")
        ComboBox4.Items.Add("<所有>")

        ' These four texts are matched literally in the refresh methods, which map them to
        ' BillState 0 to 3, so their spelling must stay identical in both places.
        ComboBox2.Items.Add("登记")
        ComboBox2.Items.Add("提交")
        ComboBox2.Items.Add("完成")
        ComboBox2.Items.Add("取消")

        ComboBox2.Text = "<所有>"

        ' The current chain is added first, in the same number|name form used for every chain
        ' entry. The query below excludes that chain number, so it does not appear twice in the
        ' list.
        strType = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
        ComboBox1.Items.Add(strType)

        ' One UNION query loads three lookup lists. IdTemp keeps the groups in order, and
        ' Basic_Type tells the loop below which combo each row belongs to. The chain list leaves
        ' out the selected chain number.
        sqlstr = "Select 1 As IdTemp,'分店名称' As Basic_Type,Chain_Name As ItemText,Chain_No As ItemNo From dbo.TRF_AppGetChainFromUser('" & SqlQuote(Trim(main_ParamList.m_strUserNo)) & "')"
        sqlstr = sqlstr & " Where Chain_No<>'" & SqlQuote(Trim(main_ParamList.m_strSelChainNo)) & "'"
        sqlstr = sqlstr & " UNION Select 2 As IdTemp,'营业班次' As Basic_Type,Item_Name As ItemText,'' As ItemNo From TR_Basic_Item Where Item_Type='配送营业班次'"
        sqlstr = sqlstr & " UNION SELECT 3 As IdTemp,'项目类型' As Basic_Type,Item_Type as ItemText,'' As ItemNo FROM CGS_Item_Type"
        sqlstr = sqlstr & " Order By IdTemp,Basic_Type,ItemNo,ItemText ASC"

        mds = GetDateSet(sqlstr, True, False)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                ' Rows are routed to a combo by Basic_Type. A row whose type is null or is none of
                ' the three labels falls through the Select Case and is skipped.
                I = mds.Tables(0).Rows.Count
                If (I > 0) Then
                    I = I - 1
                    For J = 0 To I
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Basic_Type")) = False) Then
                            strType = Trim(mds.Tables(0).Rows(J).Item("Basic_Type"))
                        Else
                            strType = ""
                        End If
                        Select Case strType
                            Case "分店名称"
                                If (IsDBNull(mds.Tables(0).Rows(J).Item("ItemNo")) = False) Then
                                    ' A chain entry is built as ItemNo|ItemText. A null name still
                                    ' leaves the trailing bar, so chain 012 with no name becomes
                                    ' 012|.
                                    strType = Trim(mds.Tables(0).Rows(J).Item("ItemNo").ToString)
                                Else
                                    strType = ""
                                End If
                                If (IsDBNull(mds.Tables(0).Rows(J).Item("ItemText")) = False) Then
                                    strType = strType & "|" & Trim(mds.Tables(0).Rows(J).Item("ItemText").ToString)
                                Else
                                    strType = strType & "|"
                                End If
                                ComboBox1.Items.Add(strType)
                            Case "营业班次"
                                If (IsDBNull(mds.Tables(0).Rows(J).Item("ItemText")) = False) Then
                                    strType = Trim(mds.Tables(0).Rows(J).Item("ItemText").ToString)
                                Else
                                    strType = ""
                                End If
                                ' Run names come from TR_Basic_Item rows of one item type; a null
                                ' name is added as an empty entry.
                                ComboBox3.Items.Add(strType)
                            Case "项目类型"
                                If (IsDBNull(mds.Tables(0).Rows(J).Item("ItemText")) = False) Then
                                    strType = Trim(mds.Tables(0).Rows(J).Item("ItemText").ToString)
                                Else
                                    strType = ""
                                End If
                                ComboBox4.Items.Add(strType)
                        End Select
                    Next
                End If
            End If
            ' The dataset's rows are emptied once read, whether or not the table held any.
            mds.Clear()
        End If

        ' The combo is set back to the current chain only while it is enabled; otherwise its text
        ' is not set here. The refresh methods apply whatever text ComboBox1 holds as a chain
        ' filter unless that text is <所有>.
        If (ComboBox1.Enabled = True) Then
            strType = Trim(main_ParamList.m_strSelChainNo) & "|" & Trim(main_ParamList.m_strSelChainName)
            ComboBox1.Text = strType
        End If
        ComboBox3.Text = "<所有>"
        ComboBox4.Text = "<所有>"

        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_Renamed:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '刷新报表
    Private Sub RefreshReportA()
        ' Lists each matching bill line on ListView1 as one row, followed by a totals row. The
        ' filter clauses are built the same way in all three refresh methods, so a change to one
        ' filter has to be made in each. Zero quantities and amounts show as blank cells, while
        ' the totals row shows its sums even when they are zero.
        Dim I As Long = 0
        Dim J As Long
        Dim intLen As Long
        Dim ListLen As Integer = 0
        Dim itmX As ListViewItem
        Dim datUse As Date
        Dim datSend As Date
        Dim dblTemp As Double
        Dim dblGMSCount As Double
        Dim dblSendCount As Double
        Dim dblSendValue As Double
        Dim dblPrice As Double
        Dim strBegTime As String
        Dim strEndTime As String
        Dim strValue As String
        Dim strChainNo As String
        Dim intStatus As Integer
        Dim blnIsNeesMakeSure As Boolean = False

        On Error GoTo err_Renamed
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Remembers the selected row's index so the same position can be selected again after the
        ' list is rebuilt. The index is 0 when nothing is selected.
        If ListView1.SelectedItems.Count > 0 Then
            ListLen = ListView1.SelectedItems(0).Index
        Else
            ListLen = 0
        End If
        dblSendCount = 0
        dblGMSCount = 0
        dblSendValue = 0

        ListView1.Items.Clear()

        ' <所有> means no chain filter. Otherwise the combo text, such as 012|Name, is passed
        ' through GetTypeTopNo, and the result is compared with b.Chain_No.
        strChainNo = Trim(ComboBox1.Text)
        If (strChainNo <> "<所有>") Then
            strChainNo = GetTypeTopNo(strChainNo)
        Else
            strChainNo = ""
        End If

        ' The range runs from the start of DateTime1's day to 23:59:59 of DateTime2's day, and
        ' DateTime2's own time part is ignored. Both ends are written into the SQL as yyyy-MM-dd
        ' strings and compared with CGS_UseDate.
        strBegTime = DateTime1.Value.ToString("yyyy-MM-dd")
        strEndTime = DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59"

        sqlstr = "Select b.Chain_No,b.Chain_Name,a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Type,a.CGS_Count,a.Send_Count,a.Item_Price,(a.Send_Count * a.Item_Price)As SendValue,"
        sqlstr = sqlstr & "b.BillState,b.CGS_UseDate,b.Send_Time,b.Send_Man,b.Bill_No,b.CGS_Runs,a.Remarks"
        sqlstr = sqlstr & " From CGS_Bill_Item a,CGS_Bill_Inform b Where a.Bill_No=b.Bill_No And b.CGS_UseDate>='" & strBegTime & "' And b.CGS_UseDate<='" & strEndTime & "'"
        If (Trim(strChainNo).Length > 0) Then
            sqlstr = sqlstr & " And b.Chain_No='" & SqlQuote(Trim(strChainNo)) & "'"
        End If
        ' Bill-state text maps to codes as 登记 0, 提交 1, 完成 2 and 取消 3. Any other text adds no
        ' clause, so all states are included.
        If (Trim(ComboBox2.Text) <> "<所有>") Then
            Select Case Trim(ComboBox2.Text)
                Case "登记"
                    sqlstr = sqlstr & " And b.BillState=0"
                Case "提交"
                    sqlstr = sqlstr & " And b.BillState=1"
                Case "完成"
                    sqlstr = sqlstr & " And b.BillState=2"
                Case "取消"
                    sqlstr = sqlstr & " And b.BillState=3"
            End Select
        End If
        If (Trim(ComboBox3.Text) <> "<所有>") Then
            sqlstr = sqlstr & " And b.CGS_Runs='" & SqlQuote(Trim(ComboBox3.Text)) & "'"
        End If
        If (Trim(ComboBox4.Text) <> "<所有>") Then
            sqlstr = sqlstr & " And b.Item_Type='" & SqlQuote(Trim(ComboBox4.Text)) & "'"
        End If
        ' The search text matches an exact item number, or a substring of Item_Name or Item_Spell.
        ' The same quoted value is used in all three tests.
        If (Trim(TextBox1.Text) <> "") Then
            sqlstr = sqlstr & " And (a.Item_No='" & SqlQuote(Trim(TextBox1.Text)) & "' Or a.Item_Name Like '%" & SqlQuote(Trim(TextBox1.Text)) & "%' Or a.Item_Spell Like '%" & SqlQuote(Trim(TextBox1.Text)) & "%')"
        End If
        ' Sorting by usage date, then chain, run, type and item number groups the lines of one day
        ' and chain together in the list.
        sqlstr = sqlstr & " Order By b.CGS_UseDate,b.Chain_No,b.CGS_Runs,a.Item_Type,a.Item_No ASC"

        mds = GetDateSet(sqlstr, True, False)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                intLen = mds.Tables(0).Rows.Count
                If (intLen > 0) Then
                    intLen = intLen - 1
                    For J = 0 To intLen
                        I = I + 1
                        itmX = New ListViewItem
                        itmX.Text = Trim(I.ToString)

                        ' The order of the SubItems.Add calls fixes each value's column: 0
                        ' sequence, 1 bill, 2 item number, 3 name, 4 type, 5 unit, 6 requested, 7
                        ' sent, 8 price, 9 amount, 10 state, 11 use date, 12 run, 13 send time, 14
                        ' sender, 15 remarks and 16 chain. A null value adds a single space so
                        ' every row keeps 17 cells.
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Bill_No")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Bill_No")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_No")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_No")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Name")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Name")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Type")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Type")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Unite")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Unite")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("CGS_Count")) = False) Then
                            ' A zero count displays as a blank cell but is still added to the
                            ' running total. A null count adds nothing to the total.
                            dblTemp = CDbl(mds.Tables(0).Rows(J).Item("CGS_Count"))
                            If (dblTemp = 0) Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(dblTemp.ToString))
                            End If
                            dblGMSCount = dblGMSCount + dblTemp
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Send_Count")) = False) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(J).Item("Send_Count"))
                            If (dblTemp = 0) Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(dblTemp.ToString))
                            End If
                            dblSendCount = dblSendCount + dblTemp
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Price")) = False) Then
                            dblPrice = CDbl(mds.Tables(0).Rows(J).Item("Item_Price"))
                            If (dblPrice = 0) Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(dblPrice.ToString))
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("SendValue")) = False) Then
                            ' The amount is rounded to two places for display only, and the
                            ' unrounded value goes into the total. For example, three lines of
                            ' 0.333 each show 0.33, while the totals row shows 1.
                            dblTemp = CDbl(mds.Tables(0).Rows(J).Item("SendValue"))
                            If (dblTemp = 0) Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(Math.Round(dblTemp, 2).ToString))
                            End If
                            dblSendValue = dblSendValue + dblTemp
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' A BillState of 0, or any code other than 1 to 3, is shown as 登记. A null
                        ' state leaves the cell blank.
                        strValue = "登记"
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("BillState")) = False) Then
                            intStatus = CInt(mds.Tables(0).Rows(J).Item("BillState"))
                            Select Case intStatus
                                Case 1
                                    strValue = "提交"
                                Case 2
                                    strValue = "完成"
                                Case 3
                                    strValue = "取消"
                            End Select
                            itmX.SubItems.Add(strValue)
                            If (intStatus > 1) Then
                                blnIsNeesMakeSure = True
                            End If
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("CGS_UseDate")) = False) Then
                            datUse = CDate(mds.Tables(0).Rows(J).Item("CGS_UseDate"))
                            itmX.SubItems.Add(datUse.ToString("yyyy-MM-dd"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("CGS_Runs")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("CGS_Runs")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Send_Time")) = False) Then
                            datSend = CDate(mds.Tables(0).Rows(J).Item("Send_Time"))
                            itmX.SubItems.Add(datSend.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Send_Man")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Send_Man")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Remarks")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Remarks")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If

                        ' The last column shows the chain as number|name. When the name is null
                        ' only the number is shown, with no bar.
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Chain_No")) = False) Then
                            strChainNo = Trim(mds.Tables(0).Rows(J).Item("Chain_No"))
                        Else
                            strChainNo = ""
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Chain_Name")) = False) Then
                            strChainNo = strChainNo & "|" & Trim(mds.Tables(0).Rows(J).Item("Chain_Name"))
                        End If

                        itmX.SubItems.Add(strChainNo)
                        ListView1.Items.Add(itmX)
                    Next
                    '加入合计
                    itmX = New ListViewItem
                    ' The sums go to cells 6 (requested), 7 (sent) and 9 (amount), the same
                    ' positions as in the data rows, and the row has 17 cells like them. It is
                    ' added only when the query returned at least one row.
                    itmX.Text = "合计:"
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(dblGMSCount.ToString))
                    itmX.SubItems.Add(Trim(dblSendCount.ToString))
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(Math.Round(dblSendValue, 2).ToString))
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    ListView1.Items.Add(itmX)
                End If
            End If
            mds.Clear()
        End If
        ' If the rebuilt list is shorter than the saved index, no row is selected.
        If (ListView1.Items.Count > ListLen) Then
            ListView1.Items(ListLen).Selected = True
            ListView1.Items(ListLen).Focused = True
        End If
        ' Reached only when no error was raised, so a failed refresh leaves the flag False and the
        ' tab queries again when next selected.
        m_blnHaveRef(0) = True
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_Renamed:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '刷新报表
    Private Sub RefreshReportB()
        ' Sums CGS_Count, Send_Count and Send_Count*Item_Price per item on ListView2, followed by
        ' a totals row. Because Item_Price is part of the Group By, an item billed at two prices
        ' produces two rows.
        Dim I As Long = 0
        Dim J As Long
        Dim intLen As Long
        Dim ListLen As Integer = 0
        Dim itmX As ListViewItem
        Dim dblGMSCount As Double
        Dim dblSendCount As Double
        Dim dblSendValue As Double
        Dim dblTemp As Double
        Dim dblTemp2 As Double
        Dim dblTemp3 As Double
        Dim strBegTime As String
        Dim strEndTime As String
        Dim strChainNo As String

        On Error GoTo err_Renamed
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selected position is kept across the rebuild in the same way as on the first tab.
        If ListView2.SelectedItems.Count > 0 Then
            ListLen = ListView2.SelectedItems(0).Index
        Else
            ListLen = 0
        End If
        dblSendCount = 0
        dblGMSCount = 0
        dblSendValue = 0

        ListView2.Items.Clear()

        strChainNo = Trim(ComboBox1.Text)
        If (strChainNo <> "<所有>") Then
            strChainNo = GetTypeTopNo(strChainNo)
        Else
            strChainNo = ""
        End If

        strBegTime = DateTime1.Value.ToString("yyyy-MM-dd")
        strEndTime = DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59"

        ' The cells are 0 sequence, 1 number, 2 name, 3 type, 4 unit, 5 requested, 6 sent, 7
        ' average price and 8 amount. The Item_Price column is selected but not displayed; cell 7
        ' is computed from the sums instead.
        sqlstr = "Select a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Price,a.Item_Type,Sum(a.CGS_Count)As SumGMSCount,Sum(a.Send_Count)As SumSendCount,Sum(a.Send_Count * a.Item_Price)As SendValue"
        sqlstr = sqlstr & " From CGS_Bill_Item a,CGS_Bill_Inform b Where a.Bill_No=b.Bill_No And b.CGS_UseDate>='" & strBegTime & "' And b.CGS_UseDate<='" & strEndTime & "'"
        If (Trim(strChainNo).Length > 0) Then
            sqlstr = sqlstr & " And b.Chain_No='" & SqlQuote(Trim(strChainNo)) & "'"
        End If
        If (Trim(ComboBox2.Text) <> "<所有>") Then
            Select Case Trim(ComboBox2.Text)
                Case "登记"
                    sqlstr = sqlstr & " And b.BillState=0"
                Case "提交"
                    sqlstr = sqlstr & " And b.BillState=1"
                Case "完成"
                    sqlstr = sqlstr & " And b.BillState=2"
                Case "取消"
                    sqlstr = sqlstr & " And b.BillState=3"
            End Select
        End If
        If (Trim(ComboBox3.Text) <> "<所有>") Then
            sqlstr = sqlstr & " And b.CGS_Runs='" & SqlQuote(Trim(ComboBox3.Text)) & "'"
        End If
        If (Trim(ComboBox4.Text) <> "<所有>") Then
            sqlstr = sqlstr & " And b.Item_Type='" & SqlQuote(Trim(ComboBox4.Text)) & "'"
        End If
        If (Trim(TextBox1.Text) <> "") Then
            sqlstr = sqlstr & " And (a.Item_No='" & SqlQuote(Trim(TextBox1.Text)) & "' Or a.Item_Name Like '%" & SqlQuote(Trim(TextBox1.Text)) & "%' Or a.Item_Spell Like '%" & SqlQuote(Trim(TextBox1.Text)) & "%')"
        End If
        sqlstr = sqlstr & " Group By a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Price,a.Item_Type"
        sqlstr = sqlstr & " Order By a.Item_Type,a.Item_No ASC"

        mds = GetDateSet(sqlstr, True, False)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                intLen = mds.Tables(0).Rows.Count
                If (intLen > 0) Then
                    intLen = intLen - 1
                    For J = 0 To intLen
                        I = I + 1
                        itmX = New ListViewItem
                        itmX.Text = Trim(I.ToString)
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_No")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_No")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Name")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Name")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Type")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Type")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Unite")) = False) Then
                            itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Unite")))
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("SumGMSCount")) = False) Then
                            dblTemp3 = CDbl(mds.Tables(0).Rows(J).Item("SumGMSCount"))
                            If (dblTemp3 = 0) Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(dblTemp3.ToString))
                            End If
                            dblGMSCount = dblGMSCount + dblTemp3
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ' dblTemp and dblTemp2 are reset for each row, so the average price below
                        ' uses only this row's send count and amount.
                        dblTemp = 0
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("SumSendCount")) = False) Then
                            dblTemp3 = CDbl(mds.Tables(0).Rows(J).Item("SumSendCount"))
                            dblTemp = dblTemp3
                            If (dblTemp3 = 0) Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(dblTemp3.ToString))
                            End If
                            dblSendCount = dblSendCount + dblTemp3
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ' Cell 7 is a placeholder for the average price written below, which keeps
                        ' the amount in cell 8.
                        itmX.SubItems.Add(" ")
                        dblTemp2 = 0
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("SendValue")) = False) Then
                            dblTemp3 = CDbl(mds.Tables(0).Rows(J).Item("SendValue"))
                            dblTemp2 = dblTemp3
                            If (dblTemp3 = 0) Then
                                itmX.SubItems.Add(" ")
                            Else
                                itmX.SubItems.Add(Trim(Math.Round(dblTemp3, 2).ToString))
                            End If
                            dblSendValue = dblSendValue + dblTemp3
                        Else
                            itmX.SubItems.Add(" ")
                        End If
                        ' The average price is the amount divided by the send count, rounded to
                        ' two places. For example, an amount of 150 over 60 units gives 2.50. It
                        ' is skipped when the send count is zero or null, which leaves the blank
                        ' placeholder.
                        If (dblTemp <> 0) Then
                            itmX.SubItems(7).Text = Math.Round(dblTemp2 / dblTemp, 2).ToString("F2")
                        End If

                        ListView2.Items.Add(itmX)
                    Next
                    '加入合计
                    itmX = New ListViewItem
                    ' The totals row fills cell 5 (requested), 6 (sent) and 8 (amount). No average
                    ' price is computed for it, and it has nine cells like the data rows.
                    itmX.Text = "合计:"
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(dblGMSCount.ToString))
                    itmX.SubItems.Add(Trim(dblSendCount.ToString))
                    itmX.SubItems.Add(" ")
                    itmX.SubItems.Add(Trim(Math.Round(dblSendValue, 2).ToString))
                    ListView2.Items.Add(itmX)
                End If
            End If
            mds.Clear()
        End If
        If (ListView2.Items.Count > ListLen) Then
            ListView2.Items(ListLen).Selected = True
            ListView2.Items(ListLen).Focused = True
        End If
        m_blnHaveRef(1) = True
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_Renamed:
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '刷新报表
    Private Sub RefreshReportC()
        ' Builds the per-chain pivot on ListView3. A first query lists the distinct chains that
        ' pass the filters, and RefreshReportStruct turns them into column groups. A second query
        ' with the same filters returns sums per item and chain, ordered by item, which are merged
        ' into one row per item number. RefreshReportSum then fills the row and column totals.
        Dim I As Integer
        Dim J As Long
        Dim K As Integer
        Dim intCol As Integer
        Dim ListLen As Integer = 0
        Dim itmX As New ListViewItem
        Dim dblGMSCount As Double
        Dim dblSendCount As Double
        Dim dblSendValue As Double
        Dim strBegTime As String
        Dim strEndTime As String
        Dim strChainNo As String
        Dim strChainNo2 As String
        Dim strSql As String

        On Error GoTo err_Renamed
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        dblGMSCount = 0
        dblSendCount = 0
        dblSendValue = 0

        strChainNo = Trim(ComboBox1.Text)
        If (strChainNo <> "<所有>") Then
            strChainNo = GetTypeTopNo(strChainNo)
        Else
            strChainNo = ""
        End If

        strBegTime = DateTime1.Value.ToString("yyyy-MM-dd")
        strEndTime = DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59"

        ' This chain query carries the same filters as the data query below. If the two differed,
        ' data rows could name chains that have no columns; GetChainColIndex would then return 0,
        ' and those figures would not be placed.
        strSql = "Select b.Chain_No From CGS_Bill_Item a,CGS_Bill_Inform b Where a.Bill_No=b.Bill_No And b.CGS_UseDate>='" & strBegTime & "' And b.CGS_UseDate<='" & strEndTime & "'"
        If (Trim(strChainNo).Length > 0) Then
            strSql = strSql & " And b.Chain_No='" & SqlQuote(Trim(strChainNo)) & "'"
        End If
        If (Trim(ComboBox2.Text) <> "<所有>") Then
            Select Case Trim(ComboBox2.Text)
                Case "登记"
                    strSql = strSql & " And b.BillState=0"
                Case "提交"
                    strSql = strSql & " And b.BillState=1"
                Case "完成"
                    strSql = strSql & " And b.BillState=2"
                Case "取消"
                    strSql = strSql & " And b.BillState=3"
            End Select
        End If
        If (Trim(ComboBox3.Text) <> "<所有>") Then
            strSql = strSql & " And b.CGS_Runs='" & SqlQuote(Trim(ComboBox3.Text)) & "'"
        End If
        If (Trim(ComboBox4.Text) <> "<所有>") Then
            strSql = strSql & " And b.Item_Type='" & SqlQuote(Trim(ComboBox4.Text)) & "'"
        End If
        If (Trim(TextBox1.Text) <> "") Then
            strSql = strSql & " And (a.Item_No='" & SqlQuote(Trim(TextBox1.Text)) & "' Or a.Item_Name Like '%" & SqlQuote(Trim(TextBox1.Text)) & "%' Or a.Item_Spell Like '%" & SqlQuote(Trim(TextBox1.Text)) & "%')"
        End If
        strSql = strSql & " Group By b.Chain_No Order By b.Chain_No"

        ' This also clears ListView3's items and columns and adds the header label row at index 0,
        ' so data rows start at index 1.
        RefreshReportStruct(strSql)

        sqlstr = "Select a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Type,b.Chain_No,Sum(a.CGS_Count)As SumGMSCount,Sum(a.Send_Count)As SumSendCount,Sum(a.Send_Count * a.Item_Price)As SendValue"
        sqlstr = sqlstr & " From CGS_Bill_Item a,CGS_Bill_Inform b Where a.Bill_No=b.Bill_No And b.CGS_UseDate>='" & strBegTime & "' And b.CGS_UseDate<='" & strEndTime & "'"
        If (Trim(strChainNo).Length > 0) Then
            sqlstr = sqlstr & " And b.Chain_No='" & SqlQuote(Trim(strChainNo)) & "'"
        End If
        If (Trim(ComboBox2.Text) <> "<所有>") Then
            Select Case Trim(ComboBox2.Text)
                Case "登记"
                    sqlstr = sqlstr & " And b.BillState=0"
                Case "提交"
                    sqlstr = sqlstr & " And b.BillState=1"
                Case "完成"
                    sqlstr = sqlstr & " And b.BillState=2"
                Case "取消"
                    sqlstr = sqlstr & " And b.BillState=3"
            End Select
        End If
        If (Trim(ComboBox3.Text) <> "<所有>") Then
            sqlstr = sqlstr & " And b.CGS_Runs='" & SqlQuote(Trim(ComboBox3.Text)) & "'"
        End If
        If (Trim(ComboBox4.Text) <> "<所有>") Then
            sqlstr = sqlstr & " And b.Item_Type='" & SqlQuote(Trim(ComboBox4.Text)) & "'"
        End If
        If (Trim(TextBox1.Text) <> "") Then
            sqlstr = sqlstr & " And (a.Item_No='" & SqlQuote(Trim(TextBox1.Text)) & "' Or a.Item_Name Like '%" & SqlQuote(Trim(TextBox1.Text)) & "%' Or a.Item_Spell Like '%" & SqlQuote(Trim(TextBox1.Text)) & "%')"
        End If
        sqlstr = sqlstr & " Group By a.Item_No,a.Item_Name,a.Item_Unite,a.Item_Type,b.Chain_No"
        ' Ordering by item first keeps every chain row of one item next to the others. The merge
        ' below depends on that, because a new list row starts only when Item_No differs from the
        ' previous row's.
        sqlstr = sqlstr & " Order By a.Item_Type,a.Item_No,b.Chain_No ASC"

        mds = GetDateSet(sqlstr, True, False)
        strChainNo2 = ""
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                ListLen = mds.Tables(0).Rows.Count
                If (ListLen > 0) Then
                    ListLen = ListLen - 1
                    For J = 0 To ListLen
                        If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_No")) = False) Then
                            strChainNo = Trim(mds.Tables(0).Rows(J).Item("Item_No"))
                        Else
                            strChainNo = ""
                        End If
                        ' strChainNo first holds the item number for this comparison and is then
                        ' reused for the row's chain number.
                        If (strChainNo <> strChainNo2) Then
                            strChainNo2 = strChainNo
                            I = I + 1
                            itmX = New ListViewItem
                            itmX.Text = Trim(I.ToString)
                            itmX.SubItems.Add(strChainNo)
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Name")) = False) Then
                                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Name")))
                            Else
                                itmX.SubItems.Add(" ")
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Type")) = False) Then
                                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Type")))
                            Else
                                itmX.SubItems.Add(" ")
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("Item_Unite")) = False) Then
                                itmX.SubItems.Add(Trim(mds.Tables(0).Rows(J).Item("Item_Unite")))
                            Else
                                itmX.SubItems.Add(" ")
                            End If
                            ' Pads the row to one cell per column; five cells already exist, so
                            ' Columns.Count minus five blanks are added. With two chains there are
                            ' 5 + 6 + 3 = 14 columns, and K runs from 6 to 14, adding 9 blanks for
                            ' 14 cells.
                            For K = 6 To ListView3.Columns.Count
                                itmX.SubItems.Add(" ")
                            Next
                            ' This must be False for the per-cell colours that RefreshReportSum
                            ' sets on this row to be shown.
                            itmX.UseItemStyleForSubItems = False
                            ListView3.Items.Add(itmX)

                            If (IsDBNull(mds.Tables(0).Rows(J).Item("Chain_No")) = False) Then
                                strChainNo = Trim(mds.Tables(0).Rows(J).Item("Chain_No"))
                            Else
                                strChainNo = ""
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("SumGMSCount")) = False) Then
                                dblGMSCount = CDbl(mds.Tables(0).Rows(J).Item("SumGMSCount"))
                            Else
                                dblGMSCount = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("SumSendCount")) = False) Then
                                dblSendCount = CDbl(mds.Tables(0).Rows(J).Item("SumSendCount"))
                            Else
                                dblSendCount = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("SendValue")) = False) Then
                                dblSendValue = CDbl(mds.Tables(0).Rows(J).Item("SendValue"))
                            Else
                                dblSendValue = 0
                            End If
                            ' The amount, requested count and sent count go to the chain's three
                            ' adjacent columns, starting at its amount column. A zero value leaves
                            ' its cell blank, and intCol 0 means no column carries that chain's
                            ' tag.
                            intCol = GetChainColIndex(strChainNo)
                            If (intCol > 0) Then
                                If (dblSendValue <> 0) Then
                                    itmX.SubItems(intCol).Text = Trim(Math.Round(dblSendValue, 2).ToString)
                                End If
                                If (dblGMSCount <> 0) Then
                                    itmX.SubItems(intCol + 1).Text = Trim(Math.Round(dblGMSCount, 2).ToString)
                                End If
                                If (dblSendCount <> 0) Then
                                    itmX.SubItems(intCol + 2).Text = Trim(Math.Round(dblSendCount, 2).ToString)
                                End If
                            End If
                        Else
                            ' A further row for the same item fills the next chain's columns on
                            ' the list row created above.
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("Chain_No")) = False) Then
                                strChainNo = Trim(mds.Tables(0).Rows(J).Item("Chain_No"))
                            Else
                                strChainNo = ""
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("SumGMSCount")) = False) Then
                                dblGMSCount = CDbl(mds.Tables(0).Rows(J).Item("SumGMSCount"))
                            Else
                                dblGMSCount = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("SumSendCount")) = False) Then
                                dblSendCount = CDbl(mds.Tables(0).Rows(J).Item("SumSendCount"))
                            Else
                                dblSendCount = 0
                            End If
                            If (IsDBNull(mds.Tables(0).Rows(J).Item("SendValue")) = False) Then
                                dblSendValue = CDbl(mds.Tables(0).Rows(J).Item("SendValue"))
                            Else
                                dblSendValue = 0
                            End If
                            intCol = GetChainColIndex(strChainNo)
                            If (intCol > 0) Then
                                If (dblSendValue <> 0) Then
                                    itmX.SubItems(intCol).Text = Trim(Math.Round(dblSendValue, 2).ToString)
                                End If
                                If (dblGMSCount <> 0) Then
                                    itmX.SubItems(intCol + 1).Text = Trim(Math.Round(dblGMSCount, 2).ToString)
                                End If
                                If (dblSendCount <> 0) Then
                                    itmX.SubItems(intCol + 2).Text = Trim(Math.Round(dblSendCount, 2).ToString)
                                End If
                            End If
                        End If
                    Next
                    '加入合计
                    itmX = New ListViewItem
                    ' The totals row gets one blank for each column plus one, then is coloured as
                    ' a whole. It must be the last item, because RefreshReportSum reads data from
                    ' the rows before it and writes its figures here.
                    itmX.Text = "合计:"
                    For K = 1 To ListView3.Columns.Count
                        itmX.SubItems.Add(" ")
                    Next K
                    itmX.BackColor = System.Drawing.Color.NavajoWhite
                    itmX.UseItemStyleForSubItems = True
                    ListView3.Items.Add(itmX)
                End If
            End If
            mds.Clear()
        End If
        itmX = Nothing
        ' Called even when the data query returned nothing; RefreshReportSum does no work unless
        ' the list holds more than the header row.
        RefreshReportSum()
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
err_Renamed:
        itmX = Nothing
        UcWaiterFor1.CloseWaitFor()
        Err.Clear()
    End Sub

    '得到分店项目的所在Col
    Private Function GetChainColIndex(ByVal p_strChainNo As String) As Integer
        ' Returns the first column from index 5 whose Tag equals the chain number. Each chain's
        ' three columns share that tag, so the match is the amount column, with the counts at +1
        ' and +2. The result is 0 when nothing matches, which callers treat as not found. The
        ' total columns carry an empty Tag, so only an empty chain number can reach them.
        Dim J As Integer
        Dim ListLen As Integer
        On Error GoTo err_Renamed
        GetChainColIndex = 0
        ListLen = ListView3.Columns.Count - 1
        For J = 5 To ListLen
            If (Trim(CStr(ListView3.Columns(J).Tag)) = Trim(p_strChainNo)) Then
                GetChainColIndex = J
                Exit Function
            End If
        Next
        Exit Function

err_Renamed:
        Err.Clear()
    End Function

    '构造报表可能的列
    Private Sub RefreshReportStruct(ByVal p_strSql As String)
        ' Resets ListView3 to five fixed columns, three columns per chain returned by p_strSql,
        ' and three total columns. It adds row 0 as a header row that labels each group 金额, 申请量
        ' and 配送量, and counts the chains into m_intChainCount.
        Dim itmX As ListViewItem
        Dim colX As ColumnHeader
        Dim strChainNo As String
        Dim intLen As Long
        Dim J As Integer
        Dim I As Integer
        On Error GoTo err_Renamed
        ' The count is reset before the query, so a failed or empty query leaves it at 0 and
        ' RefreshReportSum handles only the total columns.
        m_intChainCount = 0
        ListView3.Items.Clear()
        ListView3.Columns.Clear()
        ListView3.Columns.Add("序号", 50, HorizontalAlignment.Left)
        ListView3.Columns.Add("项目编号", 60, HorizontalAlignment.Left)
        ListView3.Columns.Add("项目名称", 120, HorizontalAlignment.Left)
        ListView3.Columns.Add("项目类型", 100, HorizontalAlignment.Left)
        ListView3.Columns.Add("单位", 50, HorizontalAlignment.Left)

        itmX = New ListViewItem
        itmX.Text = "序号"
        itmX.SubItems.Add("项目编号")
        itmX.SubItems.Add("项目名称")
        itmX.SubItems.Add("项目类型")
        itmX.SubItems.Add("单位")

        mds = GetDateSet(p_strSql, True, False)
        If (mds Is Nothing = False) Then
            If (mds.Tables.Count > 0) Then
                intLen = mds.Tables(0).Rows.Count
                If (intLen > 0) Then
                    intLen = intLen - 1
                    For I = 0 To intLen
                        If (IsDBNull(mds.Tables(0).Rows(I).Item("Chain_No")) = False) Then
                            strChainNo = Trim(mds.Tables(0).Rows(I).Item("Chain_No"))
                        Else
                            strChainNo = ""
                        End If
                        ' All three headers of a chain show and carry the chain number in their
                        ' Tag. Only the header row tells the amount and the two counts apart.
                        colX = New ColumnHeader
                        colX.Text = strChainNo
                        colX.Tag = strChainNo
                        colX.TextAlign = HorizontalAlignment.Right
                        colX.Width = 70
                        ListView3.Columns.Add(colX)
                        colX = New ColumnHeader
                        colX.Text = strChainNo
                        colX.Tag = strChainNo
                        colX.TextAlign = HorizontalAlignment.Right
                        colX.Width = 50
                        ListView3.Columns.Add(colX)
                        colX = New ColumnHeader
                        colX.Text = strChainNo
                        colX.Tag = strChainNo
                        colX.TextAlign = HorizontalAlignment.Right
                        colX.Width = 50
                        ListView3.Columns.Add(colX)

                        itmX.SubItems.Add("金额")
                        itmX.SubItems.Add("申请量")
                        itmX.SubItems.Add("配送量")
                        ' Chain I, counted from 0, starts at column I*3+5, so chain 0 uses columns
                        ' 5 to 7 and chain 1 uses 8 to 10. The header row grows by three cells per
                        ' chain, keeping its cells in step with the columns.
                        J = I * 3 + 5
                        itmX.SubItems(J).BackColor = System.Drawing.Color.NavajoWhite
                        itmX.SubItems(J + 1).BackColor = System.Drawing.Color.WhiteSmoke
                        itmX.SubItems(J + 2).BackColor = System.Drawing.Color.WhiteSmoke
                        m_intChainCount = m_intChainCount + 1
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' The total columns carry an empty Tag, so GetChainColIndex finds them only for an empty
        ' chain number.
        colX = New ColumnHeader
        colX.Text = "合计"
        colX.Tag = ""
        colX.TextAlign = HorizontalAlignment.Right
        colX.Width = 70
        ListView3.Columns.Add(colX)

        colX = New ColumnHeader
        colX.Text = "合计"
        colX.Tag = ""
        colX.TextAlign = HorizontalAlignment.Right
        colX.Width = 50
        ListView3.Columns.Add(colX)

        colX = New ColumnHeader
        colX.Text = "合计"
        colX.Tag = ""
        colX.TextAlign = HorizontalAlignment.Right
        colX.Width = 50
        ListView3.Columns.Add(colX)

        itmX.SubItems.Add("金额")
        itmX.SubItems.Add("申请量")
        itmX.SubItems.Add("配送量")
        ' With two chains Columns.Count is 14, so the total group starts at 11, which is the same
        ' as 5+3*2.
        I = ListView3.Columns.Count - 3
        itmX.SubItems(I).BackColor = System.Drawing.Color.NavajoWhite
        itmX.SubItems(I + 1).BackColor = System.Drawing.Color.WhiteSmoke
        itmX.SubItems(I + 2).BackColor = System.Drawing.Color.WhiteSmoke
        ' Needed so the header row shows its per-cell colours instead of the row's single style.
        itmX.UseItemStyleForSubItems = False
        ListView3.Items.Add(itmX)

        itmX = Nothing
        Exit Sub
err_Renamed:
        itmX = Nothing
        Err.Clear()
    End Sub

    '构造报表的合计
    Private Sub RefreshReportSum()
        ' Each array runs from 0 to m_intChainCount+1. Slots 1 to m_intChainCount hold per-chain
        ' column sums and the last slot holds the grand totals, and slot 0 is not used. Figures
        ' are read back from the cell text with Val, so blank cells count as 0.
        Dim dblGMSCount(m_intChainCount + 1) As Double
        Dim dblSendCount(m_intChainCount + 1) As Double
        Dim dblSendValue(m_intChainCount + 1) As Double
        Dim dblTemp As Double
        Dim dblTemp2 As Double
        Dim dblTemp3 As Double
        Dim dblMoveChainCount As Double
        Dim I As Integer
        Dim J As Integer
        Dim K As Integer
        Dim ListLen As Integer

        On Error GoTo err_Renamed

        ListLen = ListView3.Items.Count
        ' Data rows are items 1 to ListLen-2, which skips the header row at 0 and the totals row
        ' at ListLen-1. With any data present, the list holds at least three items.
        If (ListLen > 1) Then
            For K = 1 To m_intChainCount
                dblGMSCount(K) = 0
                dblSendCount(K) = 0
                dblSendValue(K) = 0
            Next
            For I = 1 To ListLen - 2
                dblTemp = 0
                dblTemp2 = 0
                dblTemp3 = 0
                For K = 1 To m_intChainCount
                    ' Chain K's amount cell is (K-1)*3+5, so K=1 gives 5 and K=2 gives 8. The
                    ' requested and sent cells follow at J+1 and J+2.
                    J = (K - 1) * 3 + 5
                    dblMoveChainCount = Val(ListView3.Items(I).SubItems(J).Text)
                    dblSendValue(K) = dblSendValue(K) + dblMoveChainCount
                    dblTemp = dblTemp + dblMoveChainCount

                    ' Colours each chain group of a data row like the header row: the amount cell
                    ' NavajoWhite and the two counts WhiteSmoke.
                    ListView3.Items(I).SubItems(J).BackColor = System.Drawing.Color.NavajoWhite
                    ListView3.Items(I).SubItems(J + 1).BackColor = System.Drawing.Color.WhiteSmoke
                    ListView3.Items(I).SubItems(J + 2).BackColor = System.Drawing.Color.WhiteSmoke

                    J = J + 1
                    dblMoveChainCount = Val(ListView3.Items(I).SubItems(J).Text)
                    dblGMSCount(K) = dblGMSCount(K) + dblMoveChainCount
                    dblTemp2 = dblTemp2 + dblMoveChainCount
                    J = J + 1
                    dblMoveChainCount = Val(ListView3.Items(I).SubItems(J).Text)
                    dblSendCount(K) = dblSendCount(K) + dblMoveChainCount
                    dblTemp3 = dblTemp3 + dblMoveChainCount
                Next K
                ' The row totals go to the last three columns. With 14 columns those are cells 11,
                ' 12 and 13, and a zero total leaves its cell blank.
                J = ListView3.Columns.Count
                ListView3.Items(I).SubItems(J - 3).BackColor = System.Drawing.Color.NavajoWhite
                ListView3.Items(I).SubItems(J - 2).BackColor = System.Drawing.Color.WhiteSmoke
                ListView3.Items(I).SubItems(J - 1).BackColor = System.Drawing.Color.WhiteSmoke
                If (dblTemp <> 0) Then
                    ListView3.Items(I).SubItems(J - 3).Text = Trim(Math.Round(dblTemp, 2).ToString)
                End If
                If (dblTemp2 <> 0) Then
                    ListView3.Items(I).SubItems(J - 2).Text = Trim(Math.Round(dblTemp2, 2).ToString)
                End If
                If (dblTemp3 <> 0) Then
                    ListView3.Items(I).SubItems(J - 1).Text = Trim(Math.Round(dblTemp3, 2).ToString)
                End If
                ' The grand totals accumulate the row totals in the slot after the last chain.
                dblSendValue(m_intChainCount + 1) = dblSendValue(m_intChainCount + 1) + dblTemp
                dblGMSCount(m_intChainCount + 1) = dblGMSCount(m_intChainCount + 1) + dblTemp2
                dblSendCount(m_intChainCount + 1) = dblSendCount(m_intChainCount + 1) + dblTemp3
            Next
            ' K = m_intChainCount+1 maps through the same formula onto the total columns; with two
            ' chains, K=3 gives 5+6=11. All figures are written into the last item, the totals
            ' row.
            For K = 1 To m_intChainCount + 1
                J = (K - 1) * 3 + 5
                If (dblSendValue(K) <> 0) Then
                    ListView3.Items(ListLen - 1).SubItems(J).Text = Trim(Math.Round(dblSendValue(K), 2).ToString)
                End If
                If (dblGMSCount(K) <> 0) Then
                    ListView3.Items(ListLen - 1).SubItems(J + 1).Text = Trim(Math.Round(dblGMSCount(K), 2).ToString)
                End If
                If (dblSendCount(K) <> 0) Then
                    ListView3.Items(ListLen - 1).SubItems(J + 2).Text = Trim(Math.Round(dblSendCount(K), 2).ToString)
                End If
            Next K
        End If
        Exit Sub
err_Renamed:
        ' Unlike the other handlers in this form, this one shows the error text in a message box
        ' before clearing it.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo err_Renamed
        ' Marks all tabs as stale but refreshes only the selected one. The others query again when
        ' they are next selected.
        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                RefreshReportA()
            Case 1
                RefreshReportB()
            Case 2
                RefreshReportC()
        End Select
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo err_Renamed
        ' Ignores tab changes raised during Load and refreshes only a tab whose flag is False.
        ' Only RefreshReportA and RefreshReportB set their flag to True, so the third tab runs its
        ' queries each time it is selected.
        If (m_blnIsFristRef = True) Then Exit Sub
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                If (m_blnHaveRef(0) = False) Then
                    RefreshReportA()
                End If
            Case 1
                If (m_blnHaveRef(1) = False) Then
                    RefreshReportB()
                End If
            Case 2
                If (m_blnHaveRef(2) = False) Then
                    RefreshReportC()
                End If
        End Select
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Dim objFrmParamSet As frmListViewPrintSet
        On Error GoTo err_Renamed

        ' Hands the current tab's list view to frmListViewPrintSet, together with the tab text as
        ' title and a subtitle. The subtitle holds the date range, the operator name and the
        ' current time.
        objFrmParamSet = New frmListViewPrintSet

        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                objFrmParamSet.m_objListView = ListView1
            Case 1
                objFrmParamSet.m_objListView = ListView2
            Case 2
                objFrmParamSet.m_objListView = ListView3
        End Select

        objFrmParamSet.m_strReportTitle = SuperTabControl1.SelectedTab.Text
        With objFrmParamSet
            .m_strReportSubTitle = "营业日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & " 至 " & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ",操作员:" & Trim(main_ParamList.m_strUserName) & ",打印时间:" & Now
        End With
        objFrmParamSet.ShowDialog()
        objFrmParamSet.Dispose()
        ' If the dialog saved a configuration, that list view's header clickability is read again,
        ' just as ReSetListViewOrder does at load.
        If (objFrmParamSet.m_blnSaveConfitFlag = True) Then
            If (ReadReportConfigSub(objFrmParamSet.m_objListView) = True) Then
                objFrmParamSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objFrmParamSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        objFrmParamSet = Nothing
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    '------得到付款方式的列号
    Private Function GetPayTypeIndex(ByVal p_strPayType As String) As Integer
        ' Searches ListView1's header texts from column 1, skipping the sequence column, for an
        ' exact match after trimming both sides. It returns the first matching index, or -1 when
        ' none matches or an error occurs.
        Dim I As Integer
        Dim ListLen As Integer

        On Error GoTo err_Renamed

        GetPayTypeIndex = -1

        p_strPayType = Trim(p_strPayType)
        ListLen = ListView1.Columns.Count

        For I = 1 To ListLen - 1
            If (Trim(ListView1.Columns(I).Text) = p_strPayType) Then
                GetPayTypeIndex = I
                Exit Function
            End If
        Next

        Exit Function
err_Renamed:
        Err.Clear()
    End Function
End Class
