'营业收银/结账记录/付款方式报表: 餐饮(frmGPMealReport)、桑拿(frmGPSnReport)、部门(frmGPCommPosReport)
'共用的填表过程, 读各营业点的单据表与结账表
Friend Module mdlGPBillReport

    '单据表查询条件: 结账时间在两日期之间, 分店, 部门(部门字段为空时不过滤)
    Private Function GetBillWhere(ByVal p_strDateField As String, ByVal p_datStart As Date, ByVal p_datEnd As Date, _
                                  ByVal p_strChainNo As String, ByVal p_strDepartField As String, ByVal p_strDepartName As String) As String
        ' Builds the filter text shared by all three report fills; it starts with a space so
        ' callers can append it straight after "AND" or "WHERE", and it always refers to the bill
        ' table by the alias a.
        Dim l_strWhere As String
        l_strWhere = " a." & p_strDateField & ">='" & p_datStart.ToString("yyyy-MM-dd") & "'"
        ' The end day is widened to 23:59:59 so bills closed during the last day still match;
        ' start day D and end day E give a.field>='D' AND a.field<='E 23:59:59'.
        l_strWhere = l_strWhere & " AND a." & p_strDateField & "<='" & p_datEnd.ToString("yyyy-MM-dd") & " 23:59:59'"
        If Trim(p_strChainNo).Length > 0 Then
            ' The branch number is trimmed and each single quote is doubled before it goes inside
            ' the quoted literal.
            l_strWhere = l_strWhere & " AND a.Chain_No='" & Replace(Trim(p_strChainNo), "'", "''") & "'"
        End If
        ' Both parts are needed: a report with no department column passes an empty field name,
        ' and a blank department name means every department.
        If p_strDepartField.Length > 0 And Trim(p_strDepartName).Length > 0 Then
            l_strWhere = l_strWhere & " AND a." & p_strDepartField & "='" & Replace(Trim(p_strDepartName), "'", "''") & "'"
        End If
        GetBillWhere = l_strWhere
    End Function

    Private Function GetDbl(ByVal p_objValue As Object) As Double
        ' A null amount or type counts as 0, so null sums add nothing to the cells or totals.
        If IsDBNull(p_objValue) Then Return 0
        Return CDbl(p_objValue)
    End Function

    '营业收银报表: 每单一行, 每种付款方式一列, 末列合计, 末行合计
    Public Sub FillBillPayFor(ByVal p_lvList As ListView, ByVal p_strBillTable As String, ByVal p_strReckonTable As String, _
                              ByVal p_strDateField As String, ByVal p_datStart As Date, ByVal p_datEnd As Date, _
                              ByVal p_strChainNo As String, ByVal p_strDepartField As String, ByVal p_strDepartName As String)
        ' Runs two queries: the first decides the columns and the second fills one row per bill,
        ' so both must use the same filter for the amounts to find their columns.
        Dim l_objDs As DataSet
        Dim l_objItem As ListViewItem = Nothing
        Dim l_strBillNo As String
        Dim l_strLastBill As String
        Dim l_intCol As Integer
        Dim l_intI As Integer
        Dim l_dblTotal() As Double
        Dim l_dblValue As Double

        p_lvList.Items.Clear()
        p_lvList.Columns.Clear()
        p_lvList.Columns.Add("单号", 150)
        ' DISTINCT payment types, sorted, become the middle columns in that order; only types that
        ' appear in the chosen period get a column.
        sqlstr = "SELECT DISTINCT b.PayForType FROM " & p_strBillTable & " a," & p_strReckonTable & " b WHERE a.Bill_No=b.Bill_No AND" _
               & GetBillWhere(p_strDateField, p_datStart, p_datEnd, p_strChainNo, p_strDepartField, p_strDepartName) & " ORDER BY b.PayForType ASC"
        l_objDs = GetDateSet(sqlstr, True, False)
        ' If this query fails, the list is left cleared with only the bill-number column.
        If l_objDs Is Nothing Then Exit Sub
        If l_objDs.Tables.Count = 0 Then Exit Sub
        For l_intI = 0 To l_objDs.Tables(0).Rows.Count - 1
            If IsDBNull(l_objDs.Tables(0).Rows(l_intI).Item("PayForType")) Then
                p_lvList.Columns.Add("", 90, HorizontalAlignment.Right)
            Else
                p_lvList.Columns.Add(Trim(l_objDs.Tables(0).Rows(l_intI).Item("PayForType")), 90, HorizontalAlignment.Right)
            End If
        Next
        p_lvList.Columns.Add("合计", 90, HorizontalAlignment.Right)
        ' Sized to the column count so totals can be indexed by column position; index 0 (the
        ' bill-number column) is never filled or read.
        ReDim l_dblTotal(p_lvList.Columns.Count - 1)

        sqlstr = "SELECT a.Bill_No,b.PayForType,SUM(b.PayForVal)AS SumPayVal FROM " & p_strBillTable & " a," & p_strReckonTable & " b WHERE a.Bill_No=b.Bill_No AND" _
               & GetBillWhere(p_strDateField, p_datStart, p_datEnd, p_strChainNo, p_strDepartField, p_strDepartName) _
               & " GROUP BY a.Bill_No,b.PayForType ORDER BY a.Bill_No ASC"
        l_objDs = GetDateSet(sqlstr, True, False)
        If l_objDs Is Nothing Then Exit Sub
        If l_objDs.Tables.Count = 0 Then Exit Sub
        l_strLastBill = Nothing
        For l_intI = 0 To l_objDs.Tables(0).Rows.Count - 1
            With l_objDs.Tables(0).Rows(l_intI)
                l_strBillNo = If(IsDBNull(.Item("Bill_No")), "", Trim(.Item("Bill_No")))
                ' A new list row, with an empty cell for every column, starts only when the bill
                ' number changes. For example, rows (B1, cash, 100), (B1, card, 50), (B2, cash,
                ' 80) make two list rows, B1 and B2.
                If l_strLastBill Is Nothing OrElse l_strBillNo <> l_strLastBill Then
                    l_objItem = p_lvList.Items.Add(l_strBillNo)
                    For l_intCol = 1 To p_lvList.Columns.Count - 1
                        l_objItem.SubItems.Add("")
                    Next
                    l_strLastBill = l_strBillNo
                End If
                ' Finds the column whose title equals this row's trimmed payment type; the search
                ' stops before the last column, which holds the total.
                For l_intCol = 1 To p_lvList.Columns.Count - 2
                    If p_lvList.Columns(l_intCol).Text = If(IsDBNull(.Item("PayForType")), "", Trim(.Item("PayForType"))) Then Exit For
                Next
                l_dblValue = GetDbl(.Item("SumPayVal"))
                ' The amount is added to what the cell already shows and also to the row's total
                ' cell; for B1 above, the row ends as cash 100, card 50, total 150.
                l_objItem.SubItems(l_intCol).Text = (main_ParamList.StringToDouble(l_objItem.SubItems(l_intCol).Text) + l_dblValue).ToString
                l_objItem.SubItems(p_lvList.Columns.Count - 1).Text = (main_ParamList.StringToDouble(l_objItem.SubItems(p_lvList.Columns.Count - 1).Text) + l_dblValue).ToString
                l_dblTotal(l_intCol) += l_dblValue
                l_dblTotal(p_lvList.Columns.Count - 1) += l_dblValue
            End With
        Next
        l_objItem = p_lvList.Items.Add("合计")
        l_objItem.BackColor = Color.Cyan
        For l_intCol = 1 To p_lvList.Columns.Count - 1
            l_objItem.SubItems.Add(l_dblTotal(l_intCol).ToString)
        Next
    End Sub

    '结账记录报表: 每单一行, 列按 p_strFields(字段名; "#PAY" 为付款说明; 表中没有的字段留空)
    Public Sub FillBillReckonList(ByVal p_lvList As ListView, ByVal p_strBillTable As String, ByVal p_strReckonTable As String, _
                                  ByVal p_strDateField As String, ByVal p_datStart As Date, ByVal p_datEnd As Date, _
                                  ByVal p_strChainNo As String, ByVal p_strDepartField As String, ByVal p_strDepartName As String, _
                                  ByVal p_strFields() As String)
        ' Only the rows are cleared, so the caller must already have set up the columns in the
        ' same order as p_strFields.
        Dim l_objDs As DataSet
        Dim l_objPay As New Dictionary(Of String, String)
        Dim l_objItem As ListViewItem
        Dim l_objRow As DataRow
        Dim l_strBillNo As String
        Dim l_strText As String
        Dim l_intI As Integer
        Dim l_intCol As Integer

        p_lvList.Items.Clear()
        ' First collects each bill's payment text. If this query fails, the report still fills,
        ' and the #PAY cells stay empty.
        sqlstr = "SELECT a.Bill_No,b.PayForType,SUM(b.PayForVal)AS SumPayVal FROM " & p_strBillTable & " a," & p_strReckonTable & " b WHERE a.Bill_No=b.Bill_No AND" _
               & GetBillWhere(p_strDateField, p_datStart, p_datEnd, p_strChainNo, p_strDepartField, p_strDepartName) _
               & " GROUP BY a.Bill_No,b.PayForType ORDER BY a.Bill_No ASC,b.PayForType ASC"
        l_objDs = GetDateSet(sqlstr, True, False)
        If Not l_objDs Is Nothing AndAlso l_objDs.Tables.Count > 0 Then
            For Each l_objRow In l_objDs.Tables(0).Rows
                l_strBillNo = Trim(l_objRow.Item("Bill_No").ToString)
                l_strText = Trim(l_objRow.Item("PayForType").ToString) & ":" & GetDbl(l_objRow.Item("SumPayVal")).ToString
                If l_objPay.ContainsKey(l_strBillNo) Then
                    l_objPay(l_strBillNo) = l_objPay(l_strBillNo) & "," & l_strText
                Else
                    l_objPay.Add(l_strBillNo, l_strText)
                End If
            Next
        End If

        ' Selects every bill column, so any field name in p_strFields can be read, ordered by the
        ' date field and then the bill number.
        sqlstr = "SELECT a.* FROM " & p_strBillTable & " a WHERE" _
               & GetBillWhere(p_strDateField, p_datStart, p_datEnd, p_strChainNo, p_strDepartField, p_strDepartName) _
               & " ORDER BY a." & p_strDateField & " ASC,a.Bill_No ASC"
        l_objDs = GetDateSet(sqlstr, True, False)
        If l_objDs Is Nothing Then Exit Sub
        If l_objDs.Tables.Count = 0 Then Exit Sub
        For l_intI = 0 To l_objDs.Tables(0).Rows.Count - 1
            l_objRow = l_objDs.Tables(0).Rows(l_intI)
            l_objItem = Nothing
            ' The first field becomes the row's item text and each later field becomes a sub-item.
            ' With an empty p_strFields no rows are added at all.
            For l_intCol = 0 To p_strFields.Length - 1
                l_strText = ""
                If p_strFields(l_intCol) = "#PAY" Then
                    l_strBillNo = Trim(l_objRow.Item("Bill_No").ToString)
                    If l_objPay.ContainsKey(l_strBillNo) Then l_strText = l_objPay(l_strBillNo)
                ElseIf l_objDs.Tables(0).Columns.Contains(p_strFields(l_intCol)) Then
                    If Not IsDBNull(l_objRow.Item(p_strFields(l_intCol))) Then
                        ' Date values are shown to the minute; other values are shown as trimmed
                        ' text; null values and fields the table lacks stay empty.
                        If TypeOf l_objRow.Item(p_strFields(l_intCol)) Is Date Then
                            l_strText = CDate(l_objRow.Item(p_strFields(l_intCol))).ToString("yyyy-MM-dd HH:mm")
                        Else
                            l_strText = Trim(l_objRow.Item(p_strFields(l_intCol)).ToString)
                        End If
                    End If
                End If
                If l_objItem Is Nothing Then
                    l_objItem = p_lvList.Items.Add(l_strText)
                Else
                    l_objItem.SubItems.Add(l_strText)
                End If
            Next
        Next
    End Sub

    '付款方式报表: 每种付款方式、分店一行: 金额, 整单折扣
    Public Sub FillBillPayForType(ByVal p_lvList As ListView, ByVal p_strBillTable As String, ByVal p_strReckonTable As String, _
                                  ByVal p_strDateField As String, ByVal p_datStart As Date, ByVal p_datEnd As Date, _
                                  ByVal p_strChainNo As String, ByVal p_strDepartField As String, ByVal p_strDepartName As String)
        Dim l_objDs As DataSet
        Dim l_objItem As ListViewItem
        Dim l_objRow As DataRow
        Dim l_dblSum As Double
        Dim l_dblRate As Double

        ' As in the other reports, the columns are left as the caller set them up: payment type,
        ' amount, whole-bill discount, branch.
        p_lvList.Items.Clear()
        ' Groups by payment type and branch, so a type used in two branches gives two rows.
        sqlstr = "SELECT b.PayForType,a.Chain_No,SUM(b.PayForVal)AS SumPayVal,SUM(a.AllBillRate)AS SumAllBillRate FROM " & p_strBillTable & " a," & p_strReckonTable & " b" _
               & " WHERE a.Bill_No=b.Bill_No AND" & GetBillWhere(p_strDateField, p_datStart, p_datEnd, p_strChainNo, p_strDepartField, p_strDepartName) _
               & " GROUP BY b.PayForType,a.Chain_No ORDER BY b.PayForType ASC,a.Chain_No ASC"
        l_objDs = GetDateSet(sqlstr, True, False)
        If l_objDs Is Nothing Then Exit Sub
        If l_objDs.Tables.Count = 0 Then Exit Sub
        For Each l_objRow In l_objDs.Tables(0).Rows
            l_objItem = p_lvList.Items.Add(Trim(l_objRow.Item("PayForType").ToString))
            l_objItem.SubItems.Add(GetDbl(l_objRow.Item("SumPayVal")).ToString)
            l_objItem.SubItems.Add(GetDbl(l_objRow.Item("SumAllBillRate")).ToString)
            l_objItem.SubItems.Add(Trim(l_objRow.Item("Chain_No").ToString))
            ' The grand totals add the group sums, with nulls counted as 0 by GetDbl.
            l_dblSum += GetDbl(l_objRow.Item("SumPayVal"))
            l_dblRate += GetDbl(l_objRow.Item("SumAllBillRate"))
        Next
        l_objItem = p_lvList.Items.Add("合计")
        l_objItem.BackColor = Color.Cyan
        l_objItem.SubItems.Add(l_dblSum.ToString)
        l_objItem.SubItems.Add(l_dblRate.ToString)
        ' The branch cell of the totals row is empty, so the row has as many cells as the data
        ' rows.
        l_objItem.SubItems.Add("")
    End Sub
End Module
