''' <summary>
''' Shows a date-ranged list of agreement-customer account entries for the current chain, taken from
''' the debt list joined with customer records and filtered by customer type, salesperson,
''' department and free search text. Load reads the server time to set the default range, applies
''' the saved report configuration, fills the filter combos through InitCustomType and then calls
''' RefreshRoomChangeList. The Refresh button and Enter in the search box run the same query again.
''' RefreshRoomChangeList writes type headers, customer subtotals, detail rows and a grand total
''' into ListView1, with every row kind using the same column positions. ButtonX6 and a double-click
''' read a detail row's columns and tags to open its bill, and Button2 passes the list to the print
''' settings form; the shared mds and sqlstr are reused by both queries.
''' </summary>
Public Class frmCustomRepReceiveYLB
    ''' <summary>
    ''' Server time read once at load; it seeds the default date range and is also printed as the
    ''' print time in Button2, so printouts show the load moment rather than the moment of printing.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmCustomRepReceiveYLB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Escape is routed through the close button's handler, so keyboard and button closing
        ' follow the same path.
        If e.KeyCode = Keys.Escape Then                                 '判断当输入为ESC时
            Call Button3_Click(sender, e)
        End If
    End Sub

    Private Sub frmCustomRepReceiveYLB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error during load is cleared without a message, and the remaining load steps are
        ' skipped, so the form can open with empty filters or an empty list.
        On Error GoTo PROC_ERR

        ' The date comes from the server rather than the local clock, so the default range follows
        ' the server's day.
        m_datServerTime = GetServerDate()

        DateTime1.Value = m_datServerTime.Date
        ' 23.9999 hours is 23 h 59 min 59.64 s, so the default range covers the whole server day
        ' from 00:00:00 to about 23:59:59.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)

        '读取配置信息, 如果有排序则设置为Clickable
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' The combos must be filled before the first refresh, because the refresh compares their
        ' text with the "all" placeholders; with empty text a type filter of '' would be added and
        ' nothing would match.
        InitCustomType()

        Call RefreshRoomChangeList()

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo PROC_ERR

        Call ListViewSetOrder(ListView1, e.Column)

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches the two group boxes to the client area and keeps the list inside the lower box
    ''' with a fixed inset.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo PROC_ERR

        ' GroupBox1 reaches the right edge, and GroupBox2 takes the same width and all height
        ' below its top; the list is 4 px narrower and 10 px shorter than its box.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub frmCustomRepReceiveYLB_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Rebuilds the three filter combos from one query and then resets each to its placeholder; on
    ''' a failed or empty query only the placeholders (and the fixed department entry) remain.
    ''' </summary>
    Private Sub InitCustomType()
        On Error GoTo PROC_ERR

        Dim intLoop As Integer
        Dim curRow As Integer
        Dim strCustomType As String, strSaleMan As String

        ComboBox1.Items.Clear()
        ' Each combo's first entry is a placeholder whose exact text RefreshRoomChangeList treats
        ' as "no filter", so these strings must stay identical in both methods.
        ComboBox1.Items.Add("<所有类型>")

        ComboBoxS1.Items.Clear()
        ComboBoxS1.Items.Add("<所有>")

        ComboBox2.Items.Clear()
        ComboBox2.Items.Add("<所有部门>")
        ' A fixed department entry; ButtonX6 treats detail rows with this department as room
        ' bills.
        ComboBox2.Items.Add("客房")

        ' Basic items of the current chain or with a blank chain are included, limited to the
        ' agreement-type and salesperson item types.
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='') AND (Item_Type='协议类型' OR Item_Type='营销员')"
        ' Department names are relabelled with a synthetic item type so that one result set
        ' carries all three lists; the ORDER BY sorts by type and then name, so each combo is
        ' filled in name order.
        sqlstr = sqlstr & " UNION SELECT 'MY部门' AS Item_Type,DepartName AS Item_Name FROM TCP_Depart_Inform WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"
        ' mds is shared with RefreshRoomChangeList, so the old contents are cleared before it is
        ' replaced.
        If mds IsNot Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                curRow = mds.Tables(0).Rows.Count
                If curRow > 0 Then
                    For intLoop = 0 To curRow - 1
                        If IsDBNull(mds.Tables(0).Rows(intLoop)("Item_Name")) = False Then
                            strCustomType = Trim(mds.Tables(0).Rows(intLoop)("Item_Name"))
                        Else
                            strCustomType = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(intLoop)("Item_Type")) = False Then
                            strSaleMan = Trim(mds.Tables(0).Rows(intLoop)("Item_Type"))
                        Else
                            strSaleMan = ""
                        End If

                        ' Rows are routed by item type: salespeople go to ComboBoxS1, the
                        ' synthetic department type to ComboBox2, and every other type, the
                        ' agreement types, to ComboBox1.
                        If strSaleMan = "营销员" Then
                            ComboBoxS1.Items.Add(strCustomType)
                        ElseIf strSaleMan = "MY部门" Then
                            ComboBox2.Items.Add(strCustomType)
                        Else
                            ComboBox1.Items.Add(strCustomType)
                        End If
                    Next intLoop
                End If
            End If
            mds.Clear()
        End If

        ' Setting the text puts each combo back on its placeholder, so a later refresh starts
        ' unfiltered.
        ComboBoxS1.Text = "<所有>"
        ComboBox1.Text = "<所有类型>"
        ComboBox2.Text = "<所有部门>"

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs the report query and builds a grouped list: a type header row, per-customer subtotal
    ''' rows, detail rows and a final grand total. Header and subtotal rows are added as
    ''' placeholders first and filled in once their group ends.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo PROC_ERR
        Dim curRow As Integer, intLoop As Integer
        Dim objListItem As ListViewItem
        Dim datHourTime As Date, curValue As Double

        ' Three levels of running sums: Day holds the current customer's subtotal, the plain total
        ' holds the current type and Grand holds everything. CurCustomListNo and
        ' CurDayCustomListNo are the indexes of the pending customer row and type row.
        Dim db_TotalScorevalue As Double = 0.0, db_TotalPayforvalue As Double = 0.0
        Dim db_DayTotalScorevalue As Double = 0.0, db_DayTotalPayforvalue As Double = 0.0
        Dim db_GrandTotalScorevalue As Double = 0.0, db_GrandTotalPayforvalue As Double = 0.0
        Dim CurCustomListNo As Integer = 0, CurDayCustomListNo As Integer = 0
        Dim CurSelectedIndex As Integer = 0

        ' strText, strCustomNo, strSaleMan and strLinkTelNo hold the previous group's customer
        ' number, name, salesperson and type; strLinkMan, strCustomName, strCurSaleMan and
        ' strCustomType hold the same fields for the current row.
        Dim strSearch As String, strText As String, strCustomNo As String
        Dim strLinkMan As String, strLinkTelNo As String               '在此保存联系人和电话
        Dim strCustomType As String, strCustomName As String
        Dim strSaleMan As String, strCurSaleMan As String

        ' The selection is remembered by its position, not by its record, so after a refresh the
        ' same row index is selected again even if different data now sits there.
        If ListView1.SelectedItems.Count > 0 Then
            CurSelectedIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' The wait indicator is hidden again on both the normal and the error exit.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' The debt entries are joined to their customer through CustomListNo = ListNo and limited
        ' to customers of the current chain.
        sqlstr = "SELECT b.CustomNo,b.CustomName,b.CustomType,a.ListNo,a.TradeTime,a.DepartName,a.TradeMan,a.OrderNo,a.ScoreValue,a.PayForValue,a.ConsumeListNo,a.HangState,a.ManName,a.Remarks,b.AgreeSaler,a.AppTypeID"
        sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo And b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        ' Both ends of the range are inclusive and are sent as formatted date-time strings.
        sqlstr = sqlstr & " And a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        ' Single quotes are doubled so that the search text stays inside the SQL literal.
        strSearch = Replace(Trim(TextBox1.Text), "'", "''")
        If Len(strSearch) > 0 Then
            ' An order number matches when it ends with the text, customer number, contact and
            ' phone must match exactly, and name or spell match anywhere.
            sqlstr = sqlstr & " And (a.OrderNo LIKE '%" & strSearch & "' OR b.CustomNo='" & strSearch & "' OR b.CustomName LIKE '%" & strSearch & "%' OR b.CustomSpell LIKE '%" & strSearch & "%' OR b.LinkMan='" & strSearch & "' OR b.LinkTelNo='" & strSearch & "')"
        End If

        If Trim(ComboBox1.Text) <> "<所有类型>" Then
            sqlstr = sqlstr & " AND b.CustomType='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If

        If Trim(ComboBoxS1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And b.AgreeSaler='" & Replace(Trim(ComboBoxS1.Text), "'", "''") & "'"
        End If

        ' The "all departments" placeholder adds no condition; any other text filters on the
        ' entry's department.
        If Trim(ComboBox2.Text) = "<所有部门>" Then

        Else
            sqlstr = sqlstr & " AND a.DepartName='" & Replace(Trim(ComboBox2.Text), "'", "''") & "'"
        End If

        ' The grouping below depends on this order: all rows of one type and, inside it, of one
        ' customer must be contiguous, or the same customer would get several subtotal blocks.
        sqlstr = sqlstr & " Order By b.CustomType,b.CustomNo,a.TradeTime ASC"

        If mds IsNot Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                curRow = mds.Tables(0).Rows.Count
                If curRow > 0 Then
                    ' curRow becomes the last row index and is used as the loop bound.
                    curRow -= 1
                    ' Placeholder for the first type header at index 0; its label and totals are
                    ' written when the type ends.
                    objListItem = New System.Windows.Forms.ListViewItem()
                    objListItem.Text = "类型"
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.Font = Label5.Font
                    ListView1.Items.Add(objListItem)
                    CurDayCustomListNo = 0

                    ' Placeholder for the first customer's subtotal at index 1.
                    objListItem = New System.Windows.Forms.ListViewItem()
                    objListItem.Text = "  姓名"
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.Font = Label5.Font
                    ListView1.Items.Add(objListItem)
                    CurCustomListNo = 1

                    ' The previous-group values are seeded from row 0, so the first row does not
                    ' trigger a group break.
                    strText = "" : strCustomNo = "" : strCustomName = "" : strSaleMan = ""
                    strLinkMan = "" : strLinkTelNo = "" : strCustomType = "" : strCurSaleMan = ""
                    If IsDBNull(mds.Tables(0).Rows(0)("CustomType")) = False Then
                        strLinkTelNo = Trim(mds.Tables(0).Rows(0)("CustomType"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0)("CustomNo")) = False Then
                        strText = Trim(mds.Tables(0).Rows(0)("CustomNo"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("CustomName")) = False Then
                        strCustomNo = Trim(mds.Tables(0).Rows(0)("CustomName"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0)("AgreeSaler")) = False Then
                        strSaleMan = Trim(mds.Tables(0).Rows(0)("AgreeSaler"))
                    End If
                    '----------------------
                    For intLoop = 0 To curRow
                        ' Missing values become empty strings, so rows with null customer numbers
                        ' group together under an empty key.
                        If IsDBNull(mds.Tables(0).Rows(intLoop)("CustomType")) = False Then
                            strCustomType = Trim(mds.Tables(0).Rows(intLoop)("CustomType"))
                        Else
                            strCustomType = ""
                        End If

                        If IsDBNull(mds.Tables(0).Rows(intLoop)("CustomNo")) = False Then
                            strLinkMan = Trim(mds.Tables(0).Rows(intLoop)("CustomNo"))
                        Else
                            strLinkMan = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop)("CustomName")) = False Then
                            strCustomName = Trim(mds.Tables(0).Rows(intLoop)("CustomName"))
                        Else
                            strCustomName = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(intLoop)("AgreeSaler")) = False Then
                            strCurSaleMan = Trim(mds.Tables(0).Rows(intLoop)("AgreeSaler"))
                        Else
                            strCurSaleMan = ""
                        End If
                        ' A change of customer number closes the previous customer. Example: rows
                        ' A1/T1 10, A1/T1 5, A2/T1 7, B1/T2 3 give row 1 a subtotal of 15 when A2
                        ' arrives, then row 4 a subtotal of 7 when B1 arrives, and the type total
                        ' 22 is written into row 0.
                        If strLinkMan <> strText Then
                            '小计行
                            ListView1.Items(CurCustomListNo).Text = "  " & strCustomNo
                            ' On subtotal rows column 4 carries the label, columns 5 and 6 the
                            ' rounded score and payment sums, and column 7 the account number and
                            ' salesperson.
                            ListView1.Items(CurCustomListNo).SubItems(4).Text = "小计："
                            ListView1.Items(CurCustomListNo).SubItems(5).Text = Trim(Math.Round(db_DayTotalScorevalue, 2).ToString)
                            ListView1.Items(CurCustomListNo).SubItems(6).Text = Trim(Math.Round(db_DayTotalPayforvalue, 2).ToString)
                            ListView1.Items(CurCustomListNo).SubItems(7).Text = "账号：" & strText & "  营销:" & strSaleMan
                            db_DayTotalScorevalue = 0.0
                            db_DayTotalPayforvalue = 0.0
                            strText = strLinkMan : strCustomNo = strCustomName
                            strSaleMan = strCurSaleMan
                            ' In the same type only a new customer placeholder is needed; it uses
                            ' the same initial label as a type header but is tracked as the
                            ' customer subtotal row.
                            If strCustomType = strLinkTelNo Then '相同类型
                                objListItem = New System.Windows.Forms.ListViewItem()
                                objListItem.Text = "类型"
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.Font = Label5.Font
                                ListView1.Items.Add(objListItem)
                                CurCustomListNo = ListView1.Items.Count - 1
                            Else
                                '合计行
                                ListView1.Items(CurDayCustomListNo).Text = "类型：" & strLinkTelNo
                                ' When the type changes, the pending type header gets its label
                                ' and totals, and a new type header and a customer placeholder are
                                ' appended before the detail row.
                                ListView1.Items(CurDayCustomListNo).SubItems(4).Text = "合计："
                                ListView1.Items(CurDayCustomListNo).SubItems(5).Text = Trim(Math.Round(db_TotalScorevalue, 2).ToString)
                                ListView1.Items(CurDayCustomListNo).SubItems(6).Text = Trim(Math.Round(db_TotalPayforvalue, 2).ToString)
                                db_TotalScorevalue = 0.0
                                db_TotalPayforvalue = 0.0
                                strLinkTelNo = strCustomType

                                objListItem = New System.Windows.Forms.ListViewItem()
                                objListItem.Text = "类型"
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.Font = Label5.Font
                                ListView1.Items.Add(objListItem)
                                CurDayCustomListNo = ListView1.Items.Count - 1

                                objListItem = New System.Windows.Forms.ListViewItem()
                                objListItem.Text = "  姓名"
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.SubItems.Add(" ")
                                objListItem.Font = Label5.Font
                                ListView1.Items.Add(objListItem)
                                CurCustomListNo = ListView1.Items.Count - 1
                            End If
                        End If
                        ' Detail columns are: time, department, trade person, settled state, order
                        ' number, score, payment, remarks and operator name; ButtonX6 depends on
                        ' positions 1, 4 and 5.
                        objListItem = New System.Windows.Forms.ListViewItem()
                        If IsDBNull(mds.Tables(0).Rows(intLoop)("TradeTime")) = False Then
                            datHourTime = mds.Tables(0).Rows(intLoop)("TradeTime")
                            objListItem.Text = "   " & datHourTime.ToString("yyyy-MM-dd HH:mm")
                        Else
                            objListItem.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(intLoop)("DepartName")) = False Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(intLoop)("DepartName"))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(intLoop)("TradeMan")) = False Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(intLoop)("TradeMan"))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        ' Only a HangState above zero counts as settled; null, zero or negative
                        ' show as unsettled.
                        strSearch = "未清"
                        If IsDBNull(mds.Tables(0).Rows(intLoop)("HangState")) = False Then
                            If mds.Tables(0).Rows(intLoop)("HangState") > 0 Then
                                strSearch = "已清"
                            End If
                        End If
                        objListItem.SubItems.Add(strSearch)

                        If IsDBNull(mds.Tables(0).Rows(intLoop)("OrderNo")) = False Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(intLoop)("OrderNo"))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        ' Zero amounts are shown blank and do not change any sum; a non-zero
                        ' amount is added to all three levels at once.
                        If IsDBNull(mds.Tables(0).Rows(intLoop)("ScoreValue")) = False Then
                            curValue = mds.Tables(0).Rows(intLoop)("ScoreValue")
                            If curValue <> 0 Then
                                objListItem.SubItems.Add(Trim(curValue.ToString))
                                db_DayTotalScorevalue = db_DayTotalScorevalue + curValue
                                db_TotalScorevalue = db_TotalScorevalue + curValue
                                db_GrandTotalScorevalue = db_GrandTotalScorevalue + curValue
                            Else
                                objListItem.SubItems.Add(" ")
                            End If
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(intLoop)("PayForValue")) = False Then
                            curValue = mds.Tables(0).Rows(intLoop)("PayForValue")
                            If curValue <> 0 Then
                                objListItem.SubItems.Add(Trim(curValue.ToString))
                                db_DayTotalPayforvalue = db_DayTotalPayforvalue + curValue
                                db_TotalPayforvalue = db_TotalPayforvalue + curValue
                                db_GrandTotalPayforvalue = db_GrandTotalPayforvalue + curValue
                            Else
                                objListItem.SubItems.Add(" ")
                            End If
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(intLoop)("Remarks")) = False Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(intLoop)("Remarks"))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(intLoop)("ManName")) = False Then
                            objListItem.SubItems.Add(mds.Tables(0).Rows(intLoop)("ManName"))
                        Else
                            objListItem.SubItems.Add(" ")
                        End If

                        ' The item tag holds the entry's ListNo; a null value becomes an empty
                        ' string through ToString.
                        objListItem.Tag = Trim(mds.Tables(0).Rows(intLoop)("ListNo").ToString)

                        '增加客户姓名的标记,类型标记--
                        If IsDBNull(mds.Tables(0).Rows(intLoop)("AppTypeID")) = False Then
                            ' The AppTypeID is stored on the score subitem's tag, with "0" when it
                            ' is null, and ButtonX6 reads it when opening the bill list.
                            objListItem.SubItems(5).Tag = Trim(mds.Tables(0).Rows(intLoop)("AppTypeID").ToString)
                        Else
                            objListItem.SubItems(5).Tag = "0"
                        End If

                        ListView1.Items.Add(objListItem)
                    Next intLoop

                    ' The loop closes a group only when the next one begins, so the last customer
                    ' and the last type are filled in here.
                    ListView1.Items(CurCustomListNo).Text = "  " & strCustomNo
                    ListView1.Items(CurCustomListNo).SubItems(4).Text = "小计："
                    ListView1.Items(CurCustomListNo).SubItems(5).Text = Trim(Math.Round(db_DayTotalScorevalue, 2).ToString)
                    ListView1.Items(CurCustomListNo).SubItems(6).Text = Trim(Math.Round(db_DayTotalPayforvalue, 2).ToString)
                    ListView1.Items(CurCustomListNo).SubItems(7).Text = "账号：" & strText & "  营销:" & strSaleMan

                    ListView1.Items(CurDayCustomListNo).Text = "类型：" & strLinkTelNo
                    ListView1.Items(CurDayCustomListNo).SubItems(4).Text = "合计："
                    ListView1.Items(CurDayCustomListNo).SubItems(5).Text = Trim(Math.Round(db_TotalScorevalue, 2).ToString)
                    ListView1.Items(CurDayCustomListNo).SubItems(6).Text = Trim(Math.Round(db_TotalPayforvalue, 2).ToString)

                    ' The grand total row uses the same columns as the subtotals, score in 5 and
                    ' payment in 6.
                    objListItem = New System.Windows.Forms.ListViewItem()
                    objListItem.Text = "总计:"
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(Trim(Math.Round(db_GrandTotalScorevalue, 2).ToString))
                    objListItem.SubItems.Add(Trim(Math.Round(db_GrandTotalPayforvalue, 2).ToString))
                    objListItem.SubItems.Add(" ")
                    objListItem.SubItems.Add(" ")
                    objListItem.Font = Label5.Font
                    ListView1.Items.Add(objListItem)
                End If
            End If
            mds.Clear()
        End If

        ' If the new list is shorter than the remembered index, nothing is selected.
        If ListView1.Items.Count > CurSelectedIndex Then
            ListView1.Items(CurSelectedIndex).Selected = True
        End If

        UcWaiterFor1.Visible = False

        Exit Sub
PROC_ERR:
        ' On failure the list can stay partly built; the wait indicator is hidden and the error
        ' text is shown.
        UcWaiterFor1.Visible = False
        MessageBox.Show("刷新数据失败:" & Err.Description, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    ''' <summary>
    ''' Opens the print settings form on the current list and re-reads the report configuration if
    ''' that form saved one.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo PROC_ERR

        Dim objPrintForm As New frmListViewPrintSet

        objPrintForm.m_objListView = ListView1
        objPrintForm.m_strReportTitle = Me.Text
        ' The subtitle shows the query range, the load-time server clock and the current user's
        ' name.
        objPrintForm.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        ' ShowDialog blocks until the print form closes, so the flag checked afterwards reflects
        ' what was done there.
        objPrintForm.ShowDialog()

        '在退出时任何条件下均取得此数值

        If objPrintForm.m_blnSaveConfitFlag = True Then
            '读取配置信息, 如果有排序则设置为Clickable
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        ' The form is disposed here because a dialog shown with ShowDialog is not disposed when it
        ' closes.
        objPrintForm.Dispose()
        objPrintForm = Nothing

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Unless long-range reports are allowed, a start earlier than the report server day is moved
    ''' to that day with the chosen time of day kept.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo PROC_ERR

        If main_ParamList.m_blnReportFindLongDay = False AndAlso DateTime1.Value < main_ParamList.m_datReportServerDay Then
            ' The string is converted to a date on assignment; this raises ValueChanged again, and
            ' that call stops because the value is no longer earlier.
            DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
        End If

        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Enter in the search box refreshes only while the Refresh button is enabled.
    ''' </summary>
    Private Sub TextBox1_KeyDown1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the bill behind the selected detail row: room entries through ShowOrderConsume and all
    ''' others through the consume bill item list.
    ''' </summary>
    Private Sub ButtonX6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX6.Click
        On Error GoTo PROC_ERR


        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            Dim strOrderNo As String
            ' Column 4 holds the order number on detail rows but a short label on summary rows, so
            ' the length check of more than 10 characters skips subtotal, total and header rows
            ' (the subtotal label is 3 characters), and also any order number of 10 characters or
            ' less.
            strOrderNo = Trim(ListView1.SelectedItems(0).SubItems(4).Text())
            If strOrderNo.Length > 10 Then
                Dim blnAgreeBill = False
                ' Only the fixed room department entry marks a room bill; every other department
                ' opens the item list.
                If Trim(ListView1.SelectedItems(0).SubItems(1).Text) = "客房" Then
                    blnAgreeBill = True
                End If
                If blnAgreeBill = True Then
                    '客房的挂账----------------------------------------------------------
                    Call ShowOrderConsume(strOrderNo, "0", False, False, Nothing, False)
                Else
                    'IP的消费,协议的消费
                    Dim objConsumeBillItemListForm As New frmConsumeBillItemList

                    objConsumeBillItemListForm.m_intBillType = 0  '消费账单
                    objConsumeBillItemListForm.m_strOrderNo = strOrderNo   '单号
                    objConsumeBillItemListForm.m_strRemarks = "协议客户账目明细" '备注
                    ' The tag set during refresh is converted to a number; rows with no AppTypeID
                    ' carry "0".
                    objConsumeBillItemListForm.m_intAppTypeID = main_ParamList.StringToLong(ListView1.SelectedItems(0).SubItems(5).Tag) '应用类型ID

                    objConsumeBillItemListForm.ShowDialog()

                    objConsumeBillItemListForm.Dispose()
                    objConsumeBillItemListForm = Nothing
                End If
            End If
        End If
        Exit Sub
PROC_ERR:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' A double-click does the same as the detail button, including skipping summary rows.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ButtonX6_Click(sender, e)
    End Sub
End Class
