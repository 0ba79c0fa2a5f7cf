' Builds a per-item stock summary. For each item it shows the opening balance before the start
' date, the stock in and stock out within the chosen range, and the closing balance with its
' average unit price, followed by a totals row. On load the form reads the server date and sets a
' default range, applies the saved column configuration, fills the warehouse and type filters and
' then runs the report. The query button and Enter in the search box rerun RefreshStockReport.
' Both queries share the module-level sqlstr and mds. Most handlers clear errors silently, so a
' failed step just stops that handler.
Option Strict Off
Option Explicit On
Public Class frmStockRepSumAll
    ''' <summary>
    ''' Server date read once at load. It seeds the default date range and is also the "printed"
    ''' timestamp in the print subtitle, so that timestamp shows when the form opened, not when
    ''' printing happens.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmStockRepSumAll_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Any error here is cleared silently, and the steps after the failing one are skipped. For
        ' example, if GetServerDate fails, the combos are not filled and the report is not run.
        On Error GoTo ErrorHandler

        TextBox1.Text = ""
        m_datServerTime = mdlPublic.GetServerDate()
        ' The start is midnight of the day before the server date. Assigning it raises
        ' DateTime1_ValueChanged, which may move it forward when long-range queries are off.
        DateTime1.Value = m_datServerTime.Date.AddDays(-1)
        ' 0.9999 h is 3599.64 s, so the end is 23:59:59.64 on the server date. The query formats
        ' it with whole seconds as 23:59:59.
        DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)

        ' A True result means a saved column layout was applied. Only then are headers made
        ' clickable, which enables sorting through ListView1_ColumnClick.
        If mdlIniFile.ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' The combos must be filled and set to the "<所有>" sentinel before the report runs, because
        ' RefreshStockReport reads their Text as filters.
        InitBasicItem()
        RefreshStockReport()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler
        Call ListViewSetOrder(ListView1, e.Column)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ReSizeForm()
        On Error GoTo ErrorHandler
        ' GroupBox1 stretches to the right edge of the client area. GroupBox2 takes the same width
        ' and fills the remaining height, and the list view is inset by 4 and 10 pixels inside it.
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmStockRepSumAll_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    Private Sub InitBasicItem()
        On Error GoTo ErrorHandler
        Dim intLoop As Integer
        Dim intCount As Integer
        Dim strItemType As String

        ' The sentinel comes first in each combo. RefreshStockReport treats this text, or an empty
        ' text, as "no filter".
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")

        ' One round trip serves both combos. The first SELECT gives warehouse names tagged 仓库名称,
        ' and the second relabels item types under a literal tag so the loop can tell them apart.
        ' Rows for the current chain or with an empty chain number are included. Ordering by tag,
        ' then name, keeps each combo alphabetical.
        sqlstr = "SELECT Item_Type,Item_Name FROM TR_Basic_Item WHERE Item_Type='仓库名称' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " UNION SELECT '类型' AS Item_Type,Item_Type AS Item_Name FROM TR_Item_Type WHERE SysFlag=0 AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Type,Item_Name ASC"

        ' mds is shared module state, so it is emptied before the new result replaces it.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    For intLoop = 0 To intCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Item_Type")) Then
                            strItemType = Trim(mds.Tables(0).Rows(intLoop).Item("Item_Type"))
                        Else
                            strItemType = ""
                        End If
                        ' Rows tagged 仓库名称 go to the warehouse combo. Every other row, meaning the
                        ' relabelled type rows, goes to the type combo. Null names are skipped.
                        If strItemType = "仓库名称" Then
                            If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Item_Name")) Then
                                Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Item_Name")))
                            End If
                        Else
                            If Not IsDBNull(mds.Tables(0).Rows(intLoop).Item("Item_Name")) Then
                                Me.ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub RefreshStockReport()
        On Error GoTo ErrorHandler

        ' The wait indicator is closed on both the normal path and the error path.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Dim dblCountIn As Double
        Dim dblCountOut As Double
        Dim dblValueIn As Double
        Dim dblValueOut As Double
        Dim dblSumCount As Double
        Dim dblSumValue As Double
        Dim dblSFCount As Double
        Dim dblSFValue As Double
        Dim dblStockPrice As Double

        ' Remembers the selected row index so the same position can be reselected after the list
        ' is rebuilt. If nothing was selected, index 0 is used, so the first row ends up selected.
        Dim intCountIndex As Integer = 0
        If ListView1.SelectedItems.Count > 0 Then
            intCountIndex = ListView1.SelectedItems.Item(0).Index
        End If
        Dim dblSumSFCount As Double = 0
        Dim dblSumSFValue As Double = 0
        Dim dblSumCountIn As Double = 0
        Dim dblSumCountOut As Double = 0
        Dim dblSumValueIn As Double = 0
        Dim dblSumValueOut As Double = 0
        Dim dblSumSCount As Double = 0
        Dim dblSumSValue As Double = 0
        ListView1.Items.Clear()

        Dim objItem As System.Windows.Forms.ListViewItem
        Dim lngCount As Long
        Dim lngLoop As Long
        Dim strItemType As String
        Dim strStockName As String = Trim(Me.ComboBox1.Text)
        Dim strSortType As String = Trim(Me.ComboBox2.Text)

        ' The outer query sums the two branches of the inner UNION per item. The first branch
        ' gives only opening net amounts and the second gives only period in and out amounts, each
        ' padding the other columns with 0. Example: an item with 10 in and 3 out before the
        ' start, then 5 in and 2 out during the range, yields SFSumCount 7, SSumCountIn 5 and
        ' SSumCountOut 2. UNION removes duplicates only when both branch rows are identical, which
        ' needs all six amounts to be zero, so the sums are unaffected.
        sqlstr = "Select nt1.Item_No,nt1.Item_Name,nt1.Item_Unite,nt1.Item_Type,Sum(nt1.FSumCount) As SFSumCount,Sum(nt1.FSumValue) As SFSumValue,"
        sqlstr = sqlstr & "Sum(nt1.SumCountIn) As SSumCountIn,Sum(nt1.SumValueIn) As SSumValueIn,Sum(nt1.SumCountOut) As SSumCountOut,Sum(nt1.SumValueOut) As SSumValueOut From"
        sqlstr = sqlstr & " (Select b.Item_No,b.Item_Name,b.Item_Unite,b.Item_Type,Sum(b.Item_CountIn-b.Item_CountOut) As FSumCount,Sum(b.Item_ValueIn-b.Item_ValueOut) As FSumValue,"
        sqlstr = sqlstr & "0 As SumCountIn,0 As SumValueIn,0 As SumCountOut,0 As SumValueOut From TR_Stock_Bill a,TR_Stock_Bill_Item b "
        ' Only bills with CheckFlag = 1 for the current chain count. The same warehouse, type and
        ' search filters are repeated in the second branch so both halves cover the same items.
        sqlstr = sqlstr & " WHERE(a.Bill_No = b.Bill_No And a.CheckFlag =1) And a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Strictly earlier than the start, so a bill stamped exactly at DateTime1 counts in the
        ' period, not in the opening balance.
        sqlstr = sqlstr & " And a.TradeTime<'" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' Single quotes in filter text are doubled so the value stays inside its SQL string
        ' literal.
        If strStockName <> "" And strStockName <> "<所有>" Then
            sqlstr = sqlstr & " And a.StockName='" & Replace(Trim(strStockName), "'", "''") & "'"
        End If

        If strSortType <> "" And strSortType <> "<所有>" Then
            sqlstr = sqlstr & " And b.Item_Type='" & Replace(Trim(strSortType), "'", "''") & "'"
        End If

        If Trim(TextBox1.Text) <> "" Then
            ' Search text matches either an exact item number or a substring of the item name or
            ' of Item_Spell.
            sqlstr = sqlstr & " And (b.Item_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or b.Item_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or b.Item_Spell Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%')"
        End If

        sqlstr = sqlstr & " Group By b.Item_No,b.Item_Name,b.Item_Unite,b.Item_Type"

        sqlstr = sqlstr & " UNION Select b.Item_No,b.Item_Name,b.Item_Unite,b.Item_Type,0 As FSumCount,0 As FSumValue,Sum(b.Item_CountIn)As SumCountIn,Sum(b.Item_ValueIn)As SumValueIn,"
        sqlstr = sqlstr & "Sum(b.Item_CountOut)As SumCountOut,Sum(b.Item_ValueOut)As SumValueOut From TR_Stock_Bill a,TR_Stock_Bill_Item b "
        sqlstr = sqlstr & " WHERE(a.Bill_No = b.Bill_No And a.CheckFlag =1) And a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " And a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd  HH:mm:ss") & "'"
        ' Both ends of the period are inclusive.
        sqlstr = sqlstr & " And a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd  HH:mm:ss") & "'"
        If strStockName <> "" And strStockName <> "<所有>" Then
            sqlstr = sqlstr & " And a.StockName='" & Replace(Trim(strStockName), "'", "''") & "'"
        End If

        If strSortType <> "" And strSortType <> "<所有>" Then
            sqlstr = sqlstr & " And b.Item_Type='" & Replace(Trim(strSortType), "'", "''") & "'"
        End If

        If Trim(TextBox1.Text) <> "" Then
            sqlstr = sqlstr & " And (b.Item_No='" & Replace(Trim(TextBox1.Text), "'", "''") & "' Or b.Item_Name Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%' Or b.Item_Spell Like '%" & Replace(Trim(TextBox1.Text), "'", "''") & "%')"
        End If

        sqlstr = sqlstr & " Group By b.Item_No,b.Item_Name,b.Item_Unite,b.Item_Type)As nt1"
        sqlstr = sqlstr & " Group By nt1.Item_No,nt1.Item_Name,nt1.Item_Unite,nt1.Item_Type"

        ' The result replaces whatever mds held from the previous run.
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count
                If lngCount > 0 Then
                    ' lngCount becomes the last row index for the loop. The totals row adds 1 back
                    ' to show the row count.
                    lngCount = lngCount - 1
                    For lngLoop = 0 To lngCount
                        objItem = New System.Windows.Forms.ListViewItem
                        ' Column order: 0 item no, 1 name, 2 type, 3 unit, 4 unit price, 5–6
                        ' opening count and value, 7–8 in, 9–10 out, 11–12 closing count and
                        ' value.
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Item_No")) Then
                            objItem.Text = mds.Tables(0).Rows(lngLoop).Item("Item_No")
                        Else
                            objItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Item_Name")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Item_Name")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Item_Type")) Then
                            strItemType = Trim(mds.Tables(0).Rows(lngLoop).Item("Item_Type"))
                            objItem.SubItems.Add(strItemType)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Item_Unite")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Item_Unite")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' Placeholder for the unit price at index 4. It can only be filled after
                        ' the closing balance is known.
                        objItem.SubItems.Add(" ")
                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SFSumCount")) Then
                            dblSFCount = mds.Tables(0).Rows(lngLoop).Item("SFSumCount")
                            ' Running totals take in only non-null values. They feed the totals
                            ' row.
                            dblSumSFCount = dblSumSFCount + dblSFCount
                            objItem.SubItems.Add(Trim(dblSFCount.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SFSumValue")) Then
                            dblSFValue = mds.Tables(0).Rows(lngLoop).Item("SFSumValue")
                            dblSumSFValue = dblSumSFValue + dblSFValue
                            objItem.SubItems.Add(Trim(dblSFValue.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SSumCountIn")) Then
                            dblCountIn = mds.Tables(0).Rows(lngLoop).Item("SSumCountIn")
                            dblSumCountIn = dblSumCountIn + dblCountIn
                            objItem.SubItems.Add(Trim(dblCountIn.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SSumValueIn")) Then
                            dblValueIn = mds.Tables(0).Rows(lngLoop).Item("SSumValueIn")
                            dblSumValueIn = dblSumValueIn + dblValueIn
                            objItem.SubItems.Add(Trim(dblValueIn.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SSumCountOut")) Then
                            dblCountOut = mds.Tables(0).Rows(lngLoop).Item("SSumCountOut")
                            dblSumCountOut = dblSumCountOut + dblCountOut
                            objItem.SubItems.Add(Trim(dblCountOut.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If


                        If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SSumValueOut")) Then
                            dblValueOut = mds.Tables(0).Rows(lngLoop).Item("SSumValueOut")
                            dblSumValueOut = dblSumValueOut + dblValueOut
                            objItem.SubItems.Add(Trim(dblValueOut.ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' Closing = opening + in − out. With the example above, 7 + 5 − 2 = 10. A
                        ' value of 70 + 50 − 20 = 100 gives a unit price of 100 / 10 = 10.00.
                        dblSumCount = dblSFCount + dblCountIn - dblCountOut
                        dblSumValue = dblSFValue + dblValueIn - dblValueOut

                        ' A zero closing count avoids dividing by zero. The price cell stays blank
                        ' in that case, and also when the rounded price is 0.
                        If Not dblSumCount = 0 Then
                            dblStockPrice = Math.Round(dblSumValue / dblSumCount, 2)
                            If Not dblStockPrice = 0 Then
                                objItem.SubItems.Item(4).Text = dblStockPrice.ToString("F2")
                            End If
                        Else
                            dblStockPrice = 0
                        End If

                        dblSumSCount = dblSumSCount + dblSumCount
                        dblSumSValue = dblSumSValue + dblSumValue

                        objItem.SubItems.Add(dblSumCount.ToString("F2"))
                        objItem.SubItems.Add(dblSumValue.ToString("F2"))
                        ' Opening and out columns are tinted Linen and the in columns Cyan.
                        ' Per-cell colours only show because UseItemStyleForSubItems is turned off
                        ' below.
                        objItem.SubItems.Item(5).BackColor = Color.Linen
                        objItem.SubItems.Item(6).BackColor = Color.Linen
                        objItem.SubItems.Item(7).BackColor = Color.Cyan
                        objItem.SubItems.Item(8).BackColor = Color.Cyan
                        objItem.SubItems.Item(9).BackColor = Color.Linen
                        objItem.SubItems.Item(10).BackColor = Color.Linen
                        objItem.UseItemStyleForSubItems = False
                        ListView1.Items.Add(objItem)
                    Next
                    ' The totals row is added only when the query returned at least one row. Its
                    ' first cell "合计:" is how Button4 recognises it and refuses to open details
                    ' for it.
                    objItem = New System.Windows.Forms.ListViewItem
                    objItem.Text = "合计:"
                    objItem.SubItems.Add(Trim((lngCount + 1).ToString) & " 条")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(" ")
                    objItem.SubItems.Add(dblSumSFCount.ToString("F2"))
                    objItem.SubItems.Add(dblSumSFValue.ToString("F2"))
                    objItem.SubItems.Add(dblSumCountIn.ToString("F2"))
                    objItem.SubItems.Add(dblSumValueIn.ToString("F2"))
                    objItem.SubItems.Add(dblSumCountOut.ToString("F2"))
                    objItem.SubItems.Add(dblSumValueOut.ToString("F2"))
                    objItem.SubItems.Add(dblSumSCount.ToString("F2"))
                    objItem.SubItems.Add(dblSumSValue.ToString("F2"))
                    ' The whole totals row takes a single background colour, because its subitems
                    ' use the item's style.
                    objItem.BackColor = Color.NavajoWhite
                    objItem.UseItemStyleForSubItems = True
                    ListView1.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If
        ' Restores selection by position, not by item number, so after a filter change the same
        ' index may hold a different item. If the list shrank below that index, nothing is
        ' selected.
        If ListView1.Items.Count > intCountIndex Then
            ListView1.Items.Item(intCountIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        Exit Sub
ErrorHandler:
        UcWaiterFor1.CloseWaitFor()
        ' Unlike most handlers, a failed query is reported to the user with the error description.
        MsgBox("查询失败: " & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button1.Click
        Call RefreshStockReport()
    End Sub

    Private Sub Button2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler
        Dim dgrPrint As frmListViewPrintSet

        ' Hands the live ListView to the print-settings dialog along with the title and subtitle.
        dgrPrint = New frmListViewPrintSet
        dgrPrint.m_objListView = ListView1
        dgrPrint.m_strReportTitle = Me.Text
        ' The subtitle records the range, filters, search text and user, so a printout shows
        ' exactly which query produced it.
        dgrPrint.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                ", 仓库:" & Trim(ComboBox1.Text) & _
                ", 类型:" & Trim(ComboBox2.Text) & _
                ", 查找:" & Trim(TextBox1.Text) & _
                ", 打印:" & Me.m_datServerTime.ToString("yyyy-MM-dd HH:mm") & _
                ", 打印人:" & Trim(main_ParamList.m_strUserName)
        dgrPrint.ShowDialog()

        ' If the dialog saved a new column configuration, it is reapplied here and header
        ' clickability follows the new result.
        If dgrPrint.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        dgrPrint.Dispose()
        dgrPrint = Nothing
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Return Then
            ' Enter in the search box runs the same refresh as the query button.
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrorHandler
        Dim strItem_No As String = ""
        Dim frmReport As System.Windows.Forms.Form

        If ListView1.Items.Count > 0 Then
            If Not ListView1.SelectedItems.Count = 0 Then
                ' The selected row is used only if it is a data row. The totals row is excluded by
                ' its label.
                If Not Trim(ListView1.SelectedItems.Item(0).Text) = "合计:" Then
                    strItem_No = Trim(ListView1.SelectedItems.Item(0).Text)
                End If
            End If
        End If
        If strItem_No.Length > 0 Then
            ' Only one detail window is kept. The first existing frmStockRepItemDubt child is
            ' brought forward and refreshed with the new item number, and a new one is created
            ' only if none exists.
            For Each frmReport In frmMain.MdiChildren
                If TypeOf (frmReport) Is frmStockRepItemDubt Then
                    frmReport.Activate()
                    frmReport.WindowState = System.Windows.Forms.FormWindowState.Maximized
                    CType(frmReport, frmStockRepItemDubt).RefreshNewItemNo(strItem_No)
                    Exit Sub
                End If
            Next
            frmReport = New frmStockRepItemDubt(strItem_No)
            frmReport.MdiParent = frmMain
            frmReport.Show()
            ' Maximising is done after Show, once the form is attached to the MDI parent.
            frmReport.WindowState = System.Windows.Forms.FormWindowState.Maximized
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo ErrorHandler
        ' Choosing a warehouse moves focus to the search box. It does not rerun the report, so the
        ' query button or Enter is still needed.
        Call Me.TextBox1.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler
        ' When long-range queries are not allowed, the start cannot be earlier than
        ' m_datReportServerDay. It is moved to that day while keeping the chosen time of day. The
        ' assignment raises this handler again with the corrected value.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
