' Builds two item-sales reports for the chosen date range and, if one is set, the current chain.
' One is a per-type summary with subtotals in ListView9, the other a per-line detail list in
' ListView10. This part also handles the form's refresh, close, print and tab-switch buttons. Both
' report methods join bills to their item lines through GetDateSet, rebuild their list, add total
' rows, restore the earlier selection and set their slot in m_blnHaveRef. ButtonX1 clears every
' slot and refreshes only the visible tab, while tab switching reloads a tab only when its slot is
' False.
Imports System.Data.OleDb
Imports DevComponents.DotNetBar.Metro
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports System.Math

Partial Public Class frmGPSnReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' While True, SuperTabControl1_SelectedTabChanged returns at once without loading any tab.
    ''' </summary>
    Private m_blnIsFristRef As Boolean

    ''' <summary>
    ''' Tab indexes 0 to 9 map in order to ListView1 through ListView10 in ButtonX2_Click, and to
    ''' the matching refresh methods in ButtonX1_Click and SuperTabControl1_SelectedTabChanged.
    ''' </summary>
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.SuperTabControl
    Friend WithEvents ListView9 As ListViewDoubleBuffered
    Friend WithEvents ListView3 As ListViewDoubleBuffered
    Friend WithEvents ListView1 As ListViewDoubleBuffered
    Friend WithEvents ListView2 As ListViewDoubleBuffered
    Friend WithEvents ListView10 As ListViewDoubleBuffered

#Region "商品盘点汇总统计"
    '刷新商品盘点汇总数据
    Private Sub RefreshItemC()
        ' Any runtime error in the query or in filling the list jumps to Err_.
        On Error GoTo Err_

        Dim liSum, i As Integer
        Dim sumcount As Double, sumscore As Double
        Dim objItem As ListViewItem, strItemName As String, strItemNameTmp As String
        ' Both arrays have four slots (0 to 3): 0 is quantity, 1 is amount before rate, 2 is the
        ' rounded difference between amount and rated value, and 3 is the rated value. Sub-totals
        ' cover one item type, and totals cover all rows.
        Dim dblSubTotalVal(3) As Double, dblTotalVal(3) As Double, dblSumVal As Double

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0L)

        '取选中的项目
        Dim sel_item As Integer = 0
        ' The selected row index is kept so it can be reselected after the list is rebuilt. With
        ' no selection it stays 0, so the first row gets selected.
        If ListView9.SelectedItems.Count > 0 Then
            sel_item = ListView9.SelectedItems(0).Index
        End If
        '清空数据集列表
        ListView9.Items.Clear()

        ' An empty chain number after trimming means no chain filter is added to the query.
        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        dblTotalVal(0) = 0
        dblTotalVal(1) = 0
        dblTotalVal(2) = 0
        dblTotalVal(3) = 0
        dblSubTotalVal(0) = 0
        dblSubTotalVal(1) = 0
        dblSubTotalVal(2) = 0
        dblSubTotalVal(3) = 0

        ' Rows are grouped by type, name, unit and price, so the same item sold at two prices
        ' gives two rows. SumVal treats Item_Rate as a percentage: count 2, price 10 and rate 80
        ' give ScoreVal 20 and SumVal 16.
        sqlstr = "SELECT b.Item_Type,b.Item_Name,b.Item_Unite,b.Item_Price,Sum(b.Item_Count)AS SumCount,Sum(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr & "Sum(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal"
        ' Dates are put into the SQL as text. The range starts at the first day of DateTime1 and
        ' runs through 23:59:59 of DateTime2's day, so the whole end day is included.
        sqlstr = sqlstr & " FROM GXIFM_Sn_Bill a,GXIFM_Sn_Bill_Item b WHERE a.Bill_No=b.Bill_No AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"

        sqlstr = sqlstr & " AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            ' Single quotes in the chain number are doubled so the value stays inside its SQL
            ' string literal.
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        ' Sorting by Item_Type first is required: the loop below writes a sub-total each time the
        ' type changes, so unsorted rows would split one type into several blocks.
        sqlstr = sqlstr & " GROUP BY b.Item_Type,b.Item_Name,b.Item_Unite,b.Item_Price ORDER BY b.Item_Type ASC,b.Item_Name ASC,b.Item_Unite,b.Item_Price ASC"

        mds = GetDateSet(sqlstr, True, False)
        ' This holds the type of the group now being filled. Empty means no group has started, so
        ' no sub-total row is written before the first group.
        strItemNameTmp = ""
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    '处理交班项目统计
                    i = i - 1
                    For liSum = 0 To i
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Item_Type")) Then
                            strItemName = Trim(CType(mds.Tables(0).Rows(liSum).Item("Item_Type"), String))
                        Else
                            strItemName = ""
                        End If
                        ' A null or blank type becomes "**", so those rows form their own group
                        ' and the group-change check still works.
                        If strItemName = "" Then
                            strItemName = "**"
                        End If

                        '写分类标题
                        If strItemNameTmp <> strItemName Then
                            If strItemNameTmp.Length > 0 Then
                                objItem = New ListViewItem
                                objItem.Text = "∑" & strItemNameTmp & ":"

                                objItem.SubItems.Add("")
                                objItem.SubItems.Add("")
                                objItem.SubItems.Add("")
                                objItem.SubItems.Add(Trim(dblSubTotalVal(0).ToString))
                                objItem.SubItems.Add(Trim(dblSubTotalVal(1).ToString))
                                objItem.SubItems.Add(Trim(dblSubTotalVal(2).ToString))
                                objItem.SubItems.Add(Trim(dblSubTotalVal(3).ToString))
                                objItem.BackColor = Color.Linen
                                objItem.UseItemStyleForSubItems = True
                                ListView9.Items.Add(objItem)

                                dblTotalVal(0) = dblTotalVal(0) + dblSubTotalVal(0)
                                dblTotalVal(1) = dblTotalVal(1) + dblSubTotalVal(1)
                                dblTotalVal(2) = dblTotalVal(2) + dblSubTotalVal(2)
                                dblTotalVal(3) = dblTotalVal(3) + dblSubTotalVal(3)
                                dblSubTotalVal(0) = 0
                                dblSubTotalVal(1) = 0
                                dblSubTotalVal(2) = 0
                                dblSubTotalVal(3) = 0
                            End If
                            strItemNameTmp = strItemName
                        End If

                        '写项目明细
                        objItem = New ListViewItem
                        ' Detail rows are indented by two spaces so they read as members of the
                        ' type group above them.
                        objItem.Text = "  " & strItemName
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Item_Name")) Then
                            objItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(liSum).Item("Item_Name"), String)))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Item_Unite")) Then
                            objItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(liSum).Item("Item_Unite"), String)))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Item_Price")) Then
                            ' sumscore is reused: here it holds the price only for display, and
                            ' below it is overwritten with ScoreVal.
                            sumscore = CType(mds.Tables(0).Rows(liSum).Item("Item_Price"), Double)
                            objItem.SubItems.Add(Trim(sumscore.ToString))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("SumCount")) Then
                            sumcount = CType(mds.Tables(0).Rows(liSum).Item("SumCount"), Double)
                            objItem.SubItems.Add(Trim(sumcount.ToString))
                            dblSubTotalVal(0) = dblSubTotalVal(0) + sumcount
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("ScoreVal")) Then
                            sumscore = CType(mds.Tables(0).Rows(liSum).Item("ScoreVal"), Double)
                            objItem.SubItems.Add(Trim(sumscore.ToString))
                            dblSubTotalVal(1) = dblSubTotalVal(1) + sumscore
                        Else
                            ' A null ScoreVal counts as 0, so the difference column below becomes
                            ' minus the rated value.
                            sumscore = 0
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("SumVal")) Then
                            dblSumVal = CType(mds.Tables(0).Rows(liSum).Item("SumVal"), Double)
                        Else
                            dblSumVal = 0
                        End If
                        ' The difference column is ScoreVal minus SumVal, rounded to 2 places with
                        ' Math.Round's default to-even rule: 20 and 16 give 4. Sub-totals add
                        ' these rounded values, while the SumVal column itself is not rounded.
                        sumscore = Round((sumscore - dblSumVal), 2)
                        dblSubTotalVal(2) = dblSubTotalVal(2) + sumscore
                        objItem.SubItems.Add(Trim(sumscore.ToString))
                        objItem.SubItems.Add(Trim(dblSumVal.ToString))
                        dblSubTotalVal(3) = dblSubTotalVal(3) + dblSumVal
                        ListView9.Items.Add(objItem)
                    Next

                    ' The last group is never followed by a change of type, so its sub-total is
                    ' written and added into the totals here, after the loop.
                    If strItemNameTmp.Length > 0 Then
                        objItem = New ListViewItem
                        objItem.Text = "∑" & strItemNameTmp & ":"

                        objItem.SubItems.Add("")
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add("")
                        objItem.SubItems.Add(Trim(dblSubTotalVal(0).ToString))
                        objItem.SubItems.Add(Trim(dblSubTotalVal(1).ToString))
                        objItem.SubItems.Add(Trim(dblSubTotalVal(2).ToString))
                        objItem.SubItems.Add(Trim(dblSubTotalVal(3).ToString))
                        objItem.BackColor = Color.Linen
                        objItem.UseItemStyleForSubItems = True
                        ListView9.Items.Add(objItem)

                        dblTotalVal(0) = dblTotalVal(0) + dblSubTotalVal(0)
                        dblTotalVal(1) = dblTotalVal(1) + dblSubTotalVal(1)
                        dblTotalVal(2) = dblTotalVal(2) + dblSubTotalVal(2)
                        dblTotalVal(3) = dblTotalVal(3) + dblSubTotalVal(3)
                    End If

                    '写合计
                    objItem = New ListViewItem
                    ' The cyan grand-total row is only added when the query returned rows, so an
                    ' empty result leaves the list with no rows at all.
                    objItem.Text = "合计:"

                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add(Trim(dblTotalVal(0).ToString))
                    objItem.SubItems.Add(Trim(dblTotalVal(1).ToString))
                    objItem.SubItems.Add(Trim(dblTotalVal(2).ToString))
                    objItem.SubItems.Add(Trim(dblTotalVal(3).ToString))
                    objItem.BackColor = Color.Cyan
                    objItem.UseItemStyleForSubItems = True
                    ListView9.Items.Add(objItem)
                End If
            End If
            ' Clearing the dataset empties its tables before the selection is restored.
            mds.Clear()
        End If

        ' The selection is restored only if that index still exists. If row 12 was selected and
        ' the new list has 5 rows, nothing is selected.
        If ListView9.Items.Count > sel_item Then
            ListView9.Items(sel_item).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        ' This marks tab 8 as loaded so returning to it does not query again. The error path skips
        ' this line, so the next visit retries.
        m_blnHaveRef(8) = True
        Exit Sub
' Any runtime error ends the refresh here, closes the waiting panel and shows the error. The
' list may be left empty or only partly filled.
Err_:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    '刷新商品盘点明细数据
    Private Sub RefreshItemD()
        ' Same error handling as the summary: any error closes the waiting panel and shows its
        ' description.
        On Error GoTo Err_

        Dim liSum, i As Integer
        Dim sumscore As Double
        Dim objItem As ListViewItem
        Dim strItemNameTmp As String
        ' Slots match the summary report: 0 quantity, 1 amount before rate, 2 rounded difference,
        ' 3 rated value. There are no per-type sub-totals here.
        Dim dblTotalVal(3) As Double, dblSumVal As Double

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0L)

        '取选中的项目
        Dim sel_item As Integer = 0
        If ListView10.SelectedItems.Count > 0 Then
            sel_item = ListView10.SelectedItems(0).Index
        End If
        '清空数据集列表
        ListView10.Items.Clear()

        m_strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        dblTotalVal(0) = 0
        dblTotalVal(1) = 0
        dblTotalVal(2) = 0
        dblTotalVal(3) = 0

        ' There is no grouping: each bill item line becomes one row, with ScoreVal and SumVal
        ' worked out per line just as the summary does per group.
        sqlstr = "SELECT a.Bill_No,a.Table_No,b.OrderTime,a.ReckonTime,b.Item_Type,b.Item_Name,b.Item_Unite,b.Item_Price,b.Item_Count,(b.Item_Count * b.Item_Price)AS ScoreVal,"
        sqlstr = sqlstr & "(b.Item_Count * b.Item_Price * b.Item_Rate * 0.01)AS SumVal,a.PayFor_Type,a.ReckonMan"
        sqlstr = sqlstr & " FROM GXIFM_Sn_Bill a,GXIFM_Sn_Bill_Item b WHERE a.Bill_No=b.Bill_No AND a.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"

        sqlstr = sqlstr & " AND a.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'"
        If m_strSelChainNo.Length > 0 Then
            sqlstr = sqlstr & " AND a.Chain_No='" & Replace(Trim(m_strSelChainNo), "'", "''") & "'"
        End If
        ' Rows are ordered by bill number, so all lines of one bill sit together in the list.
        sqlstr = sqlstr & " ORDER BY a.Bill_No,b.Item_Type ASC,b.Item_Name ASC,b.Item_Unite ASC"

        mds = GetDateSet(sqlstr, True, False)
        strItemNameTmp = ""
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                i = mds.Tables(0).Rows.Count
                If i > 0 Then
                    '处理交班项目统计
                    i = i - 1
                    ' This one Date variable is reused to format both OrderTime and ReckonTime to
                    ' the minute.
                    Dim strReckonTime As Date
                    For liSum = 0 To i
                        '写项目明细
                        objItem = New ListViewItem

                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Bill_No")) Then
                            objItem.Text = Trim(CType(mds.Tables(0).Rows(liSum).Item("Bill_No"), String))
                        Else
                            ' A bill row with a null number gets a single space as its
                            ' first-column text.
                            objItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Table_No")) Then
                            objItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(liSum).Item("Table_No"), String)))
                        Else
                            objItem.SubItems.Add("")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("OrderTime")) Then
                            strReckonTime = CType(mds.Tables(0).Rows(liSum).Item("OrderTime"), Date)
                            objItem.SubItems.Add(strReckonTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add("")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("ReckonTime")) Then
                            strReckonTime = CType(mds.Tables(0).Rows(liSum).Item("ReckonTime"), Date)
                            objItem.SubItems.Add(strReckonTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objItem.SubItems.Add("")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Item_Type")) Then
                            objItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(liSum).Item("Item_Type"), String)))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Item_Name")) Then
                            objItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(liSum).Item("Item_Name"), String)))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Item_Unite")) Then
                            objItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(liSum).Item("Item_Unite"), String)))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        ' sumscore holds the price only for display. It is overwritten by the
                        ' count on the next field, and by ScoreVal after that.
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Item_Price")) Then
                            sumscore = CType(mds.Tables(0).Rows(liSum).Item("Item_Price"), Double)
                            objItem.SubItems.Add(Trim(sumscore.ToString))
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("Item_Count")) Then
                            sumscore = CType(mds.Tables(0).Rows(liSum).Item("Item_Count"), Double)
                            objItem.SubItems.Add(Trim(sumscore.ToString))
                            ' Only a non-null Item_Count adds to the quantity total; a null count
                            ' leaves the total unchanged.
                            dblTotalVal(0) = dblTotalVal(0) + sumscore
                        Else
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("ScoreVal")) Then
                            sumscore = CType(mds.Tables(0).Rows(liSum).Item("ScoreVal"), Double)
                            objItem.SubItems.Add(Trim(sumscore.ToString))
                            dblTotalVal(1) = dblTotalVal(1) + sumscore
                        Else
                            sumscore = 0
                            objItem.SubItems.Add("")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("SumVal")) Then
                            dblSumVal = CType(mds.Tables(0).Rows(liSum).Item("SumVal"), Double)
                        Else
                            dblSumVal = 0
                        End If
                        ' This is the same rounded difference as in the summary: for example,
                        ' ScoreVal 20 with SumVal 16 gives 4, added into slot 2 of the totals.
                        sumscore = Round((sumscore - dblSumVal), 2)
                        dblTotalVal(2) = dblTotalVal(2) + sumscore
                        objItem.SubItems.Add(Trim(sumscore.ToString))
                        objItem.SubItems.Add(Trim(dblSumVal.ToString))
                        dblTotalVal(3) = dblTotalVal(3) + dblSumVal

                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("PayFor_Type")) Then
                            objItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(liSum).Item("PayFor_Type"), String)))
                        Else
                            objItem.SubItems.Add("")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(liSum).Item("ReckonMan")) Then
                            objItem.SubItems.Add(Trim(CType(mds.Tables(0).Rows(liSum).Item("ReckonMan"), String)))
                        Else
                            objItem.SubItems.Add("")
                        End If

                        ListView10.Items.Add(objItem)
                    Next

                    '写合计
                    objItem = New ListViewItem
                    ' The first-column text and seven blanks fill the bill, table, order time,
                    ' reckon time, type, name, unit and price columns. This lines the four totals
                    ' up under count, amount, difference and rated value. The last two blanks
                    ' cover payment type and reckoner.
                    objItem.Text = "合计:"

                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")

                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")

                    objItem.SubItems.Add(Trim(dblTotalVal(0).ToString))
                    objItem.SubItems.Add(Trim(dblTotalVal(1).ToString))
                    objItem.SubItems.Add(Trim(dblTotalVal(2).ToString))
                    objItem.SubItems.Add(Trim(dblTotalVal(3).ToString))

                    objItem.SubItems.Add("")
                    objItem.SubItems.Add("")

                    objItem.BackColor = Color.Cyan
                    objItem.UseItemStyleForSubItems = True
                    ListView10.Items.Add(objItem)
                End If
            End If
            mds.Clear()
        End If

        ' The previous selection index is restored only if the rebuilt list still has that many
        ' rows.
        If ListView10.Items.Count > sel_item Then
            ListView10.Items(sel_item).Selected = True
        End If

        UcWaiterFor1.CloseWaitFor()

        ' This marks tab 9 as loaded; it is not set when an error jumps to Err_.
        m_blnHaveRef(9) = True
        Exit Sub
Err_:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
#End Region


    ''' <summary>
    ''' Refresh button: it clears all ten loaded flags so every tab queries again when next viewed,
    ''' but reloads only the visible tab now. Errors are cleared silently.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo Err_

        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False
        m_blnHaveRef(3) = False
        m_blnHaveRef(4) = False

        m_blnHaveRef(5) = False
        m_blnHaveRef(6) = False
        m_blnHaveRef(7) = False
        m_blnHaveRef(8) = False
        m_blnHaveRef(9) = False

        ' This index-to-method mapping must match the one in SuperTabControl1_SelectedTabChanged,
        ' or a tab would reload the wrong report.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                RefreshMealPayFor()
            Case 1
                RefreshMealReckonList()
            Case 2
                RefreshMealPayForType()
            Case 3
                RefreshMealTJ()
            Case 4
                RefreshMealDayTJ()

            Case 5
                RefreshReckonBack()
            Case 6
                RefreshItemA()
            Case 7
                RefreshItemB()
            Case 8
                RefreshItemC()
            Case 9
                RefreshItemD()
        End Select
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(sender As Object, e As EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Tabs load lazily: a tab is queried only the first time it is shown after a refresh, unless
    ''' m_blnIsFristRef is set.
    ''' </summary>
    Private Sub SuperTabControl1_SelectedTabChanged(sender As Object, e As SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo Err_

        If m_blnIsFristRef Then
            Exit Sub
        End If

        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                If m_blnHaveRef(0) = False Then
                    RefreshMealPayFor()
                End If
                Exit Sub
            Case 1
                If m_blnHaveRef(1) = False Then
                    RefreshMealReckonList()
                End If
                Exit Sub
            Case 2
                If m_blnHaveRef(2) = False Then
                    RefreshMealPayForType()
                End If
                Exit Sub
            Case 3
                If m_blnHaveRef(3) = False Then
                    RefreshMealTJ()
                End If
                Exit Sub
            Case 4
                If m_blnHaveRef(4) = False Then
                    RefreshMealDayTJ()
                End If
                Exit Sub
            Case 5
                If m_blnHaveRef(5) = False Then
                    RefreshReckonBack()
                End If
                Exit Sub
            Case 6
                If m_blnHaveRef(6) = False Then
                    RefreshItemA()
                End If
                Exit Sub
            Case 7
                If m_blnHaveRef(7) = False Then
                    RefreshItemB()
                End If
                Exit Sub
            Case 8
                If m_blnHaveRef(8) = False Then
                    RefreshItemC()
                End If
                Exit Sub
            Case 9
                If m_blnHaveRef(9) = False Then
                    RefreshItemD()
                End If
                Exit Sub
        End Select
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Print button: it passes the visible tab's list, a title and a subtitle to
    ''' frmListViewPrintSet and shows it modally. Errors are cleared silently.
    ''' </summary>
    Private Sub ButtonX2_Click(sender As Object, e As EventArgs) Handles ButtonX2.Click
        On Error GoTo Err_

        Dim objFrmListViewPrintSet As New frmListViewPrintSet
        ' For a tab index outside 0 to 9, m_objListView is left as the dialog set it.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                objFrmListViewPrintSet.m_objListView = ListView1
            Case 1
                objFrmListViewPrintSet.m_objListView = ListView2
            Case 2
                objFrmListViewPrintSet.m_objListView = ListView3
            Case 3
                objFrmListViewPrintSet.m_objListView = ListView4
            Case 4
                objFrmListViewPrintSet.m_objListView = ListView5
            Case 5
                objFrmListViewPrintSet.m_objListView = ListView6
            Case 6
                objFrmListViewPrintSet.m_objListView = ListView7
            Case 7
                objFrmListViewPrintSet.m_objListView = ListView8
            Case 8
                objFrmListViewPrintSet.m_objListView = ListView9
            Case 9
                objFrmListViewPrintSet.m_objListView = ListView10
        End Select

        ' The report title is the tab caption. The subtitle joins the business date range, the
        ' trimmed operator name and the current time.
        objFrmListViewPrintSet.m_strReportTitle = SuperTabControl1.SelectedTab.Text
        objFrmListViewPrintSet.m_strReportSubTitle = "营业日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & " 至 " & DateTime2.Value.ToString("yyyy-MM-dd") & _
                                                        ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                                        ",打印时间:" & Now()
        objFrmListViewPrintSet.ShowDialog()
        objFrmListViewPrintSet.Dispose()

        ' When the dialog set its save flag, the list's report settings are read again. The header
        ' becomes clickable only if ReadReportConfigSub returns True, and non-clickable otherwise.
        If objFrmListViewPrintSet.m_blnSaveConfitFlag Then
            '读取配置文件
            If ReadReportConfigSub(objFrmListViewPrintSet.m_objListView) Then
                objFrmListViewPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objFrmListViewPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        objFrmListViewPrintSet = Nothing

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    '取付款类型所在列
    Private Function GetPayTypeIndex(ByVal p_strPayType As String) As Integer
        On Error GoTo Err_

        GetPayTypeIndex = -1
        p_strPayType = Trim(p_strPayType)
        Dim li_SumI, li_Sum As Integer
        li_Sum = ListView1.Columns.Count
        ' The search starts at index 1, so column 0 is never matched even if its heading is equal.
        ' For headings "Date", "Cash" and "Card", an input of " Card " returns 2.
        For li_SumI = 1 To li_Sum - 1
            If Trim(ListView1.Columns(li_SumI).Text) = p_strPayType Then
                Return li_SumI
            End If
        Next
        Exit Function
Err_:
        Err.Clear()
        Exit Function
    End Function

End Class
