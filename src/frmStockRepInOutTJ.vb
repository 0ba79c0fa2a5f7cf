' Shows a stock in/out report for a chosen time range, warehouse, item type and search text, in
' two tabs: one row per item on the first and one row per item type on the second. Load sets the
' default range from the server date and the night check time, fills the two filter combo boxes,
' and fills the first tab. Both refresh methods send the same filters to the
' TR_GetReportStockInOut query and work out each row's closing balance as opening plus in minus
' out, with a total row at the end. Tab tags record which tab is already filled, so a tab is
' reloaded only when its tag is empty. The m_blnIsFristRefresh flag keeps tab-change and
' combo-change handlers idle until Load has finished.
Imports DevComponents.DotNetBar
Public Class frmStockRepInOutTJ
    ''' <summary>
    ''' Stays True while Load runs. SelectedTabChanged and the combo handler return at once while it
    ''' is True. If any step in Load fails, Load jumps past the line that clears it, and the flag
    ''' stays True.
    ''' </summary>
    Dim m_blnIsFristRefresh As Boolean = True
    Dim m_datServerTime As Date '数据库服务器当前时间

    Private Sub frmStockRepInOutTJ_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo Err_Lab

        '设置日期初值
        m_datServerTime = GetServerDate()
        ' Joins the server's date with the time of day from the night check setting. Example:
        ' server time day D 15:20 and night check 04:00:00 give day D 04:00:00. This start can be
        ' later than the current time when Load runs before the night check time.
        Dim m_dat As DateTime = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        DateTime1.Value = m_dat
        ' The end defaults to 23.9999 hours after the start, which is 86399.64 seconds, just under
        ' one day. With a night check time of 04:00:00 on day D, the end becomes day D+1 03:59:59.
        ' The query uses these times, so the range covers one day starting at the night check time.
        DateTime2.Value = m_dat.AddHours(23.9999)

        ' An empty search box adds no WHERE clause, so every item returned by the report function
        ' is listed.
        TextBox1.Text = "" '默认查询内容(可以记入配置文件中)

        ' InitBasicItem must run first. It sets both combo boxes to "<所有>", which
        ' RefreshStockBill1 turns into empty warehouse and type filters.
        Call InitBasicItem()            '显示基本项目
        Call RefreshStockBill1()        '显示单据(按项目统计)
        ' Tag "1" marks the first tab as filled. The empty tag on the second tab makes its first
        ' selection load it.
        Me.TabControl1.Tabs(0).Tag = "1"
        Me.TabControl1.Tabs(1).Tag = ""
    

        ' Header style is applied after the first fill. From the next line on, tab switches and
        ' combo changes are handled.
        Call ReSetListViewOrder()       '设置排序格式
        Me.m_blnIsFristRefresh = False
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A list's headers become clickable only when ReadReportConfigSub returns True for that list.
    ''' Clickable headers raise the ColumnClick handlers below, which sort the list.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        '设置排序格式
        If (ReadReportConfigSub(Me.ListView1)) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If (ReadReportConfigSub(Me.ListView2)) Then
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    ''' <summary>
    ''' Hands the clicked column index to ListViewSetOrder. Any error is cleared, so a failed sort
    ''' leaves the list as it was, with no message.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo Err_Lab
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub
    Private Sub ListView2_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo Err_Lab
        ListViewSetOrder(Me.ListView2, e.Column)
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches the tab control to the form's right and bottom edges and keeps the filter group
    ''' box as wide as the tab control.
    ''' </summary>
    Private Sub frmStockRepInOutTJ_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo Err_Lab
        Me.TabControl1.Width = Me.ClientSize.Width - Me.TabControl1.Left
        Me.TabControl1.Height = Me.ClientSize.Height - Me.TabControl1.Top
        Me.GroupBox1.Width = Me.TabControl1.Width
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo Err_Lab
        ' The group box fills the panel with 2 pixels left free at the bottom. The list view is 4
        ' pixels narrower and 10 pixels shorter than the group box, so it stays inside the box's
        ' frame.
        Me.GroupBoxA1.Width = Me.TabControlPanel1.ClientSize.Width - Me.GroupBoxA1.Left
        Me.GroupBoxA1.Height = Me.TabControlPanel1.ClientSize.Height - Me.GroupBoxA1.Top - 2
        Me.ListView1.Width = Me.GroupBoxA1.Width - 4
        Me.ListView1.Height = Me.GroupBoxA1.Height - 10
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub
    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo Err_Lab
        ' Same layout as the first panel, applied to the second tab's group box and list view.
        Me.GroupBoxB1.Width = Me.TabControlPanel2.ClientSize.Width - Me.GroupBoxB1.Left
        Me.GroupBoxB1.Height = Me.TabControlPanel2.ClientSize.Height - Me.GroupBoxB1.Top - 2
        Me.ListView2.Width = Me.GroupBoxB1.Width - 4
        Me.ListView2.Height = Me.GroupBoxB1.Height - 10
        Exit Sub
Err_Lab:
        Err.Clear()

    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo Err_Lab
        ' Tab changes raised while Load is still running are ignored. The first tab is filled
        ' directly by Load.
        If (Me.m_blnIsFristRefresh) Then Exit Sub
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                ' An empty tag means the tab has no data for the current filters. The refresh
                ' methods never set the tags. After Button1 clears both tags, each later switch to
                ' a tab reloads it.
                If (Me.TabControl1.Tabs(0).Tag = "") Then
                    Call RefreshStockBill1()
                End If
            Case 1
                If (Me.TabControl1.Tabs(1).Tag = "") Then
                    Call RefreshStockBill2()
                End If
        End Select
        Exit Sub
Err_Lab:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Fills both filter combo boxes from a single UNION query. MRID 1 rows are warehouse names,
    ''' for ComboBox1. MRID 2 rows are item types, for ComboBox2. Rows with any other MRID, or with
    ''' a null name, are skipped.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo Err_Lab
        Dim Counti As Integer
        Dim Countj As Integer

        Dim mint_MRID As Integer '标识符

        ' "<所有>" goes in first so it stays at the top of each list. Both refresh methods treat it
        ' as no filter.
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")

        '显示保存库区
        sqlstr = "SELECT 1 AS MRID,Item_Name FROM TR_Basic_Item WHERE Item_Type='仓库名称' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        '显示商品类型
        sqlstr = sqlstr & " UNION SELECT 2 AS MRID,Item_Type AS Item_Name FROM TR_Item_Type WHERE SysFlag=0 AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"

        ' Sorting by MRID first returns all warehouse names before all item types, each group in
        ' name order. Entries shared by the current chain number and by an empty chain number
        ' appear only once, because UNION removes duplicate rows.
        sqlstr = sqlstr & " ORDER BY MRID,Item_Name ASC"
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                Countj = mds.Tables(0).Rows.Count
                If Countj > 0 Then
                    For Counti = 0 To (Countj - 1)
                        If (Not IsDBNull(mds.Tables(0).Rows(Counti)("MRID"))) Then
                            mint_MRID = CInt(mds.Tables(0).Rows(Counti)("MRID"))
                        Else
                            mint_MRID = 0
                        End If
                        If (mint_MRID = 1) Then '库区
                            If (Not IsDBNull(mds.Tables(0).Rows(Counti)("Item_Name"))) Then
                                Me.ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(Counti)("Item_Name"))))
                            End If
                        ElseIf (mint_MRID = 2) Then '进销存类型
                            If (Not IsDBNull(mds.Tables(0).Rows(Counti)("Item_Name"))) Then
                                Me.ComboBox2.Items.Add(Trim(CStr(mds.Tables(0).Rows(Counti)("Item_Name"))))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Sets the shown text to "<所有>". While Load runs, any change event this raises is ignored
        ' because the first-refresh flag is still set.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the per-item tab. It reads the filters from the controls, builds one query on
    ''' TR_GetReportStockInOut that groups by item, and adds one row per item with opening, in, out
    ''' and closing count and value. A total row follows. On failure the error text is shown in a
    ''' message box.
    ''' </summary>
    Private Sub RefreshStockBill1()
        '显示质量/数量
        On Error GoTo Err_Lab

        Dim m_SumCount As Double
        Dim m_SumValue As Double
        Dim m_SumCount_RK As Double
        Dim m_SumValue_RK As Double
        Dim m_SumCount_CK As Double
        Dim m_SumValue_CK As Double
        Dim m_SumCount_SUM As Double
        Dim m_SumValue_SUM As Double

        Dim m_Sum_Count_SUM As Double
        Dim m_Sum_Value_SUM As Double

        Dim m_Count As Double
        Dim m_Value As Double

        ' Remembers the selected row's index so the same position is selected again after the list
        ' is rebuilt. With nothing selected it falls back to the first row.
        Dim SelectedIndex As Integer = 0 '显示焦点条目
        If (Me.ListView1.SelectedItems.Count > 0) Then
            SelectedIndex = Me.ListView1.SelectedItems(0).Index '主要用于确定刷新时原ListView1显示的滚动条的位置
        End If

        Me.ListView1.Items.Clear()

        Dim ListItem As ListViewItem
        Dim long_i As Long
        Dim long_j As Long
        Dim m_str_Type As String
        Dim m_str_Area As String

        m_str_Area = Trim(Me.ComboBox1.Text)
        m_str_Type = Trim(Me.ComboBox2.Text)

        ' The "<所有>" choice becomes an empty string, which is sent to the report function as ''
        ' for that argument.
        If (m_str_Area = "<所有>") Then
            m_str_Area = ""
        End If

        If (m_str_Type = "<所有>") Then
            m_str_Type = ""
        End If

        ' The A, B and C columns from the function are summed per item: A is the opening stock, B
        ' the stock received and C the stock issued in the range. Each is kept as both count and
        ' value.
        sqlstr = "Select Item_No,Item_Name,Item_Type,Item_Unite,Sum(SumCountA)As SumCountSA,Sum(SumValueA)As SumValueSA,"
        sqlstr = sqlstr & "Sum(SumCountB)As SumCountSB,Sum(SumValueB)As SumValueSB,Sum(SumCountC)As SumCountSC,Sum(SumValueC)As SumValueSC"

        ' Both pickers reach the query with their date and time of day, so the range matches
        ' the times shown in the pickers. The printed subtitle shows those times too.
        sqlstr = sqlstr & " From dbo.TR_GetReportStockInOut('" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Arguments to the function, in order: start, end, warehouse, item type, current chain
        ' number. An empty filter is passed as ''. Single quotes in each value are doubled so they
        ' stay inside the SQL string literal.
        If (m_str_Area.Length > 0) Then
            sqlstr = sqlstr & ",'" & Replace(m_str_Area, "'", "''") & "'"
        Else
            sqlstr = sqlstr & ",''"
        End If

        If (m_str_Type.Length > 0) Then
            sqlstr = sqlstr & ",'" & Replace(m_str_Type, "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        Else
            sqlstr = sqlstr & ",'','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        End If


        ' One search term is matched three ways: exactly against Item_No, and as a substring of
        ' Item_Name or Item_Spell. Item_Spell is only used for filtering and is not selected.
        If (Trim(Me.TextBox1.Text).Length > 0) Then
            '按名称
            sqlstr = sqlstr & " WHERE (Item_No='" & Replace(Trim(Me.TextBox1.Text), "'", "''")
            sqlstr = sqlstr & "' Or Item_Name Like '%" & Replace(Trim(Me.TextBox1.Text), "'", "''")
            sqlstr = sqlstr & "%' Or Item_Spell Like '%" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "%')"
        End If

        sqlstr = sqlstr & " Group By Item_No,Item_Name,Item_Type,Item_Unite"
        sqlstr = sqlstr & " Order By Item_Type,Item_No ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                long_j = mds.Tables(0).Rows.Count
                If long_j > 0 Then
                    ' long_j now holds the last row index for the loop. The total row adds 1 back
                    ' to show the row count.
                    long_j = long_j - 1
                    For long_i = 0 To long_j
                        ListItem = New ListViewItem()

                        '***项目编号
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("Item_No"))) Then
                            ListItem.Text = CStr(mds.Tables(0).Rows(long_i)("Item_No"))
                        Else
                            ' A single-space placeholder is used so every row keeps the same
                            ' column positions. The color indexes further down depend on those
                            ' positions.
                            ListItem.Text = " "
                        End If
                        '***项目名称
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("Item_Name"))) Then
                            ListItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(long_i)("Item_Name"))))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        '***项目类型
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("Item_Type"))) Then
                            m_str_Type = Trim(CStr(mds.Tables(0).Rows(long_i)("Item_Type")))
                        Else
                            m_str_Type = " "
                        End If
                        ListItem.SubItems.Add(m_str_Type)
                        '***单位
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("Item_Unite"))) Then
                            ListItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(long_i)("Item_Unite"))))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        '***期初数量
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumCountSA"))) Then
                            ' The opening count starts this row's running closing balance.
                            ' In-counts are added to it and out-counts subtracted from it below.
                            m_Count = CDbl(mds.Tables(0).Rows(long_i)("SumCountSA"))
                            m_SumCount = m_SumCount + m_Count
                            m_SumCount_SUM = m_Count
                            ListItem.SubItems.Add(m_Count.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        '***期初金额
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumValueSA"))) Then
                            m_Value = mds.Tables(0).Rows(long_i)("SumValueSA")
                            m_SumValue = m_SumValue + m_Value
                            m_SumValue_SUM = m_Value
                            ListItem.SubItems.Add(m_Value.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If


                        '***本期入库数
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumCountSB"))) Then
                            ' Stock received increases both the in-count total and this row's
                            ' closing balance.
                            m_Count = CDbl(mds.Tables(0).Rows(long_i)("SumCountSB"))
                            m_SumCount_RK = m_SumCount_RK + m_Count
                            m_SumCount_SUM = m_SumCount_SUM + m_Count
                            ListItem.SubItems.Add(m_Count.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        '***本期入库额
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumValueSB"))) Then
                            m_Value = mds.Tables(0).Rows(long_i)("SumValueSB")
                            m_SumValue_RK = m_SumValue_RK + m_Value
                            m_SumValue_SUM = m_SumValue_SUM + m_Value
                            ListItem.SubItems.Add(m_Value.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        '***本期出库数
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumCountSC"))) Then
                            ' Stock issued is subtracted from the row balance. Example: opening
                            ' 10, in 5, out 3 gives a closing count of 12.00.
                            m_Count = CDbl(mds.Tables(0).Rows(long_i)("SumCountSC"))
                            m_SumCount_CK = m_SumCount_CK + m_Count
                            m_SumCount_SUM = m_SumCount_SUM - m_Count
                            ListItem.SubItems.Add(m_Count.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        '***本期出库额
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumValueSC"))) Then
                            m_Value = mds.Tables(0).Rows(long_i)("SumValueSC")
                            m_SumValue_CK = m_SumValue_CK + m_Value
                            m_SumValue_SUM = m_SumValue_SUM - m_Value
                            ListItem.SubItems.Add(m_Value.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If


                        '***本期结存数
                        ListItem.SubItems.Add(m_SumCount_SUM.ToString("F2"))

                        '***本期结存额
                        ListItem.SubItems.Add(m_SumValue_SUM.ToString("F2"))

                        ' The total row's closing figures are the sums of the per-row balances.
                        ' Every other total sums its column directly.
                        m_Sum_Count_SUM = m_Sum_Count_SUM + m_SumCount_SUM
                        m_Sum_Value_SUM = m_Sum_Value_SUM + m_SumValue_SUM

                        ' Columns 5, 7, 9 and 11 are the four value columns (opening, in, out and
                        ' closing value). Per-column colors only show because
                        ' UseItemStyleForSubItems is set to False next.
                        ListItem.SubItems(5).BackColor = Color.Linen
                        ListItem.SubItems(7).BackColor = Color.Linen
                        ListItem.SubItems(9).BackColor = Color.Linen
                        ListItem.SubItems(11).BackColor = Color.Linen
                        ListItem.UseItemStyleForSubItems = False
                        Me.ListView1.Items.Add(ListItem)
                    Next
                    '合计
                    ListItem = New ListViewItem()
                    ' The total row is added only when the query returned at least one row. Its
                    ' second column shows the item count, for example "12 条" for twelve rows.
                    ListItem.Text = "合计:"
                    ListItem.SubItems.Add(Trim((long_j + 1).ToString) & " 条")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")

                    ListItem.SubItems.Add(m_SumCount.ToString("F2"))
                    ListItem.SubItems.Add(m_SumValue.ToString("F2"))

                    ListItem.SubItems.Add(m_SumCount_RK.ToString("F2"))
                    ListItem.SubItems.Add(m_SumValue_RK.ToString("F2"))

                    ListItem.SubItems.Add(m_SumCount_CK.ToString("F2"))
                    ListItem.SubItems.Add(m_SumValue_CK.ToString("F2"))

                    ListItem.SubItems.Add(m_Sum_Count_SUM.ToString("F2"))
                    ListItem.SubItems.Add(m_Sum_Value_SUM.ToString("F2"))

                    ' The total row shades all its columns at once through the row style instead
                    ' of per column.
                    ListItem.BackColor = Color.Linen
                    ListItem.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(ListItem)
                End If
            End If
            mds.Clear()
        End If
        ' The index counts the total row too. It is reselected only if the rebuilt list still has
        ' that many rows, so a shorter result leaves nothing selected.
        If (Me.ListView1.Items.Count > SelectedIndex) Then
            Me.ListView1.Items(SelectedIndex).Selected = True
        End If
        Exit Sub
Err_Lab:
        ' Unlike the other handlers, a failure here is reported in a message box before the error
        ' is cleared.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills the per-type tab. It uses the same filters and report function as RefreshStockBill1,
    ''' but groups by Item_Type only. The closing balance per type is worked out the same way, and
    ''' the total row follows.
    ''' </summary>
    Private Sub RefreshStockBill2()
        '显示质量/数量
        On Error GoTo Err_Lab

        Dim m_SumCount As Double
        Dim m_SumValue As Double
        Dim m_SumCount_RK As Double
        Dim m_SumValue_RK As Double
        Dim m_SumCount_CK As Double
        Dim m_SumValue_CK As Double
        Dim m_SumCount_SUM As Double
        Dim m_SumValue_SUM As Double

        Dim m_Sum_Count_SUM As Double
        Dim m_Sum_Value_SUM As Double

        Dim m_Count As Double
        Dim m_Value As Double

        Dim SelectedIndex As Integer = 0 '显示焦点条目
        If (Me.ListView2.SelectedItems.Count > 0) Then
            SelectedIndex = Me.ListView2.SelectedItems(0).Index '主要用于确定刷新时原ListView2显示的滚动条的位置
        End If

        Me.ListView2.Items.Clear()

        Dim ListItem As ListViewItem
        Dim long_i As Long
        Dim long_j As Long
        Dim m_str_Area As String

        m_str_Area = Trim(Me.ComboBox1.Text)
        Dim m_str_Type As String = Trim(Me.ComboBox2.Text)

        If (m_str_Area = "<所有>") Then
            m_str_Area = ""
        End If

        If (m_str_Type = "<所有>") Then
            m_str_Type = ""
        End If


        ' With no item number, name or unit columns, the layout is type, opening count/value, in
        ' count/value, out count/value, closing count/value.
        sqlstr = "Select Item_Type,Sum(SumCountA)As SumCountSA,Sum(SumValueA)As SumValueSA,"
        sqlstr = sqlstr & "Sum(SumCountB)As SumCountSB,Sum(SumValueB)As SumValueSB,Sum(SumCountC)As SumCountSC,Sum(SumValueC)As SumValueSC"

        sqlstr = sqlstr & " From dbo.TR_GetReportStockInOut('" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If (m_str_Area.Length > 0) Then
            sqlstr = sqlstr & ",'" & Replace(m_str_Area, "'", "''") & "'"
        Else
            sqlstr = sqlstr & ",''"
        End If

        If (m_str_Type.Length > 0) Then
            sqlstr = sqlstr & ",'" & Replace(m_str_Type, "'", "''") & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        Else
            sqlstr = sqlstr & ",'','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        End If


        ' The search term still filters individual items inside the function's result before
        ' grouping. Each type total then covers only matching items.
        If (Trim(Me.TextBox1.Text).Length > 0) Then
            '按名称
            sqlstr = sqlstr & " WHERE (Item_No='" & Replace(Trim(Me.TextBox1.Text), "'", "''")
            sqlstr = sqlstr & "' Or Item_Name Like '%" & Replace(Trim(Me.TextBox1.Text), "'", "''")
            sqlstr = sqlstr & "%' Or Item_Spell Like '%" & Replace(Trim(Me.TextBox1.Text), "'", "''") & "%')"
        End If

        sqlstr = sqlstr & " Group By Item_Type"
        sqlstr = sqlstr & " Order By Item_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                long_j = mds.Tables(0).Rows.Count
                If long_j > 0 Then
                    long_j = long_j - 1
                    For long_i = 0 To long_j
                        ListItem = New ListViewItem()

                        '***项目类型
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("Item_Type"))) Then
                            ListItem.Text = CStr(mds.Tables(0).Rows(long_i)("Item_Type"))
                        Else
                            ListItem.Text = " "
                        End If

                        '***期初数量
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumCountSA"))) Then
                            m_Count = CDbl(mds.Tables(0).Rows(long_i)("SumCountSA"))
                            m_SumCount = m_SumCount + m_Count
                            m_SumCount_SUM = m_Count
                            ListItem.SubItems.Add(m_Count.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        '***期初金额
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumValueSA"))) Then
                            m_Value = mds.Tables(0).Rows(long_i)("SumValueSA")
                            m_SumValue = m_SumValue + m_Value
                            m_SumValue_SUM = m_Value
                            ListItem.SubItems.Add(m_Value.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If


                        '***本期入库数
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumCountSB"))) Then
                            m_Count = CDbl(mds.Tables(0).Rows(long_i)("SumCountSB"))
                            m_SumCount_RK = m_SumCount_RK + m_Count
                            m_SumCount_SUM = m_SumCount_SUM + m_Count
                            ListItem.SubItems.Add(m_Count.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        '***本期入库额
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumValueSB"))) Then
                            m_Value = mds.Tables(0).Rows(long_i)("SumValueSB")
                            m_SumValue_RK = m_SumValue_RK + m_Value
                            m_SumValue_SUM = m_SumValue_SUM + m_Value
                            ListItem.SubItems.Add(m_Value.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        '***本期出库数
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumCountSC"))) Then
                            m_Count = CDbl(mds.Tables(0).Rows(long_i)("SumCountSC"))
                            m_SumCount_CK = m_SumCount_CK + m_Count
                            m_SumCount_SUM = m_SumCount_SUM - m_Count
                            ListItem.SubItems.Add(m_Count.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If
                        '***本期出库额
                        If (Not IsDBNull(mds.Tables(0).Rows(long_i)("SumValueSC"))) Then
                            m_Value = mds.Tables(0).Rows(long_i)("SumValueSC")
                            m_SumValue_CK = m_SumValue_CK + m_Value
                            m_SumValue_SUM = m_SumValue_SUM - m_Value
                            ListItem.SubItems.Add(m_Value.ToString("F2"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If


                        '***本期结存数
                        ListItem.SubItems.Add(m_SumCount_SUM.ToString("F2"))

                        '***本期结存额
                        ListItem.SubItems.Add(m_SumValue_SUM.ToString("F2"))

                        m_Sum_Count_SUM = m_Sum_Count_SUM + m_SumCount_SUM
                        m_Sum_Value_SUM = m_Sum_Value_SUM + m_SumValue_SUM

                        ' Columns 2, 4, 6 and 8 hold the four value columns in this narrower
                        ' layout.
                        ListItem.SubItems(2).BackColor = Color.Linen
                        ListItem.SubItems(4).BackColor = Color.Linen
                        ListItem.SubItems(6).BackColor = Color.Linen
                        ListItem.SubItems(8).BackColor = Color.Linen
                        ListItem.UseItemStyleForSubItems = False
                        Me.ListView2.Items.Add(ListItem)
                    Next
                    '合计
                    ListItem = New ListViewItem()
                    ' With no name column here, the row count goes into the first column's text,
                    ' for example "合计:5 条".
                    ListItem.Text = "合计:" & Trim((long_j + 1).ToString) & " 条"

                    ListItem.SubItems.Add(m_SumCount.ToString("F2"))
                    ListItem.SubItems.Add(m_SumValue.ToString("F2"))

                    ListItem.SubItems.Add(m_SumCount_RK.ToString("F2"))
                    ListItem.SubItems.Add(m_SumValue_RK.ToString("F2"))

                    ListItem.SubItems.Add(m_SumCount_CK.ToString("F2"))
                    ListItem.SubItems.Add(m_SumValue_CK.ToString("F2"))

                    ListItem.SubItems.Add(m_Sum_Count_SUM.ToString("F2"))
                    ListItem.SubItems.Add(m_Sum_Value_SUM.ToString("F2"))

                    ListItem.BackColor = Color.Linen
                    ListItem.UseItemStyleForSubItems = True
                    Me.ListView2.Items.Add(ListItem)
                End If
            End If
            mds.Clear()
        End If
        If (Me.ListView2.Items.Count > SelectedIndex) Then
            Me.ListView2.Items(SelectedIndex).Selected = True
        End If
        Exit Sub
Err_Lab:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "提示")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Clearing both tags makes the new filters apply to both tabs. Only the visible tab is
    ''' reloaded now. The other one reloads when it is next selected.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Lab
        Me.TabControl1.Tabs(0).Tag = ""
        Me.TabControl1.Tabs(1).Tag = ""
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                If (Me.TabControl1.Tabs(0).Tag = "") Then
                    Call RefreshStockBill1()
                End If
            Case 1
                If (Me.TabControl1.Tabs(1).Tag = "") Then
                    Call RefreshStockBill2()
                End If
        End Select   '显示单据
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close() '关闭
    End Sub

    ''' <summary>
    ''' Sends the list view of the visible tab to the print settings dialog, with the tab caption as
    ''' title and the current filters as subtitle.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        '打印功能
        On Error GoTo Err_Lab
        Dim frmLvInform As frmListViewPrintSet = New frmListViewPrintSet()
        With frmLvInform

            ' The subtitle records the filters exactly as shown on screen, including the "<所有>"
            ' text and the picker times.
            .m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 仓库:" & Trim(Me.ComboBox1.Text) & ",类型:" & Trim(Me.ComboBox2.Text) & ", 查找:" & Trim(Me.TextBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now()

            ' Any tab index other than 0 or 1 leaves before the dialog is shown.
            Select Case Me.TabControl1.SelectedTabIndex
                Case 0
                    frmLvInform.m_objListView = Me.ListView1
                    frmLvInform.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                Case 1
                    frmLvInform.m_objListView = Me.ListView2
                    frmLvInform.m_strReportTitle = Me.TabControl1.SelectedTab.Text
                Case Else
                    Exit Sub
            End Select

            ' Modal call: the code below runs only after the dialog closes.
            frmLvInform.ShowDialog()

            ' When the dialog reports a saved configuration, ReadReportConfigSub is read again for
            ' that list, so its header click state matches the new settings, as in
            ' ReSetListViewOrder.
            If (frmLvInform.m_blnSaveConfitFlag = True) Then
                '设置排序格式
                If (ReadReportConfigSub(frmLvInform.m_objListView) = True) Then
                    frmLvInform.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    frmLvInform.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If
            frmLvInform.Dispose()
        End With
        frmLvInform = Nothing
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Handles both combo boxes. A new choice does not reload the data. It only moves focus to the
    ''' search box, where Enter runs the query.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo Err_Lab
        If (Me.m_blnIsFristRefresh = True) Then
            Exit Sub
        Else
            Me.TextBox1.Focus()
        End If
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        '捕获按键
        If (e.KeyCode = Keys.Enter) Then
            ' Enter runs the same path as the query button: both tab tags are cleared and the
            ' visible tab is reloaded.
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo Err_Lab
        ' When m_blnReportFindLongDay is False, a start earlier than m_datReportServerDay is moved
        ' onto that day, keeping the chosen time of day. Example: picking day D-3 09:00 with a
        ' limit day of D gives day D 09:00. Setting the value raises this event again, and the new
        ' value is then checked the same way.
        If (main_ParamList.m_blnReportFindLongDay = False) Then
            If (Me.DateTime1.Value < main_ParamList.m_datReportServerDay) Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
                Exit Sub
            End If
        End If
        Exit Sub
Err_Lab:
        Err.Clear()
    End Sub
End Class
