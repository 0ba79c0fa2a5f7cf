' Fills two report tabs of the department report form, one from TCP_Item_Free_List and one from
' TCP_Item_Delete_List, and wires the refresh, print, close and tab-change controls to the per-tab
' refresh routines. Each refresh routine reads the shared filter controls (DateTime1, DateTime2,
' ComboDepart, ComboBox1) and builds its query in the form-level sqlstr. It then loads the result
' into the shared mds dataset through GetDateSet, copies the rows into its ListView with a totals
' row, and sets its own slot in m_blnHaveRef. ButtonX1 clears all ten slots and refreshes the
' visible tab, while the tab-change handler queries a tab only when its slot is still False.
' ButtonX2 hands the visible tab's ListView to a print dialog, and two helpers look up a column
' index in ListView1 and load department rows into Depmds.
Imports System.Data.SqlClient
Imports System.Drawing.Text.TextRenderingHint

Partial Public Class frmGPDepartReport
    Inherits DevComponents.DotNetBar.OfficeForm

    '' 提示是否是窗体第一次被引用

    Private m_blnIsFristRef As Boolean

    ''  标志位确定各标签页是否已经被引用过，以免重复调用 RefreshReport
    Private Depmds As DataSet

    '' 根据第九个 Tab 控件刷新  ListView9
    Private Sub RefreshReportI()
        ' Any runtime error jumps to ErrorHandler, which skips setting m_blnHaveRef(8), so the tab
        ' is queried again on its next visit.
        On Error GoTo ErrorHandler

        Dim objLVItem As ListViewItem
        Dim objTempDateTime As DateTime
        Dim dblDepPrice As Double, dblDepValue As Double
        Dim lngRow As Long, lngTotalRows As Long
        Dim dblTotal() As Double, strDepListNo As String
        Dim intSelectIndex As Integer
        ' GetDepartListNo turns the department combo text into the value used in the WHERE clause;
        ' a result of "0" selects the whole-chain branch below.
        strDepListNo = GetDepartListNo(Trim(ComboDepart.Text))
        intSelectIndex = 0
        ' The selected row's index is saved before the list is cleared so the same position can be
        ' reselected after the reload; with no selection it stays 0, the first row.
        If ListView9.SelectedItems.Count > 0 Then
            intSelectIndex = ListView9.SelectedItems(0).Index
        End If
        ListView9.Items.Clear()

        ' Two running totals: slot 0 sums the quantity column and slot 1 sums the rounded amount
        ' column, both reset on every refresh.
        ReDim dblTotal(1)
        For lngRow = 0 To 1
            dblTotal(lngRow) = 0.0#
        Next

        '' SQL 语句
        sqlstr = "SELECT a.* FROM TCP_Item_Free_List a,TCP_Depart_Inform b" & _
                  " WHERE a.FreeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        ' The lower bound is a bare date, so it starts at midnight, while the upper bound appends
        ' 23:59:59; picking the same day in both pickers therefore covers that whole day.
        sqlstr = sqlstr & " And a.FreeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'" & _
                          " And a.DListNo=b.ListNo"
        ' The join with TCP_Depart_Inform makes the chain filter possible: with "0" the rows span
        ' every department whose Chain_No matches the selected chain, otherwise only rows of that
        ' one department number are kept, inserted unquoted as a number.
        If strDepListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND a.DListNo=" & strDepListNo
        End If
        ' Choosing "<所有>" leaves out the operator filter; any other text must match exactly after
        ' trimming, with each single quote doubled so a name such as a'b becomes a''b inside the
        ' literal.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.FreeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        ' Newest records come first, by descending ListNo.
        sqlstr = sqlstr & " Order By a.ListNo DESC"

        ' The result lands in the form-level mds dataset; a Nothing result skips straight to
        ' reselection, leaving the list empty while still marking the tab as refreshed.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then GoTo JumpOne

        With mds
            ' An empty result jumps to ClearOne, so no totals row is added.
            If .Tables.Count <= 0 Then GoTo ClearOne

            lngTotalRows = .Tables(0).Rows.Count
            If lngTotalRows <= 0 Then GoTo ClearOne

            ' The count becomes the last index to fit the inclusive For bound; with 5 rows the
            ' loop runs 0 to 4 and the totals row adds 1 back to show 5.
            lngTotalRows = lngTotalRows - 1
            For lngRow = 0 To lngTotalRows

                objLVItem = New ListViewItem
                ' Both numbers are reset per row so a NULL price or count is treated as 0 in this
                ' row's amount instead of carrying the previous row's value.
                dblDepPrice = 0.0# : dblDepValue = 0.0#

                '' 第一列 时间
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("FreeTime")) Then
                    objTempDateTime = .Tables(0).Rows(lngRow).Item("FreeTime")
                    ' Times are shown to the minute; seconds are dropped from the display.
                    objLVItem.Text = objTempDateTime.ToString("yyyy-MM-dd HH:mm")
                Else
                    objLVItem.Text = " "
                End If

                '' 第二列 操作员
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("FreeMan")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("FreeMan")))
                Else
                    ' A NULL value still adds a placeholder sub-item; skipping it would shift
                    ' every later column one place to the left.
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第三列 消费单号
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("Bill_No")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("Bill_No")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第四列 餐台号
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("TableNo")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("TableNo")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第5列 经营部门
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("RunName")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("RunName")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第6列 点菜时间
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("TradeTime")) Then
                    objTempDateTime = .Tables(0).Rows(lngRow).Item("TradeTime")
                    objLVItem.SubItems.Add(objTempDateTime.ToString("yyyy-MM-dd HH:mm"))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第7列 点菜人
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("TradeMan")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("TradeMan")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第8列 点菜号码
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemNo")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("ItemNo")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第9列 点菜名称
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemName")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("ItemName")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第10列 类别
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemType")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("ItemType")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第11列 单位
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemUnite")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("ItemUnite")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第12列 单价
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemPrice")) Then
                    ' The numeric price is kept for the amount in column 14, while the cell shows
                    ' its default string form.
                    dblDepPrice = .Tables(0).Rows(lngRow).Item("ItemPrice")
                    objLVItem.SubItems.Add(Trim(dblDepPrice.ToString))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第13列 数量
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemCount")) Then
                    dblDepValue = .Tables(0).Rows(lngRow).Item("ItemCount")
                    ' Only non-NULL quantities feed the quantity total.
                    dblTotal(0) = dblTotal(0) + dblDepValue
                    objLVItem.SubItems.Add(Trim(dblDepValue.ToString))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                ''第14列 金额
                dblDepPrice = Math.Round(dblDepPrice * dblDepValue, 1)
                dblTotal(1) = dblTotal(1) + dblDepPrice
                objLVItem.SubItems.Add(Trim(dblDepPrice.ToString))

                '' 添加到 ListView9 中
                ListView9.Items.Add(objLVItem)
            Next

            ''
            '' 添加合计项
            ''
            objLVItem = New ListViewItem
            ' The label shows the real row count; lngTotalRows holds the last index, hence the +1.
            objLVItem.Text = "合计: " & Trim((lngTotalRows + 1).ToString) & " 条"
            ' Blank sub-items through column 12 pad the row so the two totals land under the
            ' quantity and amount columns.
            objLVItem.SubItems.Add(" ")     '' 第2列
            objLVItem.SubItems.Add(" ")     '' 第3列
            objLVItem.SubItems.Add(" ")     '' 第4列
            objLVItem.SubItems.Add(" ")     '' 第5列
            objLVItem.SubItems.Add(" ")     '' 第6列
            objLVItem.SubItems.Add(" ")     '' 第7列
            objLVItem.SubItems.Add(" ")     '' 第8列
            objLVItem.SubItems.Add(" ")     '' 第9列
            objLVItem.SubItems.Add(" ")     '' 第10列
            objLVItem.SubItems.Add(" ")     '' 第11列
            objLVItem.SubItems.Add(" ")     '' 第12列
            objLVItem.SubItems.Add(Trim(dblTotal(0).ToString)) ''第13列
            objLVItem.SubItems.Add(Trim(dblTotal(1).ToString)) ''第14列

            ' With UseItemStyleForSubItems set, the Linen background covers the whole row and sets
            ' it apart from the data rows.
            objLVItem.BackColor = Color.Linen
            objLVItem.UseItemStyleForSubItems = True

            '' 添加到 ListView9 中
            ListView9.Items.Add(objLVItem)
ClearOne:
            ' The dataset is emptied once its rows are copied, on both the filled path and the
            ' empty path.
            .Clear()
        End With
JumpOne:
        ' Reselects the saved position only if the new list is long enough; a saved index of 7
        ' with only 3 items now selects nothing. The totals row counts as an item, so it can be
        ' the one selected.
        If ListView9.Items.Count > intSelectIndex Then
            ListView9.Items(intSelectIndex).Selected = True
        End If

        ' Reaching this point sets the tab's refreshed flag, even when the query returned nothing.
        objLVItem = Nothing

        '' 已经刷新了这个标签页，对应设置标志为 True

        m_blnHaveRef(8) = True : Exit Sub

' Any error ends the fill and shows its message. Rows added before the error stay in the list.
ErrorHandler:
        objLVItem = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    '' 根据第十个 Tab 控件刷新  ListView10
    Private Sub RefreshReportJ()
        ' Same flow as RefreshReportI, reading TCP_Item_Delete_List with DelTime and DelMan in
        ' place of FreeTime and FreeMan and adding three more columns; an error leaves
        ' m_blnHaveRef(9) False.
        On Error GoTo ErrorHandler

        Dim objLVItem As ListViewItem
        Dim objTempDateTime As DateTime
        Dim dblDepPrice As Double, dblDepValue As Double
        Dim lngRow As Long, lngTotalRows As Long
        Dim dblTotal() As Double, strDepListNo As String
        Dim intSelectIndex As Integer

        strDepListNo = GetDepartListNo(Trim(ComboDepart.Text))
        intSelectIndex = 0
        If ListView10.SelectedItems.Count > 0 Then
            intSelectIndex = ListView10.SelectedItems(0).Index
        End If
        ListView10.Items.Clear()

        ' Three totals: quantity in slot 0, amount in slot 1, and deleted quantity in slot 2.
        ReDim dblTotal(2)
        For lngRow = 0 To 2
            dblTotal(lngRow) = 0.0#
        Next

        '' SQL 语句
        sqlstr = "SELECT a.* FROM TCP_Item_Delete_List a,TCP_Depart_Inform b" & _
                  " WHERE a.DelTime>='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
        sqlstr = sqlstr & " And a.DelTime<='" & DateTime2.Value.ToString("yyyy-MM-dd") & " 23:59:59'" & _
                          " And a.DListNo=b.ListNo"
        ' The same department-or-chain choice as in RefreshReportI, keyed on the "0" result.
        If strDepListNo = "0" Then
            sqlstr = sqlstr & " AND b.Chain_No='" & Trim(main_ParamList.m_strSelChainNo) & "'"
        Else
            sqlstr = sqlstr & " AND a.DListNo=" & strDepListNo
        End If
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " And a.DelMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        sqlstr = sqlstr & " Order By a.ListNo DESC"

        ' A Nothing result leaves ListView10 empty but still marks the tab as refreshed.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then GoTo JumpOne

        With mds
            If .Tables.Count <= 0 Then GoTo ClearOne

            lngTotalRows = .Tables(0).Rows.Count
            If lngTotalRows <= 0 Then GoTo ClearOne

            lngTotalRows = lngTotalRows - 1
            For lngRow = 0 To lngTotalRows

                objLVItem = New ListViewItem
                ' Per-row reset so NULL price or quantity counts as 0 for this row only.
                dblDepPrice = 0.0# : dblDepValue = 0.0#

                '' 第一列 时间
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("DelTime")) Then
                    objTempDateTime = .Tables(0).Rows(lngRow).Item("DelTime")
                    objLVItem.Text = objTempDateTime.ToString("yyyy-MM-dd HH:mm")
                Else
                    objLVItem.Text = " "
                End If

                '' 第二列 操作员
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("DelMan")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("DelMan")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第三列 消费单号
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("Bill_No")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("Bill_No")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第四列 餐台号
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("TableNo")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("TableNo")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第五列 经营部门
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("RunName")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("RunName")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第六列 点菜时间
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("TradeTime")) Then
                    objTempDateTime = .Tables(0).Rows(lngRow).Item("TradeTime")
                    objLVItem.SubItems.Add(objTempDateTime.ToString("yyyy-MM-dd HH:mm"))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第7列 点菜人
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("TradeMan")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("TradeMan")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                ''第8列 点菜号码
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemNo")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("ItemNo")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第9列 点菜名称
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemName")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("ItemName")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第10列 类别
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemType")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("ItemType")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第11列 单位
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemUnite")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("ItemUnite")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第12列 单价
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemPrice")) Then
                    dblDepPrice = .Tables(0).Rows(lngRow).Item("ItemPrice")
                    objLVItem.SubItems.Add(Trim(dblDepPrice.ToString))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第13列 数量
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("ItemCount")) Then
                    dblDepValue = .Tables(0).Rows(lngRow).Item("ItemCount")
                    dblTotal(0) = dblTotal(0) + dblDepValue
                    objLVItem.SubItems.Add(Trim(dblDepValue.ToString))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第14列 金额
                dblDepPrice = Math.Round(dblDepPrice * dblDepValue, 1)
                dblTotal(1) = dblTotal(1) + dblDepPrice
                objLVItem.SubItems.Add(Trim(dblDepPrice.ToString))

                '' 第15列 删除数量
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("DelCount")) Then
                    ' dblDepPrice is reused for DelCount only after the amount has already been
                    ' added to its total, so the amount total is unaffected.
                    dblDepPrice = .Tables(0).Rows(lngRow).Item("DelCount")
                    dblTotal(2) = dblTotal(2) + dblDepPrice
                    objLVItem.SubItems.Add(Trim(dblDepPrice.ToString))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 第16列 操作类型
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("DelTyp")) Then
                    ' A DelTyp of 1 shows "退单"; any other value and NULL both show "删除".
                    If .Tables(0).Rows(lngRow).Item("DelTyp") = 1 Then
                        objLVItem.SubItems.Add("退单")
                    Else
                        objLVItem.SubItems.Add("删除")
                    End If
                Else
                    objLVItem.SubItems.Add("删除")
                End If

                '' 第17列 删除原因
                If Not IsDBNull(.Tables(0).Rows(lngRow).Item("DelRemarks")) Then
                    objLVItem.SubItems.Add(Trim(.Tables(0).Rows(lngRow).Item("DelRemarks")))
                Else
                    objLVItem.SubItems.Add(" ")
                End If

                '' 添加到 ListView10 中
                ListView10.Items.Add(objLVItem)
            Next

            ''
            '' 添加合计项
            ''
            objLVItem = New ListViewItem
            ' This totals row has 17 cells: the label, blanks through column 12, the three totals,
            ' and two blanks under the type and reason columns.
            objLVItem.Text = "合计: " & Trim((lngTotalRows + 1).ToString) & " 条"
            objLVItem.SubItems.Add(" ")     '' 第2列
            objLVItem.SubItems.Add(" ")     '' 第3列
            objLVItem.SubItems.Add(" ")     '' 第4列
            objLVItem.SubItems.Add(" ")     '' 第5列
            objLVItem.SubItems.Add(" ")     '' 第6列
            objLVItem.SubItems.Add(" ")     '' 第7列
            objLVItem.SubItems.Add(" ")     '' 第8列
            objLVItem.SubItems.Add(" ")     '' 第9列
            objLVItem.SubItems.Add(" ")     '' 第10列
            objLVItem.SubItems.Add(" ")     '' 第11列
            objLVItem.SubItems.Add(" ")     '' 第12列
            objLVItem.SubItems.Add(Trim(dblTotal(0).ToString)) ''第13列
            objLVItem.SubItems.Add(Trim(dblTotal(1).ToString)) ''第14列
            objLVItem.SubItems.Add(Trim(dblTotal(2).ToString)) ''第15列
            objLVItem.SubItems.Add(" ")                        ''第16列
            objLVItem.SubItems.Add(" ")                        ''第17列

            objLVItem.BackColor = Color.Linen
            objLVItem.UseItemStyleForSubItems = True

            '' 添加到 ListView10 中
            ListView10.Items.Add(objLVItem)
ClearOne:
            .Clear()
        End With
JumpOne:
        ' Reselection follows the same length check as in RefreshReportI.
        If ListView10.Items.Count > intSelectIndex Then
            ListView10.Items(intSelectIndex).Selected = True
        End If

        objLVItem = Nothing

        '' 已经刷新了这个标签页，对应设置标志为 True

        m_blnHaveRef(9) = True : Exit Sub

ErrorHandler:
        objLVItem = Nothing
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Errors here are cleared silently, with no message shown.
        On Error GoTo ErrorHandler

        ' Clearing all ten flags makes every other tab reload with the current filters on its next
        ' visit, not only the visible one.
        m_blnHaveRef(0) = False : m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False : m_blnHaveRef(3) = False
        m_blnHaveRef(4) = False : m_blnHaveRef(5) = False
        m_blnHaveRef(6) = False : m_blnHaveRef(7) = False
        m_blnHaveRef(8) = False : m_blnHaveRef(9) = False

        ' Only the visible tab is queried now; tab indexes 0 to 9 map in order to RefreshReportA
        ' through RefreshReportJ.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0 '' 叫起统计报表
                RefreshReportA()
            Case 1 '' 消费统计报表
                RefreshReportB()
            Case 2 '' 叫起明细报表
                RefreshReportC()
            Case 3 '' 消费统计报表
                RefreshReportD()
            Case 4 '' 消费明细报表
                RefreshReportE()
            Case 5 '' 折扣消费统计报表
                RefreshReportF()
            Case 6 '' 赠送消费统计报表
                RefreshReportG()
            Case 7 '' 折扣消费明细报表
                RefreshReportH()
            Case 8 '' 赠送消费明细报表
                RefreshReportI()
            Case 9
                RefreshReportJ()
        End Select
        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    ''
    ''
    ''  在第一次初始化的时候不执行
    ''
    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        ' While m_blnIsFristRef is True a tab change does nothing, so no query runs during initial
        ' setup.
        On Error GoTo ErrorHandler
        If m_blnIsFristRef Then Exit Sub
        ' A tab is queried only if its flag is still False; returning to a tab already filled
        ' shows its existing rows without a new query.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0 '' 叫起统计报表
                If Not m_blnHaveRef(0) Then
                    RefreshReportA()
                    ' Each Exit Sub after a refresh only ends early; falling through to the end
                    ' would behave the same.
                    Exit Sub
                End If
            Case 1 '' 消费统计报表
                If Not m_blnHaveRef(1) Then
                    RefreshReportB()
                    Exit Sub
                End If
            Case 2
                If Not m_blnHaveRef(2) Then
                    RefreshReportC()
                    Exit Sub
                End If
            Case 3
                If Not m_blnHaveRef(3) Then
                    RefreshReportD()
                    Exit Sub
                End If
            Case 4
                If Not m_blnHaveRef(4) Then
                    RefreshReportE()
                    Exit Sub
                End If
            Case 5
                If Not m_blnHaveRef(5) Then
                    RefreshReportF()
                    Exit Sub
                End If
            Case 6
                If Not m_blnHaveRef(6) Then
                    RefreshReportG()
                    Exit Sub
                End If
            Case 7
                If Not m_blnHaveRef(7) Then
                    RefreshReportH()
                    Exit Sub
                End If
            Case 8
                If Not m_blnHaveRef(8) Then
                    RefreshReportI()
                    Exit Sub
                End If
            Case 9
                If Not m_blnHaveRef(9) Then
                    RefreshReportJ()
                End If
        End Select
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    '' 打印表格
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Errors are cleared silently, so a failure just leaves the dialog unshown.
        On Error GoTo ErrorHandler
        Dim objLVView As frmListViewPrintSet

        objLVView = New frmListViewPrintSet
        ' The print dialog receives the visible tab's ListView; an index outside 0 to 9 would
        ' leave m_objListView unset.
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0 '' 叫起统计报表
                objLVView.m_objListView = ListView1
            Case 1 '' 消费统计报表
                objLVView.m_objListView = ListView2
            Case 2
                objLVView.m_objListView = ListView3
            Case 3
                objLVView.m_objListView = ListView4
            Case 4
                objLVView.m_objListView = ListView5
            Case 5
                objLVView.m_objListView = ListView6
            Case 6
                objLVView.m_objListView = ListView7
            Case 7
                objLVView.m_objListView = ListView8
            Case 8
                objLVView.m_objListView = ListView9
            Case 9
                objLVView.m_objListView = ListView10
        End Select

        ' The title is the tab caption; the subtitle combines the start date, the end date with
        ' time, the user name and the current time.
        objLVView.m_strReportTitle = SuperTabControl1.SelectedTab.Text
        objLVView.m_strReportSubTitle = "营业日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & " 至 " & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & _
                                        ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                        ",打印时间:" & Now()
        ' ShowDialog blocks until the dialog closes; its fields are read after Dispose, which
        ' releases the window but leaves plain fields readable.
        objLVView.ShowDialog() : objLVView.Dispose()
        ' When the dialog asked to save the layout, ReadReportConfigSub's Boolean result decides
        ' whether the column headers are clickable.
        If objLVView.m_blnSaveConfitFlag Then '' 保存 ListView 配置到文件
            If ReadReportConfigSub(objLVView.m_objListView) Then
                objLVView.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objLVView.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        objLVView = Nothing
        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub

    '' 获取 ListView1 中支付方式对应的索引
    Private Function GetPayTypeIndex(ByVal p_strPayType As String) As Integer
        ' An error also ends the search, leaving the -1 result in place.
        On Error GoTo ErrorHandler

        Dim intMax As Integer, lngRow As Integer
        GetPayTypeIndex = -1 : p_strPayType = Trim(p_strPayType)
        intMax = ListView1.Columns.Count
        ' Column 0 is skipped; the search starts at column 1 and returns the first header whose
        ' trimmed text equals the trimmed argument, so for headers 日期, 现金, 刷卡 the value "刷卡 "
        ' returns 2. With duplicate headers the lowest index wins.
        For lngRow = 1 To intMax - 1
            If Trim(ListView1.Columns(lngRow).Text) = p_strPayType Then
                GetPayTypeIndex = lngRow
                Exit Function
            End If
        Next

        Exit Function

ErrorHandler:
        Err.Clear()
    End Function

    '' 加载部门信息
    Private Sub LoadDepartInform()
        ' Errors are cleared silently; Depmds then keeps whatever it held after the step that
        ' failed.
        On Error GoTo ErrorHandler

        ' Filters on m_strCurrentChainNo, while the report queries filter on m_strSelChainNo; rows
        ' come ordered by ascending ListNo.
        sqlstr = "SELECT ListNo,DepartName FROM TCP_Depart_Inform " & _
                 "Where Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'" & _
                 " Order By ListNo ASC"

        ' The previous dataset is emptied before the variable is pointed at the new query result.
        If Depmds IsNot Nothing Then Depmds.Clear()
        Depmds = GetDateSet(sqlstr, True, False)

        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub
End Class
