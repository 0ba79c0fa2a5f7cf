' Fills the lower part of the report list with business totals and payment totals for the current
' chain, then fills the summary columns of the first ten rows. RefreshHotelBusiness runs one UNION
' query through GetDateSet into the form-level DataSet mds. It appends business-item rows with a
' subtotal and lays payment-type rows into columns 3 and 4 of those same rows, adding rows only
' when they run out. Each payment amount is added into form-level accumulators such as
' m_fltCashVal and m_fltHotelSum, which this code never resets, and the m_flt...Last fields are
' read but set elsewhere. The first ten rows must already exist when it runs.
Partial Public Class frmReportPayUpB
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' The query returns two kinds of rows, tagged by the constant MRID column: 1 for business-item
    ''' sums (Item_Value grouped by Item_Name) and 3 for payment sums (PayFor_Value grouped by
    ''' PayFor_Type). Ordering by MRID puts every 1 row before every 3 row, and the loop relies on
    ''' that to emit the business subtotal once, when the first 3 row arrives.
    ''' </summary>
    Private Sub RefreshHotelBusiness()
        On Error GoTo PROC_ERR
        Dim dblFinanceVal As Double
        Dim dblHotelSum As Double = 0
        Dim dblSumVal As Double = 0
        Dim lngMRID As Integer
        Dim strItemName As String
        Dim vj As Integer
        ' Index of the last row present before this call; payment rows are written starting one
        ' past it. intListSpace starts equal and then tracks the index of the last row appended by
        ' the business part, so comparing the two tells whether a payment slot already exists.
        Dim lngListItemNum As Integer = ListView1.Items.Count - 1
        Dim intListSpace As Integer
        intListSpace = lngListItemNum
        ' lngFuncCount counts payment slots used so far. lngtMRID remembers the MRID of the
        ' previous row, which detects the switch from business rows to payment rows and tells the
        ' code after the loop which kind came last.
        Dim lngFuncCount As Integer = 0
        Dim lngtMRID As Integer = 0
        '这里的收款统计只统计跟单位往来账，客人消费帐不计入收款统计
        If Me.m_blnIsNewFlag Then
            ' New report: only records not yet assigned to a settlement (PayUpListNo=0) with
            ' TradeTime up to the chosen DateTime1 value, and the payment half also keeps only
            ' Credit_Flag 0 or 2.
            sqlstr = "SELECT 1 AS MRID,a.Item_Name,SUM(a.Item_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            ' Single quotes in the chain number are doubled so the value stays within its SQL
            ' literal; the date is compared as yyyy-MM-dd HH:mm:ss text.
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.PayUpListNo=0 AND a.TradeTime<='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.Item_Value<>0"
            sqlstr = sqlstr & " GROUP BY a.Item_Name"
            sqlstr = sqlstr & " UNION SELECT 3 AS MRID,a.PayFor_Type AS Item_Name,SUM(a.PayFor_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.PayUpListNo=0 AND a.TradeTime<='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.PayFor_Value<>0 AND (a.Credit_Flag=0 OR a.Credit_Flag=2) GROUP BY a.PayFor_Type ORDER BY MRID ASC,a.Item_Name ASC"
        Else
            ' Existing settlement: selects the records carrying the settlement number in
            ' m_strDefListNo, with no date bound and no Credit_Flag filter on payments.
            sqlstr = "SELECT 1 AS MRID,a.Item_Name,SUM(a.Item_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            ' Val turns text it cannot read as a number into 0, which CLng keeps, so a blank
            ' number selects PayUpListNo=0 records.
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.PayUpListNo=" & CLng(Val(Trim(m_strDefListNo)))
            sqlstr = sqlstr & " AND a.Item_Value<>0 GROUP BY a.Item_Name"
            sqlstr = sqlstr & " UNION SELECT 3 AS MRID,a.PayFor_Type AS Item_Name,SUM(a.PayFor_Value)AS SumValue FROM TR_Consume_List a,TR_Order_Inform b"
            sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.PayUpListNo=" & CLng(Val(m_strDefListNo))
            sqlstr = sqlstr & " AND a.PayFor_Value<>0 GROUP BY a.PayFor_Type ORDER BY MRID ASC,a.Item_Name ASC"
        End If
        ' Clearing drops rows left from an earlier query before mds is replaced by the new result.
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim lngDateSpace As Integer = mds.Tables(0).Rows.Count
                    For vj = 0 To lngDateSpace - 1
                        ' A null MRID becomes 0, which matches neither branch below, so that row
                        ' is skipped. Null or empty names become "其他", which later falls into the
                        ' Case Else bucket.
                        If Not IsDBNull(mds.Tables(0).Rows(vj).Item("MRID")) Then
                            lngMRID = CType(mds.Tables(0).Rows(vj).Item("MRID"), Integer)
                        Else
                            lngMRID = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(vj).Item("Item_Name")) Then
                            strItemName = CType(mds.Tables(0).Rows(vj).Item("Item_Name"), String)
                        Else
                            strItemName = ""
                        End If
                        If strItemName = "" Then
                            strItemName = "其他"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(vj).Item("SumValue")) Then
                            dblFinanceVal = CType(mds.Tables(0).Rows(vj).Item("SumValue"), Double)
                        Else
                            dblFinanceVal = 0
                        End If
                        ' Business rows go into a new row: name in column 0, amount in column 1,
                        ' and columns 2 to 4 blank so payment data can be written there later.
                        If lngMRID = 1 Then '单位往来帐
                            Dim rowX As New ListViewItem
                            rowX.Text = strItemName
                            rowX.SubItems.Add(Trim(dblFinanceVal.ToString))
                            rowX.SubItems.Add(" ")
                            rowX.SubItems.Add(" ")
                            rowX.SubItems.Add(" ")
                            rowX.BackColor = Color.Cyan
                            ' UseItemStyleForSubItems must be False for per-column BackColor
                            ' settings to show; while True the item's own style applies to every
                            ' column.
                            rowX.UseItemStyleForSubItems = False
                            ListView1.Items.Add(rowX)
                            dblHotelSum = dblHotelSum + dblFinanceVal
                            ' dblHotelSum is the subtotal for this call only; m_fltHotelSum is the
                            ' form-level running total used later to split amounts among the first
                            ' ten rows.
                            m_fltHotelSum = m_fltHotelSum + dblFinanceVal
                            intListSpace = intListSpace + 1
                            lngtMRID = lngMRID
                        ElseIf lngMRID = 3 Then '收款信息
                            ' First payment row after business rows: append the business subtotal
                            ' row before any payment is placed, and count it in intListSpace so a
                            ' payment can also use its columns 3 and 4.
                            If lngtMRID = 1 Then
                                Dim rowX As New ListViewItem
                                rowX.Text = "合计:"
                                rowX.SubItems.Add(Trim(dblHotelSum.ToString))
                                rowX.SubItems.Add(" ")
                                rowX.SubItems.Add(" ")
                                rowX.SubItems.Add(" ")
                                rowX.BackColor = Color.Cyan
                                rowX.SubItems(1).BackColor = Color.Cyan
                                rowX.UseItemStyleForSubItems = False
                                ListView1.Items.Add(rowX)
                                intListSpace = intListSpace + 1
                            End If
                            lngtMRID = lngMRID
                            lngFuncCount = lngFuncCount + 1
                            ' The slot index is lngListItemNum + lngFuncCount. Example: ten rows
                            ' at the start (lngListItemNum 9), two business rows (indices 10, 11)
                            ' and the subtotal (12) give intListSpace 12; payments 1 to 3 fill
                            ' rows 10 to 12, and the fourth gives 13 > 12, so a new row holding
                            ' only columns 3 and 4 is appended. Appended rows do not raise
                            ' intListSpace while lngFuncCount keeps growing, so every later
                            ' payment also appends.
                            If lngFuncCount + lngListItemNum > intListSpace Then
                                Dim rowX As New ListViewItem
                                rowX.Text = " "
                                rowX.SubItems.Add(" ")
                                rowX.SubItems.Add(" ")
                                rowX.SubItems.Add(strItemName)
                                rowX.SubItems.Add(Trim(dblFinanceVal.ToString))
                                rowX.SubItems(3).BackColor = Color.Cyan
                                rowX.UseItemStyleForSubItems = False
                                ListView1.Items.Add(rowX)
                            Else
                                ' Reuses an existing row: only columns 3 and 4 change, leaving the
                                ' business data in columns 0 and 1.
                                ListView1.Items(lngListItemNum + lngFuncCount).SubItems(3).Text = strItemName
                                ListView1.Items(lngListItemNum + lngFuncCount).SubItems(4).Text = Trim(dblFinanceVal.ToString)
                                ListView1.Items(lngListItemNum + lngFuncCount).SubItems(3).BackColor = Color.Cyan
                            End If
                            ' The payment total is rounded to two decimals at each step, while the
                            ' per-type accumulators below are not rounded.
                            dblSumVal = System.Math.Round(dblSumVal + dblFinanceVal, 2)
                            ' Matches the payment type name exactly; any other name, including
                            ' "其他", adds to m_fltOtherVal. m_fltSumVal then receives every payment
                            ' whatever its type.
                            Select Case strItemName
                                Case "现金"
                                    m_fltCashVal = m_fltCashVal + dblFinanceVal
                                Case "信用卡"
                                    m_fltCreditVal = m_fltCreditVal + dblFinanceVal
                                Case "会员卡"
                                    m_fltVIPVal = m_fltVIPVal + dblFinanceVal
                                Case "挂账"
                                    m_fltHangVal = m_fltHangVal + dblFinanceVal
                                Case "抵用券"
                                    m_fltTicketVal = m_fltTicketVal + dblFinanceVal
                                Case "微信"
                                    m_fltWXVal = m_fltWXVal + dblFinanceVal
                                Case "支付宝"
                                    m_fltALIVal = m_fltALIVal + dblFinanceVal
                                Case "扫码支付"
                                    m_fltSMVal = m_fltSMVal + dblFinanceVal
                                Case Else
                                    m_fltOtherVal = m_fltOtherVal + dblFinanceVal
                            End Select
                            m_fltSumVal = m_fltSumVal + dblFinanceVal
                        End If
                    Next vj
                End If
            End If
            ' Releases the rows once read; mds itself stays assigned.
            mds.Clear()
        End If
        ' If payments came last, the payment "合计:" goes into the next slot using the same
        ' existing-or-append test; in the example above, three payments leave lngFuncCount 3, so
        ' it becomes 4, index 13 exceeds 12, and a row is appended.
        If lngtMRID = 3 Then
            lngFuncCount = lngFuncCount + 1
            If lngFuncCount + lngListItemNum > intListSpace Then
                Dim rowX As New ListViewItem
                rowX.Text = " "
                rowX.SubItems.Add(" ")
                rowX.SubItems.Add(" ")
                rowX.SubItems.Add("合计:")
                rowX.SubItems.Add(Trim(dblSumVal.ToString))
                rowX.SubItems(3).BackColor = Color.Cyan
                rowX.SubItems(4).BackColor = Color.Cyan
                rowX.UseItemStyleForSubItems = False
                ListView1.Items.Add(rowX)
            Else
                ListView1.Items(lngListItemNum + lngFuncCount).SubItems(3).Text = "合计:"
                ListView1.Items(lngListItemNum + lngFuncCount).SubItems(4).Text = Trim(dblSumVal.ToString)
                ListView1.Items(lngListItemNum + lngFuncCount).SubItems(3).BackColor = Color.Cyan
                ListView1.Items(lngListItemNum + lngFuncCount).SubItems(4).BackColor = Color.Cyan
                ListView1.Items(lngListItemNum + lngFuncCount).UseItemStyleForSubItems = False
            End If
        ElseIf lngtMRID = 1 Then
            ' Only business rows came back, so the business subtotal normally added on the first
            ' payment row is added here. If the query returned nothing, lngtMRID is still 0 and no
            ' total row is added.
            Dim rowX As New ListViewItem
            rowX.Text = "合计:"
            rowX.SubItems.Add(Trim(dblHotelSum.ToString))
            rowX.SubItems.Add(" ")
            rowX.SubItems.Add(" ")
            rowX.SubItems.Add(" ")
            rowX.BackColor = Color.Cyan
            rowX.SubItems(1).BackColor = Color.Cyan
            rowX.UseItemStyleForSubItems = False
            ListView1.Items.Add(rowX)
            intListSpace = intListSpace + 1
        End If
        ' Column 2 of rows 0 to 9 receives the form-level accumulators in this order: cash, credit
        ' card, member card, on-account, voucher, WeChat, Alipay, scan payment, other and total.
        ' With fewer than ten rows these indexes fail, and the error handler turns that into a
        ' silent exit.
        ListView1.Items.Item(0).SubItems(2).Text = Trim(m_fltCashVal.ToString)
        ListView1.Items.Item(1).SubItems(2).Text = Trim(m_fltCreditVal.ToString)
        ListView1.Items.Item(2).SubItems(2).Text = Trim(m_fltVIPVal.ToString)
        ListView1.Items.Item(3).SubItems(2).Text = Trim(m_fltHangVal.ToString)
        ListView1.Items.Item(4).SubItems(2).Text = Trim(m_fltTicketVal.ToString)
        ListView1.Items.Item(5).SubItems(2).Text = Trim(m_fltWXVal.ToString)
        ListView1.Items.Item(6).SubItems(2).Text = Trim(m_fltALIVal.ToString)
        ListView1.Items.Item(7).SubItems(2).Text = Trim(m_fltSMVal.ToString)
        ListView1.Items.Item(8).SubItems(2).Text = Trim(m_fltOtherVal.ToString)
        ListView1.Items.Item(9).SubItems(2).Text = Trim(m_fltSumVal.ToString)
        dblFinanceVal = m_fltHotelSum
        ' Column 3 distributes m_fltHotelSum; a negative sum goes wholly to row 0, and row 9 shows
        ' the same sum.
        If dblFinanceVal < 0 Then
            ListView1.Items.Item(0).SubItems(3).Text = Trim(dblFinanceVal.ToString)
            ListView1.Items.Item(9).SubItems(3).Text = Trim(m_fltHotelSum.ToString)
        Else
            ' Otherwise rows 8 down to 1 get each type's current plus Last amount, each subtracted
            ' from the sum, and row 0 takes what is left. Example: m_fltHotelSum 1000, other 100
            ' in total, credit 300 in total, all else 0: row 8 shows 100, row 1 shows 300, row 0
            ' shows 600 and row 9 shows 1000. Row 0 goes negative when the subtracted amounts
            ' exceed the sum.
            ListView1.Items.Item(8).SubItems(3).Text = Trim((m_fltOtherVal + m_fltOtherValLast).ToString)
            dblFinanceVal = dblFinanceVal - (m_fltOtherVal + m_fltOtherValLast)
            ListView1.Items.Item(7).SubItems(3).Text = Trim((m_fltSMVal + m_fltSMValLast).ToString)
            dblFinanceVal = dblFinanceVal - (m_fltSMVal + m_fltSMValLast)
            ListView1.Items.Item(6).SubItems(3).Text = Trim((m_fltALIVal + m_fltALIValLast).ToString)
            dblFinanceVal = dblFinanceVal - (m_fltALIVal + m_fltALIValLast)
            ListView1.Items.Item(5).SubItems(3).Text = Trim((m_fltWXVal + m_fltWXValLast).ToString)
            dblFinanceVal = dblFinanceVal - (m_fltWXVal + m_fltWXValLast)
            ListView1.Items.Item(4).SubItems(3).Text = Trim((m_fltTicketVal + m_fltTicketValLast).ToString)
            dblFinanceVal = dblFinanceVal - (m_fltTicketVal + m_fltTicketValLast)
            ListView1.Items.Item(3).SubItems(3).Text = Trim((m_fltHangVal + m_fltHangValLast).ToString)
            dblFinanceVal = dblFinanceVal - (m_fltHangVal + m_fltHangValLast)
            ListView1.Items.Item(2).SubItems(3).Text = Trim((m_fltVIPVal + m_fltVIPValLast).ToString)
            dblFinanceVal = dblFinanceVal - (m_fltVIPVal + m_fltVIPValLast)
            ListView1.Items.Item(1).SubItems(3).Text = Trim((m_fltCreditVal + m_fltCreditValLast).ToString)
            dblFinanceVal = dblFinanceVal - (m_fltCreditVal + m_fltCreditValLast)
            ListView1.Items.Item(0).SubItems(3).Text = Trim(dblFinanceVal.ToString)
            ListView1.Items.Item(9).SubItems(3).Text = Trim(m_fltHotelSum.ToString)
        End If
        '计算共累值
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(0).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(0).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(0).SubItems(3).Text)
        ' Column 4 of each of rows 0 to 9 is column 1 plus column 2 minus column 3, read back from
        ' the displayed text through StringToDouble, so it depends on whatever column 1 already
        ' held. Example: 50, 200 and 600 give -350.
        ListView1.Items.Item(0).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(1).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(1).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(1).SubItems(3).Text)
        ListView1.Items.Item(1).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(2).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(2).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(2).SubItems(3).Text)
        ListView1.Items.Item(2).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(3).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(3).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(3).SubItems(3).Text)
        ListView1.Items.Item(3).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(4).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(4).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(4).SubItems(3).Text)
        ListView1.Items.Item(4).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(5).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(5).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(5).SubItems(3).Text)
        ListView1.Items.Item(5).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(6).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(6).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(6).SubItems(3).Text)
        ListView1.Items.Item(6).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(7).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(7).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(7).SubItems(3).Text)
        ListView1.Items.Item(7).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(8).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(8).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(8).SubItems(3).Text)
        ListView1.Items.Item(8).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        dblFinanceVal = main_ParamList.StringToDouble(ListView1.Items.Item(9).SubItems(1).Text) + main_ParamList.StringToDouble(ListView1.Items.Item(9).SubItems(2).Text) - main_ParamList.StringToDouble(ListView1.Items.Item(9).SubItems(3).Text)
        ListView1.Items.Item(9).SubItems(4).Text = Trim(dblFinanceVal.ToString)
        Exit Sub
PROC_ERR:
        ' Any runtime error, including a failed query or a missing row, jumps here; the error is
        ' cleared and the method returns, leaving rows and accumulators as updated up to that
        ' point.
        Err.Clear()
        Exit Sub
    End Sub
End Class
