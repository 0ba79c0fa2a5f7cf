' Builds a cashier settlement report in ListView1 from four queries over settled bills
' (BillState=2), run one after another and each appending rows. All four share one filter: a
' ReckonTime window from DateTime1 to DateTime2, an optional cashier from ComboBox1, and either a
' department number or, when the department resolves to "0", the chain number in main_ParamList.
' The four sections are payments per cashier and payment type with subtotals, one block of overall
' bill totals, item totals by type, and item totals by name. Each query goes into the shared
' sqlstr and is loaded through GetDateSet into the shared mds, which is cleared after each
' section. After the last section the old selection is restored and the first refresh flag is set.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports HotelRoomT6.mdlPublic

Partial Public Class frmGPDepartReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Refresh flags; RefreshReportA sets element 0 only when all four sections finish, so the
    ''' array must already be sized when that line runs.
    ''' </summary>
    Private m_blnHaveRef() As Boolean ''数据查询标志 
    ''' <summary>
    ''' Declared here, but the report queries read main_ParamList.m_strSelChainNo rather than this
    ''' field.
    ''' </summary>
    Private m_strSelChainNo As String

    ''' <summary>
    ''' Only its Font is used, to style the column-header rows of the two item sections.
    ''' </summary>
    Friend WithEvents LabelT1 As System.Windows.Forms.Label


    Private Sub RefreshReportA()

        ' Any failing query, missing column or failed CDbl conversion jumps to SubErr, which skips
        ' the rest of the report and leaves the refresh flag unset.
        On Error GoTo SubErr

        Dim dbl1 As Double, dbl2 As Double, dbl3 As Double
        Dim i As Integer, item As ListViewItem
        Dim j As Long, k As Long
        Dim strDepartListNo As String

        ' The result is pasted unquoted into the DListNo comparisons below, and the value "0"
        ' switches every query to the chain filter instead.
        strDepartListNo = GetDepartListNo(Trim(ComboDepart.Text))

        i = 0
        ' Remembers the selected row's position so that row 388 can select the same position in
        ' the rebuilt list.
        If ListView1.SelectedItems.Count > 0 Then i = ListView1.SelectedItems(0).Index

        ListView1.Items.Clear()
        Dim sData As String = "", eData As String = "", nData As String = ""

        ' dbl1 holds the running subtotal for one cashier and dbl2 the grand total across all
        ' cashiers in the payment section.
        dbl1 = 0 : dbl2 = 0

        '   operate finance

        '1. payfor

        sqlstr = "SELECT b.ReckonMan,a.PayForType,Sum(a.PayForVal)AS SumPayFor FROM TCP_Bill_PayFor a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2"
        ' The start bound is formatted to the minute and the end bound to the second, so a window
        ' ending at 18:00 includes bills settled at 18:00:00.
        sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"

        ' "<所有>" means every cashier, so no ReckonMan condition is added; otherwise embedded
        ' single quotes are doubled before the name is inserted into the literal.
        If Trim(ComboBox1.Text) <> "<所有>" Then sqlstr = sqlstr & " And b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        If strDepartListNo = "0" Then
            ' With department "0" the bills are limited to the selected chain; any other
            ' department number filters on DListNo alone.
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " And b.DListNo=" & strDepartListNo
        End If
        ' Ordering by cashier first keeps each cashier's rows together, which the subtotal logic
        ' below depends on.
        sqlstr = sqlstr & " Group By b.ReckonMan,a.PayForType Order By b.ReckonMan ASC,a.PayForType ASC "

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            ''数据检索成功
            If (Not mds Is Nothing) Then
                ''数据检索成功

                If mds.Tables.Count > 0 Then
                    ''检索成功 
                    j = mds.Tables(0).Rows.Count
                    If j > 0 Then
                        ' Converts the row count into the last index for the inclusive For loop.
                        j = j - 1
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReckonMan")) Then
                            sData = Trim(mds.Tables(0).Rows(0).Item("ReckonMan"))
                        Else
                            sData = ""
                        End If
                        ' sData tracks the cashier of the current group; nData holds the name to
                        ' print and is cleared after its first use so only the first row of a
                        ' group shows the cashier.
                        nData = sData

                        For k = 0 To j

                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("ReckonMan")) Then
                                eData = Trim(mds.Tables(0).Rows(k).Item("ReckonMan"))
                            Else
                                eData = ""
                            End If

                            ' A change of cashier closes the previous group with its subtotal row
                            ' before the new group starts; sData was seeded from row 0, so the
                            ' first row never emits an empty subtotal.
                            If eData <> sData Then
                                item = New ListViewItem()
                                item.Text = "小计: "
                                item.SubItems.Add(" ")
                                item.SubItems.Add(Trim(dbl1.ToString))
                                item.BackColor = Color.WhiteSmoke

                                item.UseItemStyleForSubItems = True
                                ListView1.Items.Add(item)

                                dbl1 = 0
                                sData = eData : nData = sData
                            End If
                            item = New ListViewItem()
                            item.Text = nData
                            ' Later rows of the same cashier get a blank first column. For rows
                            ' (A,cash,100),(A,card,50),(B,cash,30) the output is A cash 100, blank
                            ' card 50, subtotal 150, B cash 30, subtotal 30, total 180.
                            If nData.Length > 0 Then nData = ""

                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("PayForType")) Then
                                item.SubItems.Add(Trim(mds.Tables(0).Rows(k).Item("PayForType")))
                            Else
                                item.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumPayFor")) Then
                                dbl3 = CDbl(mds.Tables(0).Rows(k).Item("SumPayFor"))
                                ' Null sums add nothing to either total and show as a blank cell.
                                dbl1 = dbl1 + dbl3
                                dbl2 = dbl2 + dbl3
                                item.SubItems.Add(Trim(dbl3.ToString))
                            Else
                                item.SubItems.Add(" ")
                            End If


                            ListView1.Items.Add(item)
                        Next
                        ' The loop only emits a subtotal when the cashier changes, so the last
                        ' group's subtotal is added here, followed by the grand total from dbl2.
                        item = New ListViewItem()
                        item.Text = "小计: "
                        item.SubItems.Add(" ")
                        item.SubItems.Add(Trim(dbl1.ToString))
                        item.BackColor = Color.WhiteSmoke

                        item.UseItemStyleForSubItems = True
                        ListView1.Items.Add(item)

                        item = New ListViewItem()
                        item.Text = "合计: "
                        item.SubItems.Add(" ")
                        item.SubItems.Add(Trim(dbl2.ToString))
                        item.BackColor = Color.Linen
                        item.UseItemStyleForSubItems = True
                        ListView1.Items.Add(item)

                    End If
                End If
                mds.Clear()
            End If
        End If


        '2. sum

        sqlstr = "SELECT COUNT(Bill_No)AS BillCount,Sum(ManCount)AS ManCount,Sum(ItemValue)AS SumValue,Sum(ShouldValue)AS SumRateVal,Sum(FactValue)AS SumFactVal,Sum(AllBillRate)AS SumAllBillVal FROM TCP_Bill_Inform"
        ' Without GROUP BY these aggregates return exactly one row even when no bill matches; the
        ' SUM columns are then null and show as 0 below.
        sqlstr = sqlstr & " Where BillState=2 And ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox1.Text) <> "<所有>" Then sqlstr = sqlstr & " And ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        If strDepartListNo = "0" Then
            sqlstr = sqlstr & " And Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " And DListNo=" & strDepartListNo
        End If

        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            ''数据检索成功

            If (Not mds Is Nothing) AndAlso mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                ''检索成功 
                item = New ListViewItem()
                item.Text = " "
                item.SubItems.Add(" ")
                item.SubItems.Add(" ")
                ' Blank spacer row separating this block from the payment section, marked with the
                ' Tag "--".
                item.Tag = "--"
                ListView1.Items.Add(item)

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillCount")) Then
                    dbl3 = CDbl(mds.Tables(0).Rows(0).Item("BillCount"))
                Else
                    dbl3 = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) Then
                    dbl1 = CDbl(mds.Tables(0).Rows(0).Item("SumValue"))
                Else
                    dbl1 = 0
                End If
                item = New ListViewItem()
                ' Each summary row pairs a figure in the first column with a labelled amount: bill
                ' count with consumed amount (ItemValue), person count with the discounted amount
                ' (ShouldValue), and rounding-off (AllBillRate) with the amount received
                ' (FactValue).
                item.Text = "单据数：" & Trim(dbl3.ToString)
                item.SubItems.Add("消费金额")
                item.SubItems.Add(Trim(dbl1.ToString))
                ListView1.Items.Add(item)

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("ManCount")) Then
                    dbl3 = CDbl(mds.Tables(0).Rows(0).Item("ManCount"))
                Else
                    dbl3 = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumRateVal")) Then
                    dbl1 = CDbl(mds.Tables(0).Rows(0).Item("SumRateVal"))
                Else
                    dbl1 = 0
                End If
                item = New ListViewItem()
                item.Text = "总人数：" & Trim(dbl3.ToString)
                item.SubItems.Add("折后金额")
                item.SubItems.Add(Trim(dbl1.ToString))
                ListView1.Items.Add(item)

                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumAllBillVal")) Then
                    dbl3 = CDbl(mds.Tables(0).Rows(0).Item("SumAllBillVal"))
                Else
                    dbl3 = 0
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumFactVal")) Then
                    dbl1 = CDbl(mds.Tables(0).Rows(0).Item("SumFactVal"))
                Else
                    dbl1 = 0
                End If
                item = New ListViewItem()
                item.Text = "抹零额：" & Trim(dbl3.ToString)
                item.SubItems.Add("实收金额")
                item.SubItems.Add(Trim(dbl1.ToString))
                ListView1.Items.Add(item)
            End If
            mds.Clear()
        End If

        ' dbl1 was reused for single values in the summary block, so both accumulators are reset
        ' before the item-type totals: dbl1 for amounts and dbl2 for quantities.
        dbl2 = 0 : dbl1 = 0

        '2. packet detail

        sqlstr = "SELECT a.ItemType,Sum(a.ItemCount)As SumCount,Sum(a.ItemValue)AS SumValue FROM TCP_Bill_Item a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2"
        sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox1.Text) <> "<所有>" Then sqlstr = sqlstr & " And b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        If strDepartListNo = "0" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " And b.DListNo=" & strDepartListNo
        End If
        ' Groups item lines by their type across all matching bills; the cashier and department
        ' filters apply through the joined bill header.
        sqlstr = sqlstr & " Group By a.ItemType Order By a.ItemType ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            ''数据检索成功


            If Not mds Is Nothing Then
                ''数据检索成功


                If mds.Tables.Count > 0 Then
                    ''检索成功 
                    j = mds.Tables(0).Rows.Count
                    ' If no item rows match, the whole section, spacer and header included, is
                    ' left out.
                    If j > 0 Then
                        j = j - 1
                        ''产生统计列
                        item = New ListViewItem()
                        item.Text = " "
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        item.Tag = "--"
                        ListView1.Items.Add(item)

                        item = New ListViewItem()
                        item.Text = "项目类型"
                        ' The header and data columns put the amount before the quantity, the
                        ' reverse of the SELECT order.
                        item.SubItems.Add("项目金额")
                        item.SubItems.Add("项目数量")
                        item.Font = LabelT1.Font
                        item.UseItemStyleForSubItems = True
                        ListView1.Items.Add(item)

                        For k = 0 To j
                            item = New ListViewItem()

                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("ItemType")) Then
                                item.Text = Trim(mds.Tables(0).Rows(k).Item("ItemType"))
                            Else
                                item.Text = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumValue")) Then
                                dbl3 = CDbl(mds.Tables(0).Rows(k).Item("SumValue"))
                                dbl1 = dbl1 + dbl3
                                item.SubItems.Add(Trim(dbl3.ToString))
                            Else
                                item.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumCount")) Then
                                dbl3 = CDbl(mds.Tables(0).Rows(k).Item("SumCount"))
                                dbl2 = dbl2 + dbl3
                                item.SubItems.Add(Trim(dbl3.ToString))
                            Else
                                item.SubItems.Add(" ")
                            End If


                            ListView1.Items.Add(item)
                        Next
                        ''合计
                        item = New ListViewItem()
                        ' The total row sums only non-null values: amounts in the second column
                        ' and quantities in the third.
                        item.Text = "合计: "
                        item.SubItems.Add(Trim(dbl1.ToString))
                        item.SubItems.Add(Trim(dbl2.ToString))
                        item.BackColor = Color.Linen
                        item.UseItemStyleForSubItems = True
                        ListView1.Items.Add(item)
                    End If
                End If

                mds.Clear()
            End If
        End If


        ' Resets the accumulators because the item-name section keeps its own totals separate from
        ' the item-type section.
        dbl2 = 0 : dbl1 = 0
        sqlstr = "SELECT a.ItemName,Sum(a.ItemCount)As SumCount,Sum(a.ItemValue)AS SumValue FROM TCP_Bill_Item a,TCP_Bill_Inform b WHERE a.Bill_No=b.Bill_No And b.BillState=2"
        sqlstr = sqlstr & " And b.ReckonTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "' And b.ReckonTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(ComboBox1.Text) <> "<所有>" Then sqlstr = sqlstr & " And b.ReckonMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        If strDepartListNo = "0" Then
            sqlstr = sqlstr & " And b.Chain_No='" & Replace(Trim(main_ParamList.m_strSelChainNo), "'", "''") & "'"
        Else
            sqlstr = sqlstr & " And b.DListNo=" & strDepartListNo
        End If
        ' Same query as the type section but grouped by ItemName, so the two sections show the
        ' same bills at two levels of detail.
        sqlstr = sqlstr & " Group By a.ItemName Order By a.ItemName ASC"

        mds = GetDateSet(sqlstr, True, False)

        If Not mds Is Nothing Then
            ''数据检索成功


            If Not mds Is Nothing Then
                ''数据检索成功


                If mds.Tables.Count > 0 Then
                    ''检索成功 
                    j = mds.Tables(0).Rows.Count
                    ' An empty result again skips the spacer, header and total rows.
                    If j > 0 Then
                        j = j - 1
                        ''产生统计列
                        item = New ListViewItem()
                        item.Text = " "
                        item.SubItems.Add(" ")
                        item.SubItems.Add(" ")
                        item.Tag = "--"
                        ListView1.Items.Add(item)

                        item = New ListViewItem()
                        item.Text = "项目名称"
                        item.SubItems.Add("项目金额")
                        item.SubItems.Add("项目数量")
                        item.Font = LabelT1.Font
                        item.UseItemStyleForSubItems = True
                        ListView1.Items.Add(item)

                        For k = 0 To j
                            item = New ListViewItem()

                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("ItemName")) Then
                                item.Text = Trim(mds.Tables(0).Rows(k).Item("ItemName"))
                            Else
                                item.Text = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumValue")) Then
                                dbl3 = CDbl(mds.Tables(0).Rows(k).Item("SumValue"))
                                dbl1 = dbl1 + dbl3
                                item.SubItems.Add(Trim(dbl3.ToString))
                            Else
                                item.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SumCount")) Then
                                dbl3 = CDbl(mds.Tables(0).Rows(k).Item("SumCount"))
                                dbl2 = dbl2 + dbl3
                                item.SubItems.Add(Trim(dbl3.ToString))
                            Else
                                item.SubItems.Add(" ")
                            End If


                            ListView1.Items.Add(item)
                        Next
                        ''合计
                        item = New ListViewItem()
                        item.Text = "合计: "
                        item.SubItems.Add(Trim(dbl1.ToString))
                        item.SubItems.Add(Trim(dbl2.ToString))
                        item.BackColor = Color.Linen
                        item.UseItemStyleForSubItems = True
                        ListView1.Items.Add(item)

                    End If
                End If

                ' Releases this section's rows; mds stays assigned for the next caller.
                mds.Clear()
            End If
        End If


        ' The saved index points into the old list, so it selects whatever row now sits at that
        ' position, and nothing is selected when the new list is shorter.
        If ListView1.Items.Count > i Then ListView1.Items(i).Selected = True
        item = Nothing
        ' Reached only when every section completed without error.
        m_blnHaveRef(0) = True
        Exit Sub
SubErr:
        ' On error, rows already added stay in ListView1 and the selection is not restored.
        item = Nothing
        ' The error is shown. The user sees the partly built list.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        ' Resets the error state so the error does not carry over after the procedure returns.
        Err.Clear()
    End Sub
End Class
