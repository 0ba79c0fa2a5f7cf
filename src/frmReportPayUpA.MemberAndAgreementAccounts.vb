' Rebuilds ListView3 as a settlement report for the current chain, using database sums. It has up
' to three sections, switched by CheckBox1, CheckBox4 and CheckBox5: member accounts,
' agreement-customer accounts and a count of settled orders. Each section writes its SQL into the
' shared sqlstr, loads it into the shared mds through GetDateSet, turns the rows of the first
' table into list items and clears mds before the next query reuses it. m_blnIsNewFlag chooses
' between rows whose PayUpListNo is 0 or NULL and rows whose PayUpListNo equals m_strDefListNo.
' Row kinds are marked in item Tag and SubItems(1).Tag values, and the previously selected row
' index is reselected after the rebuild.
Partial Public Class frmReportPayUpA
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Refills the list in a fixed order: member detail, member payment types, customer detail,
    ''' customer payment types, then the bill count. Each payment-type block runs only when its
    ''' detail block produced rows, which is tracked in bolIsShow. A section adds nothing when its
    ''' query returns Nothing, no table or no rows, and the sections after it still run.
    ''' </summary>
    Private Sub RefreshVIPAndHang()
        ' Any runtime or database error jumps to ErrHandle, which shows the error message, clears
        ' the error and returns. ListView3 then keeps whatever rows were added before the failure.
        On Error GoTo ErrHandle
        Dim bolIsShow As Boolean
        Dim dblTempValue As Double
        Dim s32Custom As Int32
        Dim i As Integer
        Dim intTempColor As Integer
        Dim lngCount As Integer
        Dim lngItem As Integer
        Dim litmTemp As ListViewItem
        Dim strTradeManName As String
        Dim strBeginTime As String
        Dim strEndTime As String
        Dim strSubNo As String
        Dim dblTempValue2 As Double
        Dim dblTempValue3 As Double

        ' intTempColor keeps the index of the row selected before the list is cleared, so the same
        ' position can be reselected at the end. With no selection it stays 0, and the first row
        ' of the rebuilt list is selected if there is one.
        i = 0
        intTempColor = 0
        If ListView3.SelectedItems.Count > 0 Then
            intTempColor = ListView3.SelectedItems.Item(0).Index
        End If

        ListView3.Items.Clear()
        ' The trimmed combo text becomes the operator filter that the queries below use.
        strTradeManName = Trim(ComboBox1.Text)
        strBeginTime = DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        ' strEndTime is placed in the SQL as a quoted yyyy-MM-dd HH:mm:ss string and is the upper
        ' bound on trade time in the m_blnIsNewFlag queries.
        strEndTime = DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")

        ' The "<所有>" entry means no operator filter. An empty name makes every
        ' Len(strTradeManName) > 0 test below false, so no User_Name, TradeMan or ReckonMan
        ' condition is added.
        If strTradeManName = "<所有>" Then strTradeManName = ""
        ' Doubles each single quote so the name stays inside its quoted SQL literal, e.g. ab'c
        ' becomes ab''c.
        strTradeManName = Replace(strTradeManName, "'", "''")

        '显示会员类账目
        If CheckBox1.Checked = True Then
            ' Reset per section, so a member result has no effect on whether the customer
            ' payment-type block runs.
            bolIsShow = False
            ' True selects rows not yet on a pay-up list (PayUpListNo 0 or NULL) traded up to
            ' strEndTime, optionally limited to one operator. False selects the rows of list
            ' m_strDefListNo, with no time or operator limit.
            If m_blnIsNewFlag = True Then
                'MRID:1
                sqlstr = "SELECT 1 AS MRID,a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No,SUM(a.PayFor_Val)AS SumPayFor,SUM(a.Score_Val)AS SumScoreVal,SUM(a.PayFree_Val)As FreeVal FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                ' a joins b on Sub_No and c on VIP_No, and b must also belong to the same VIP_No
                ' as c. The chain number comes from main_ParamList, trimmed.
                sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                sqlstr = sqlstr & " AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) AND a.Trade_Date<='" & strEndTime & "'"
                ' Rows where all three amounts are zero are dropped before grouping, so a sub
                ' number whose rows are all zero does not appear.
                sqlstr = sqlstr & " AND (a.PayFor_Val<>0 OR a.Score_Val<>0 OR a.PayFree_Val<>0)"
                If Len(strTradeManName) > 0 Then
                    ' The operator condition must come before GROUP BY, so each variant ends its
                    ' own statement. Only the unfiltered variant appends ORDER BY a.Sub_No.
                    sqlstr = sqlstr & " AND a.User_Name='" & strTradeManName & "' GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No"
                Else
                    sqlstr = sqlstr & " GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No ORDER BY a.Sub_No ASC"
                End If
            Else
                'MRID:1
                sqlstr = "SELECT 1 AS MRID,a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No,SUM(a.PayFor_Val)AS SumPayFor,SUM(a.Score_Val)AS SumScoreVal,SUM(a.PayFree_Val)As FreeVal FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                ' m_strDefListNo is concatenated without quotes, so it must hold numeric text for
                ' the comparison with PayUpListNo to parse.
                sqlstr = sqlstr & " AND a.PayUpListNo=" & m_strDefListNo
                sqlstr = sqlstr & " AND (a.PayFor_Val<>0 OR a.Score_Val<>0 OR a.PayFree_Val<>0)"
                sqlstr = sqlstr & " GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No ORDER BY a.Sub_No ASC"
            End If
            ' Clears the previous result before mds is reassigned from GetDateSet.
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' Set only when rows exist, which gates the member payment-type block
                        ' below.
                        bolIsShow = True

                        ' Header row: Tag "Not", Linen background, captions in sub-items 1 to 4,
                        ' and a blank sub-item 5. This gives it the same six columns as the data
                        ' rows.
                        litmTemp = New ListViewItem
                        litmTemp.Text = "会员账目信息"
                        litmTemp.Tag = "Not"
                        litmTemp.SubItems.Add("会员类型")
                        litmTemp.SubItems.Add("消费金额")
                        litmTemp.SubItems.Add("充值金额")
                        litmTemp.SubItems.Add("充值赠送")
                        litmTemp.SubItems.Add(" ")
                        litmTemp.BackColor = Color.Linen
                        litmTemp.UseItemStyleForSubItems = True
                        ListView3.Items.Add(litmTemp)

                        lngCount = mds.Tables(0).Rows.Count

                        For lngItem = 0 To lngCount - 1
                            litmTemp = New ListViewItem
                            ' Builds the row text from Sub_No and Sub_Name joined by "|". For
                            ' example, "A01" and "Gold" give "A01|Gold". A NULL Sub_No leaves only
                            ' "Gold", and if both are NULL the text is empty.
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("Sub_No")) Then
                                strSubNo = mds.Tables(0).Rows(lngItem).Item("Sub_No")
                            Else
                                strSubNo = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("Sub_Name")) Then
                                If strSubNo.Length = 0 Then
                                    strSubNo = mds.Tables(0).Rows(lngItem).Item("Sub_Name")
                                Else
                                    strSubNo = strSubNo & "|" & mds.Tables(0).Rows(lngItem).Item("Sub_Name")
                                End If

                            End If
                            litmTemp.Text = strSubNo

                            ' Each NULL column becomes a single space instead of being skipped, so
                            ' every data row has six columns and the values stay under their
                            ' headers.
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("VIP_Type")) Then
                                litmTemp.SubItems.Add(Trim(mds.Tables(0).Rows(lngItem).Item("VIP_Type")))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If

                            ' SumScoreVal is added before SumPayFor. Sub-item 2 therefore shows
                            ' SumScoreVal under the first amount caption of the header, and
                            ' sub-item 3 shows SumPayFor. Sums pass through Double, so 120 shows
                            ' as "120" and 12.5 as "12.5".
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("SumScoreVal")) Then
                                dblTempValue = mds.Tables(0).Rows(lngItem).Item("SumScoreVal")
                                litmTemp.SubItems.Add(Trim(dblTempValue.ToString))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("SumPayFor")) Then
                                dblTempValue = mds.Tables(0).Rows(lngItem).Item("SumPayFor")
                                litmTemp.SubItems.Add(Trim(dblTempValue.ToString))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If

                            ' FreeVal fills sub-item 4 and Chain_No fills sub-item 5, matching the
                            ' fourth caption and the blank last header column.
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("FreeVal")) Then
                                dblTempValue = mds.Tables(0).Rows(lngItem).Item("FreeVal")
                                litmTemp.SubItems.Add(Trim(dblTempValue.ToString))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("Chain_No")) Then
                                litmTemp.SubItems.Add(Trim(mds.Tables(0).Rows(lngItem).Item("Chain_No")))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If
                            ' MRID comes from the constant 1 in the SELECT, so each member row
                            ' gets "1". A NULL would fall back to 0.
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("MRID")) Then
                                s32Custom = mds.Tables(0).Rows(lngItem).Item("MRID")
                            Else
                                s32Custom = 0
                            End If
                            '保存参照帐号值
                            litmTemp.SubItems(1).Tag = Trim(s32Custom.ToString)
                            ListView3.Items.Add(litmTemp)
                        Next

                        ' A blank row tagged "NotAll" closes the member detail block, with five
                        ' blank sub-items to keep the column count.
                        litmTemp = New ListViewItem
                        litmTemp.Text = " "
                        litmTemp.Tag = "NotAll"
                        litmTemp.SubItems.Add(" ")
                        litmTemp.SubItems.Add(" ")
                        litmTemp.SubItems.Add(" ")
                        litmTemp.SubItems.Add(" ")
                        litmTemp.SubItems.Add(" ")
                        ListView3.Items.Add(litmTemp)
                    End If
                End If
                ' Empties the member result so the payment-type query starts from a cleared mds.
                mds.Clear()
            End If

            ' The breakdown by payment type is built only when the member detail block above found
            ' rows.
            If bolIsShow = True Then
                ' dblTempValue2 collects the per-type sums for the total row and starts at 0 on
                ' each refresh.
                dblTempValue2 = 0
                If m_blnIsNewFlag = True Then
                    'MRID:1
                    sqlstr = "SELECT 1 AS MRID,a.PayMent_Type,SUM(a.PayFor_Val)AS SumPayFor FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                    sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                    sqlstr = sqlstr & " AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) AND a.Trade_Date<='" & strEndTime & "'"
                    ' Only PayFor_Val is grouped here. Rows with only Score_Val or PayFree_Val
                    ' nonzero are left out of this breakdown.
                    sqlstr = sqlstr & " AND a.PayFor_Val<>0"
                    If Len(strTradeManName) > 0 Then
                        sqlstr = sqlstr & " AND a.User_Name='" & strTradeManName & "' GROUP BY a.PayMent_Type ORDER BY a.PayMent_Type ASC"
                    Else
                        sqlstr = sqlstr & " GROUP BY a.PayMent_Type ORDER BY a.PayMent_Type ASC"
                    End If
                Else
                    'MRID:1
                    sqlstr = "SELECT 1 AS MRID,a.PayMent_Type,SUM(a.PayFor_Val)AS SumPayFor FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                    sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                    sqlstr = sqlstr & " AND a.PayUpListNo=" & m_strDefListNo
                    sqlstr = sqlstr & " AND a.PayFor_Val<>0"
                    sqlstr = sqlstr & " GROUP BY a.PayMent_Type ORDER BY a.PayMent_Type ASC"
                End If
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            ' Header, data, total and separator rows of this block all carry "9"
                            ' in SubItems(1).Tag, which sets them apart from detail rows that
                            ' carry the MRID "1" or "2".
                            litmTemp = New ListViewItem
                            litmTemp.Text = "Σ会员充值付款方式"
                            litmTemp.Tag = "Not"
                            litmTemp.SubItems.Add("充值金额")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems(1).Tag = "9"
                            litmTemp.BackColor = Color.Linen
                            litmTemp.UseItemStyleForSubItems = True
                            ListView3.Items.Add(litmTemp)

                            lngCount = mds.Tables(0).Rows.Count

                            For lngItem = 0 To lngCount - 1
                                litmTemp = New ListViewItem
                                If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("PayMent_Type")) Then
                                    ' The payment type is shown as the row text. A NULL type gives
                                    ' a single space, and its sum still appears in sub-item 1.
                                    litmTemp.Text = (mds.Tables(0).Rows(lngItem).Item("PayMent_Type"))
                                Else
                                    litmTemp.Text = " "
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("SumPayFor")) Then
                                    dblTempValue = mds.Tables(0).Rows(lngItem).Item("SumPayFor")
                                    litmTemp.SubItems.Add(Trim(dblTempValue.ToString))
                                    ' Running total. For example, rows of 100 and 50.5 give 150.5
                                    ' on the total row. A NULL sum adds nothing and leaves its
                                    ' cell blank.
                                    dblTempValue2 = dblTempValue2 + dblTempValue
                                Else
                                    litmTemp.SubItems.Add(" ")
                                End If
                                litmTemp.SubItems.Add(" ")
                                litmTemp.SubItems.Add(" ")
                                litmTemp.SubItems.Add(" ")
                                litmTemp.SubItems.Add(" ")
                                litmTemp.SubItems(1).Tag = "9"
                                ListView3.Items.Add(litmTemp)
                            Next

                            ' The total row shows dblTempValue2 in sub-item 1 and is styled like
                            ' the header, with Linen background and Tag "Not".
                            litmTemp = New ListViewItem
                            litmTemp.Text = "Σ充值合计:"
                            litmTemp.Tag = "Not"
                            litmTemp.SubItems.Add(Trim(dblTempValue2.ToString))
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems(1).Tag = "9"
                            litmTemp.BackColor = Color.Linen
                            litmTemp.UseItemStyleForSubItems = True
                            ListView3.Items.Add(litmTemp)

                            ' A separator tagged "NotAll" ends the member section. It also carries
                            ' Tag "9", like the other rows of this block.
                            litmTemp = New ListViewItem
                            litmTemp.Text = " "
                            litmTemp.Tag = "NotAll"
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems(1).Tag = "9"
                            ListView3.Items.Add(litmTemp)
                        End If
                    End If
                    mds.Clear()
                End If
            End If
        End If

        '显示客户类账目
        If CheckBox4.Checked = True Then
            ' Reset, so only customer rows found here let the customer payment-type block run.
            bolIsShow = False
            If m_blnIsNewFlag = True Then
                'MRID:2
                sqlstr = "SELECT MRID,Sub_No,Sub_Name,VIP_Type,Chain_No,SUM(SumPayFor)AS SumPayFor,SUM(SumScoreVal)AS SumScoreVal,Sum(SumFree) As SumFree FROM("
                sqlstr = sqlstr & "SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,SUM(a.PayForValue)AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,0 As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
                sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                ' Only rows whose DepartName equals the literal "客房" and whose TradeTime is up to
                ' strEndTime are counted.
                sqlstr = sqlstr & " AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) And a.DepartName='" & "客房" & "' AND a.TradeTime<='" & strEndTime & "'"
                If Len(strTradeManName) > 0 Then
                    ' The FreeFlag=0 half puts PayForValue into SumPayFor and 0 into SumFree.
                    sqlstr = sqlstr & " And a.FreeFlag=0 AND a.TradeMan='" & strTradeManName & "' GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                Else
                    sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                End If

                ' The FreeFlag=1 half does the opposite: 0 into SumPayFor and PayForValue into
                ' SumFree. ScoreValue is summed in both halves.
                sqlstr = sqlstr & " UNION SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,0 AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,SUM(a.PayForValue) As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
                sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                sqlstr = sqlstr & " AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) And a.DepartName='" & "客房" & "' AND a.TradeTime<='" & strEndTime & "'"
                If Len(strTradeManName) > 0 Then
                    sqlstr = sqlstr & " And a.FreeFlag=1 AND a.TradeMan='" & strTradeManName & "' GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                Else
                    sqlstr = sqlstr & " And a.FreeFlag=1 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                End If

                ' Regrouping merges the two halves. For example, customer C1 with FreeFlag 0
                ' payments of 300 and FreeFlag 1 payments of 20 becomes one row with SumPayFor 300
                ' and SumFree 20, and SumScoreVal is the sum from both halves.
                sqlstr = sqlstr & ") t GROUP BY MRID,Sub_No,Sub_Name,VIP_Type,Chain_No ORDER BY Sub_No ASC"
            Else
                'MRID:2
                sqlstr = "SELECT MRID,Sub_No,Sub_Name,VIP_Type,Chain_No,SUM(SumPayFor)AS SumPayFor,SUM(SumScoreVal)AS SumScoreVal,Sum(SumFree) As SumFree FROM("
                sqlstr = sqlstr & " SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,SUM(a.PayForValue)AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,0 As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
                sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                ' Here only the list number selects rows. There is no department, time or operator
                ' condition.
                sqlstr = sqlstr & " AND a.PayUpListNo=" & m_strDefListNo
                sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"

                sqlstr = sqlstr & " UNION SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,0 AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,SUM(a.PayForValue) As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
                sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                sqlstr = sqlstr & " AND a.PayUpListNo=" & m_strDefListNo
                sqlstr = sqlstr & " And a.FreeFlag=1 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"

                sqlstr = sqlstr & ") t GROUP BY MRID,Sub_No,Sub_Name,VIP_Type,Chain_No ORDER BY Sub_No ASC"
            End If
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        bolIsShow = True
                        lngCount = mds.Tables(0).Rows.Count

                        ' Customer header row with the same six-column layout and Linen style as
                        ' the member header.
                        litmTemp = New ListViewItem
                        litmTemp.Text = "协议客户账目信息"
                        litmTemp.Tag = "Not"
                        litmTemp.SubItems.Add("客户类型")
                        litmTemp.SubItems.Add("消费金额")
                        litmTemp.SubItems.Add("回款金额")
                        litmTemp.SubItems.Add("回款赠送")
                        litmTemp.SubItems.Add(" ")
                        litmTemp.BackColor = Color.Linen
                        litmTemp.UseItemStyleForSubItems = True
                        ListView3.Items.Add(litmTemp)

                        For lngItem = 0 To lngCount - 1
                            litmTemp = New ListViewItem
                            ' Same "number|name" text rule as the member rows, using CustomNo and
                            ' CustomName under their aliases.
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("Sub_No")) Then
                                strSubNo = mds.Tables(0).Rows(lngItem).Item("Sub_No")
                            Else
                                strSubNo = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("Sub_Name")) Then
                                If strSubNo.Length = 0 Then
                                    strSubNo = mds.Tables(0).Rows(lngItem).Item("Sub_Name")
                                Else
                                    strSubNo = strSubNo & "|" & mds.Tables(0).Rows(lngItem).Item("Sub_Name")
                                End If

                            End If
                            litmTemp.Text = strSubNo

                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("VIP_Type")) Then
                                litmTemp.SubItems.Add(Trim(mds.Tables(0).Rows(lngItem).Item("VIP_Type")))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If

                            ' Same column order as the member rows: SumScoreVal in sub-item 2,
                            ' SumPayFor in 3, SumFree in 4, Chain_No in 5.
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("SumScoreVal")) Then
                                dblTempValue = mds.Tables(0).Rows(lngItem).Item("SumScoreVal")
                                litmTemp.SubItems.Add(Trim(dblTempValue.ToString))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("SumPayFor")) Then
                                dblTempValue = mds.Tables(0).Rows(lngItem).Item("SumPayFor")
                                litmTemp.SubItems.Add(Trim(dblTempValue.ToString))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("SumFree")) Then
                                dblTempValue = mds.Tables(0).Rows(lngItem).Item("SumFree")
                                litmTemp.SubItems.Add(Trim(dblTempValue.ToString))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("Chain_No")) Then
                                litmTemp.SubItems.Add(Trim(mds.Tables(0).Rows(lngItem).Item("Chain_No")))
                            Else
                                litmTemp.SubItems.Add(" ")
                            End If
                            ' MRID is the constant 2 in the outer query, so customer rows get "2"
                            ' in SubItems(1).Tag.
                            If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("MRID")) Then
                                s32Custom = mds.Tables(0).Rows(lngItem).Item("MRID")
                            Else
                                s32Custom = 0
                            End If
                            '保存参照帐号值
                            litmTemp.SubItems(1).Tag = Trim(s32Custom.ToString)
                            ListView3.Items.Add(litmTemp)
                        Next

                        ' A blank "NotAll" row closes the customer detail block.
                        litmTemp = New ListViewItem
                        litmTemp.Text = " "
                        litmTemp.Tag = "NotAll"
                        litmTemp.SubItems.Add(" ")
                        litmTemp.SubItems.Add(" ")
                        litmTemp.SubItems.Add(" ")
                        litmTemp.SubItems.Add(" ")
                        litmTemp.SubItems.Add(" ")
                        ListView3.Items.Add(litmTemp)
                    End If
                End If
                mds.Clear()
            End If

            If bolIsShow = True Then
                ' dblTempValue3 collects per-type customer payments for the total row, starting at
                ' 0.
                dblTempValue3 = 0
                If m_blnIsNewFlag = True Then
                    'MRID:2
                    sqlstr = "SELECT 2 AS MRID,a.PayForType,SUM(a.PayForValue)AS SumPayFor FROM TR_Custom_Dubt_List a,TR_Custom_Inform b "
                    sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                    ' Only FreeFlag=0 rows are grouped, so SumFree amounts stay out of this total.
                    ' In the C1 example, 300 is counted and 20 is not.
                    sqlstr = sqlstr & " AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) And a.DepartName='" & "客房" & "' AND a.TradeTime<='" & strEndTime & "'"
                    If Len(strTradeManName) > 0 Then
                        sqlstr = sqlstr & " And a.FreeFlag=0 AND a.TradeMan='" & strTradeManName & "' GROUP BY a.PayForType Order By a.PayForType ASC"
                    Else
                        sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY a.PayForType Order By a.PayForType ASC"
                    End If
                Else
                    'MRID:2
                    sqlstr = "SELECT 2 AS MRID,a.PayForType,SUM(a.PayForValue)AS SumPayFor FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
                    sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                    sqlstr = sqlstr & " AND a.PayUpListNo=" & m_strDefListNo
                    ' Same list-only selection as the detail query of this branch, limited to
                    ' FreeFlag=0.
                    sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY a.PayForType Order By a.PayForType ASC"
                End If
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            litmTemp = New ListViewItem
                            litmTemp.Text = "Σ协议回款付款方式"
                            litmTemp.Tag = "Not"
                            litmTemp.SubItems.Add("回款金额")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems(1).Tag = "9"
                            litmTemp.BackColor = Color.Linen
                            litmTemp.UseItemStyleForSubItems = True
                            ListView3.Items.Add(litmTemp)

                            lngCount = mds.Tables(0).Rows.Count


                            ' Each payment type becomes one row. Its sum goes into sub-item 1 and
                            ' into dblTempValue3, followed by four blank cells.
                            For lngItem = 0 To lngCount - 1
                                litmTemp = New ListViewItem
                                If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("PayForType")) Then
                                    litmTemp.Text = (mds.Tables(0).Rows(lngItem).Item("PayForType"))
                                Else
                                    litmTemp.Text = " "
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngItem).Item("SumPayFor")) Then
                                    dblTempValue = mds.Tables(0).Rows(lngItem).Item("SumPayFor")
                                    litmTemp.SubItems.Add(Trim(dblTempValue.ToString))
                                    dblTempValue3 = dblTempValue3 + dblTempValue
                                Else
                                    litmTemp.SubItems.Add(" ")
                                End If
                                litmTemp.SubItems.Add(" ")
                                litmTemp.SubItems.Add(" ")
                                litmTemp.SubItems.Add(" ")
                                litmTemp.SubItems.Add(" ")
                                litmTemp.SubItems(1).Tag = "9"
                                ListView3.Items.Add(litmTemp)
                            Next

                            ' This block ends with the total row and no blank separator row after
                            ' it.
                            litmTemp = New ListViewItem
                            litmTemp.Text = "Σ回款合计:"
                            litmTemp.Tag = "Not"
                            litmTemp.SubItems.Add(Trim(dblTempValue3.ToString))
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems(1).Tag = "9"
                            litmTemp.BackColor = Color.Linen
                            litmTemp.UseItemStyleForSubItems = True
                            ListView3.Items.Add(litmTemp)
                        End If
                    End If
                    mds.Clear()
                End If
            End If
        End If

        '显示结账单据数量
        If CheckBox5.Checked = True Then
            ' A blank row tagged "Not" separates the bill count from the sections above.
            litmTemp = New ListViewItem
            litmTemp.Text = " "
            litmTemp.Tag = "Not"
            litmTemp.SubItems.Add(" ")
            litmTemp.SubItems.Add(" ")
            litmTemp.SubItems.Add(" ")
            litmTemp.SubItems.Add(" ")
            litmTemp.SubItems.Add(" ")
            ListView3.Items.Add(litmTemp)

            If m_blnIsNewFlag = True Then
                ' Counts orders with Order_State 3 in the current chain and PayUpListNo 0. With an
                ' operator selected, the ReckonMan condition is appended.
                sqlstr = "SELECT COUNT(Order_No)AS BillCount FROM TR_Order_Inform WHERE Order_State=3 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND PayUpListNo=0"
                If Len(strTradeManName) > 0 Then
                    sqlstr = sqlstr & " AND ReckonMan='" & strTradeManName & "'"
                End If
            Else
                ' Same count, for orders on list m_strDefListNo. This branch also keeps the
                ' operator condition.
                sqlstr = "SELECT COUNT(Order_No)AS BillCount FROM TR_Order_Inform WHERE Order_State=3 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND PayUpListNo=" & Trim(m_strDefListNo.ToString)
                If Len(strTradeManName) > 0 Then
                    sqlstr = sqlstr & " AND ReckonMan='" & strTradeManName & "'"
                End If
            End If
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' COUNT returns a single row, so only row 0 is read. A NULL becomes 0.
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillCount")) Then
                            dblTempValue = mds.Tables(0).Rows(0).Item("BillCount")
                        Else
                            dblTempValue = 0
                        End If
                        ' Both branches build the same row. For example, a count of 12 gives the
                        ' text "结账单据数量 12 张".
                        If dblTempValue = 0 Then
                            litmTemp = New ListViewItem
                            litmTemp.Text = "结账单据数量 0 张"
                            litmTemp.Tag = "Not"
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.BackColor = Color.Linen
                            litmTemp.UseItemStyleForSubItems = True
                            ListView3.Items.Add(litmTemp)
                        Else
                            litmTemp = New ListViewItem
                            litmTemp.Text = "结账单据数量 " & Trim(dblTempValue.ToString) & " 张"
                            litmTemp.Tag = "Not"
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.SubItems.Add(" ")
                            litmTemp.BackColor = Color.Linen
                            litmTemp.UseItemStyleForSubItems = True
                            ListView3.Items.Add(litmTemp)
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If

        ' The old index is reselected only when it is still within the rebuilt list. For example,
        ' index 7 with 5 rows leaves nothing selected.
        If ListView3.Items.Count > intTempColor Then
            ListView3.Items(intTempColor).Selected = True
        End If

        ' Leaves before the ErrHandle label, so a successful run does not fall into the error
        ' branch.
        Exit Sub
ErrHandle:
        ' The error message is shown before the error is cleared, so the user knows the list may
        ' be missing sections.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
End Class
