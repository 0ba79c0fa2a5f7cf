' Builds a pay-up summary in ListView3 for the current chain, with member and agreement-customer
' sections chosen by three check boxes and a query mode set by m_blnIsNewFlag. The single method
' runs up to five queries in a fixed order. Every query reuses the sqlstr text and the mds data
' set, which live outside the method, so each section overwrites what the previous one left there.
' Each section found adds a Linen heading row, then data rows, and in some sections a total row
' and a blank separator. When m_blnIsNewFlag is True the queries take rows with no pay-up list
' yet, dated up to DateTime1. Otherwise they take rows whose PayUpListNo equals m_strDefListNo.
Partial Public Class frmReportPayUpC
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Clears and rebuilds the whole list from top to bottom in this order: member accounts, member
    ''' recharge by payment type, agreement-customer accounts, agreement repayment by payment type,
    ''' and the bill count row. Each payment-type section runs only after its account section above
    ''' has added rows, so moving a block changes which sections can appear.
    ''' </summary>
    Private Sub RefreshVIPAndHang()
        ' Any error jumps to Err1, which shows it and ends the refresh. The list keeps whatever rows
        ' were added before the failure, and the earlier selection is not restored.
        On Error GoTo Err1
        ' dblCount is reused as scratch space for every amount read. a2 and a4 hold the running
        ' totals of the two payment-type sections, and a5 holds the bill count.
        Dim dblCount As Double, lngRowCount As Integer, lngSubCount As Integer
        Dim m_MRId As Integer, SelIndex As Integer
        Dim m_dmStr As String
        Dim a2 As Double, a4 As Double, a5 As Double
        Dim TempDate As String
        Dim newItem As ListViewItem
        Dim blnHadVipInfo As Boolean
        Dim blnHadCustomInfo As Boolean
        ' SelIndex remembers the position of the first selected row so it can be selected again
        ' after the rebuild. With nothing selected it stays 0, so the first row of the new list
        ' ends up selected whenever the list is not empty.
        SelIndex = 0
        If ListView3.SelectedItems.Count > 0 Then SelIndex = ListView3.SelectedItems.Item(0).Index
        ListView3.Items.Clear()
        ' The zero-padded, 24-hour text form is spliced into the SQL and compared with Trade_Date
        ' and TradeTime. The comparisons use <=, so rows stamped at exactly this second are
        ' included.
        TempDate = DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        If CheckBox3.Checked = True Then
            blnHadVipInfo = False
            ' New mode takes consumption rows with PayUpListNo 0 or NULL, up to the cut-off, where
            ' at least one of the three amounts is nonzero. Grouping per Sub_No, name, type and
            ' chain gives one list row per member item. The constant MRID of 1 marks the rows as
            ' member rows.
            If m_blnIsNewFlag = True Then
                sqlstr = "SELECT 1 AS MRID,a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No,SUM(a.PayFor_Val)AS SumPayFor,SUM(a.Score_Val)AS SumScoreVal,SUM(a.PayFree_Val)As FreeVal FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) AND a.Trade_Date<='" & TempDate & "' AND (a.PayFor_Val<>0 OR a.Score_Val<>0 OR a.PayFree_Val<>0)"
                sqlstr = sqlstr & " GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No ORDER BY a.Sub_No ASC"
            Else
                ' List mode takes rows already stamped with m_strDefListNo, spliced in without
                ' quotes as a number. This branch has no date condition.
                sqlstr = "SELECT 1 AS MRID,a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No,SUM(a.PayFor_Val)AS SumPayFor,SUM(a.Score_Val)AS SumScoreVal,SUM(a.PayFree_Val)As FreeVal FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.PayUpListNo=" & m_strDefListNo & " AND (a.PayFor_Val<>0 OR a.Score_Val<>0 OR a.PayFree_Val<>0)"
                sqlstr = sqlstr & " GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No ORDER BY a.Sub_No ASC"
            End If
            ' The old data set is cleared before a new one replaces it. The same step comes before
            ' each of the later queries.
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    ' Only a non-empty result adds this section and sets blnHadVipInfo, and that
                    ' flag is the only gate for the member payment-type query further down.
                    If mds.Tables(0).Rows.Count > 0 Then
                        blnHadVipInfo = True
                        newItem = New ListViewItem()
                        ' The heading row carries its column captions as sub-item texts. Its "Not"
                        ' tag sets it apart from data rows, which get no row tag.
                        newItem.Text = "会员账目信息"
                        newItem.Tag = "Not"
                        newItem.SubItems.Add("会员类型")
                        newItem.SubItems.Add("消费金额")
                        newItem.SubItems.Add("充值金额")
                        newItem.SubItems.Add("充值赠送")
                        newItem.SubItems.Add(" ")
                        newItem.BackColor = Color.Linen
                        newItem.UseItemStyleForSubItems = True
                        ListView3.Items.Add(newItem)
                        lngRowCount = mds.Tables(0).Rows.Count
                        For lngSubCount = 0 To lngRowCount - 1
                            newItem = New ListViewItem()
                            ' The first column joins Sub_No and Sub_Name with a bar. Sub_No A01
                            ' with the name Gold gives A01|Gold, a NULL Sub_No leaves just Gold,
                            ' and when both are NULL the text is empty.
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("Sub_No")) Then
                                m_dmStr = CStr(mds.Tables(0).Rows(lngSubCount)("Sub_No"))
                            Else
                                m_dmStr = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("Sub_Name")) Then
                                If m_dmStr.Length = 0 Then
                                    m_dmStr = CStr(mds.Tables(0).Rows(lngSubCount)("Sub_Name"))
                                Else
                                    m_dmStr = m_dmStr & "|" & mds.Tables(0).Rows(lngSubCount)("Sub_Name")
                                End If
                            End If
                            newItem.Text = m_dmStr
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("VIP_Type")) Then
                                newItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngSubCount)("VIP_Type"))))
                            Else
                                newItem.SubItems.Add(" ")
                            End If
                            ' Sub-items are added in the order VIP_Type, SumScoreVal, SumPayFor,
                            ' FreeVal, Chain_No. Under the heading captions, the consumption
                            ' column therefore shows the Score_Val sum and the recharge column
                            ' shows the PayFor_Val sum. A NULL sum shows as a single space.
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("SumScoreVal")) Then
                                dblCount = CDbl(mds.Tables(0).Rows(lngSubCount)("SumScoreVal"))
                                newItem.SubItems.Add(Trim(dblCount.ToString))
                            Else
                                newItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("SumPayFor")) Then
                                dblCount = CDbl(mds.Tables(0).Rows(lngSubCount)("SumPayFor"))
                                newItem.SubItems.Add(Trim(dblCount.ToString))
                            Else
                                newItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("FreeVal")) Then
                                dblCount = CDbl(mds.Tables(0).Rows(lngSubCount)("FreeVal"))
                                newItem.SubItems.Add(Trim(dblCount.ToString))
                            Else
                                newItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("Chain_No")) Then
                                newItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngSubCount)("Chain_No"))))
                            Else
                                newItem.SubItems.Add(" ")
                            End If

                            ' The MRID is stored on SubItems(1).Tag rather than on the row itself.
                            ' That gives 1 for member rows here, 2 for customer rows later, and 0
                            ' if the value is NULL.
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("MRID")) Then
                                m_MRId = CInt(mds.Tables(0).Rows(lngSubCount)("MRID"))
                            Else
                                m_MRId = 0
                            End If
                            newItem.SubItems(1).Tag = Trim(m_MRId.ToString)
                            ListView3.Items.Add(newItem)
                        Next
                        ' A blank separator tagged "NotAll" closes the section. It has five blank
                        ' sub-items, which keeps every row at six cells, matching the heading.
                        newItem = New ListViewItem()
                        newItem.Text = " "
                        newItem.Tag = "NotAll"
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        ListView3.Items.Add(newItem)
                    End If
                End If
                ' The data set is emptied once its rows are copied, so the rows are not kept until
                ' the next query.
                mds.Clear()
            End If
            If blnHadVipInfo = True Then
                a2 = 0
                ' This query uses the same filters as the account query, but keeps only rows with
                ' PayFor_Val<>0 and groups them by PayMent_Type. A member with only score or free
                ' amounts therefore adds nothing to this section.
                If m_blnIsNewFlag = True Then
                    sqlstr = "SELECT 1 AS MRID,a.PayMent_Type,SUM(a.PayFor_Val)AS SumPayFor FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                    sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) AND a.Trade_Date<='" & TempDate & "' AND a.PayFor_Val<>0"
                    sqlstr = sqlstr & " GROUP BY a.PayMent_Type ORDER BY a.PayMent_Type ASC"
                Else
                    sqlstr = "SELECT 1 AS MRID,a.PayMent_Type,SUM(a.PayFor_Val)AS SumPayFor FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                    sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.PayUpListNo=" & m_strDefListNo & " AND a.PayFor_Val<>0"
                    sqlstr = sqlstr & " GROUP BY a.PayMent_Type ORDER BY a.PayMent_Type ASC"
                End If
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            newItem = New ListViewItem()
                            newItem.Text = "Σ会员充值付款方式"
                            newItem.Tag = "Not"
                            newItem.SubItems.Add("充值金额")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            ' SubItems(1).Tag is "9" on every row of this section: heading, data
                            ' rows, total and separator alike. That separates them from the 1 and
                            ' 2 carried by account rows.
                            newItem.SubItems(1).Tag = "9"
                            newItem.BackColor = Color.Linen
                            newItem.UseItemStyleForSubItems = True
                            ListView3.Items.Add(newItem)
                            lngRowCount = mds.Tables(0).Rows.Count
                            For lngSubCount = 0 To lngRowCount - 1
                                newItem = New ListViewItem()
                                If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("PayMent_Type")) Then
                                    newItem.Text = CStr(mds.Tables(0).Rows(lngSubCount)("PayMent_Type"))
                                Else
                                    newItem.Text = " "
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("SumPayFor")) Then
                                    dblCount = CDbl(mds.Tables(0).Rows(lngSubCount)("SumPayFor"))
                                    newItem.SubItems.Add(Trim(dblCount.ToString))
                                    ' a2 adds only the non-NULL amounts. For example, rows of cash
                                    ' 100 and card 250 give a total row of 350. A NULL amount
                                    ' shows as blank and does not count toward the total.
                                    a2 = a2 + dblCount
                                Else
                                    newItem.SubItems.Add(" ")
                                End If
                                newItem.SubItems.Add(" ")
                                newItem.SubItems.Add(" ")
                                newItem.SubItems.Add(" ")
                                newItem.SubItems.Add(" ")
                                newItem.SubItems(1).Tag = "9"
                                ListView3.Items.Add(newItem)
                            Next
                            ' The total row reuses the "Not" tag and the Linen color of the
                            ' heading, so it is styled and marked like a heading rather than a
                            ' data row.
                            newItem = New ListViewItem()
                            newItem.Text = "Σ充值合计:"
                            newItem.Tag = "Not"
                            newItem.SubItems.Add(Trim(a2.ToString))
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems(1).Tag = "9"
                            newItem.BackColor = Color.Linen
                            newItem.UseItemStyleForSubItems = True
                            ListView3.Items.Add(newItem)
                            ' This separator also carries Tag "9" on SubItems(1), unlike the
                            ' separator of the member account section.
                            newItem = New ListViewItem()
                            newItem.Text = " "
                            newItem.Tag = "NotAll"
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems(1).Tag = "9"
                            ListView3.Items.Add(newItem)
                        End If
                    End If
                    mds.Clear()
                End If
            End If
        End If

        ' This section is independent of CheckBox3. It can appear alone or after the member
        ' sections.
        If CheckBox4.Checked = True Then
            If m_blnIsNewFlag = True Then
                ' Each inner branch sums ScoreValue. The FreeFlag=0 branch puts the PayForValue
                ' sum in SumPayFor with SumFree set to 0, and the FreeFlag=1 branch puts it in
                ' SumFree with SumPayFor set to 0. The outer GROUP BY merges the two rows for each
                ' customer: pay 300 with score 10, plus free 50 with score 5, becomes one row of
                ' 300, 15 and 50. MRID 2 marks these rows as customer rows.
                sqlstr = "SELECT MRID,Sub_No,Sub_Name,VIP_Type,Chain_No,SUM(SumPayFor)AS SumPayFor,SUM(SumScoreVal)AS SumScoreVal,Sum(SumFree) As SumFree FROM("
                sqlstr = sqlstr & "SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,SUM(a.PayForValue)AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,0 As SumFree"
                ' New mode also limits the debts to DepartName '客房' and to TradeTime up to the
                ' cut-off, on top of the empty-list condition.
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) And a.DepartName='客房' AND a.TradeTime<='" & TempDate & "'"
                sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                sqlstr = sqlstr & " UNION SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,0 AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,SUM(a.PayForValue) As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) And a.DepartName='客房' AND a.TradeTime<='" & TempDate & "'"
                sqlstr = sqlstr & " And a.FreeFlag=1 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                sqlstr = sqlstr & ") t GROUP BY MRID,Sub_No,Sub_Name,VIP_Type,Chain_No ORDER BY Sub_No ASC"
            Else
                ' List mode filters only on chain and m_strDefListNo, without the department or
                ' time conditions used in new mode.
                sqlstr = "SELECT MRID,Sub_No,Sub_Name,VIP_Type,Chain_No,SUM(SumPayFor)AS SumPayFor,SUM(SumScoreVal)AS SumScoreVal,Sum(SumFree) As SumFree FROM("
                sqlstr = sqlstr & " SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,SUM(a.PayForValue)AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,0 As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.PayUpListNo=" & m_strDefListNo
                sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                sqlstr = sqlstr & " UNION SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,0 AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,SUM(a.PayForValue) As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.PayUpListNo=" & m_strDefListNo
                sqlstr = sqlstr & " And a.FreeFlag=1 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                sqlstr = sqlstr & ") t GROUP BY MRID,Sub_No,Sub_Name,VIP_Type,Chain_No ORDER BY Sub_No ASC"
            End If
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        lngRowCount = mds.Tables(0).Rows.Count
                        ' This flag is set only here, so the repayment section below can run only
                        ' when CheckBox4 is checked and this query returned rows.
                        blnHadCustomInfo = True
                        newItem = New ListViewItem()
                        newItem.Text = "协议客户账目信息"
                        newItem.Tag = "Not"
                        ' The captions differ from the member section, but the sub-item layout
                        ' below is the same, so code reading the list by column position treats
                        ' both sections alike.
                        newItem.SubItems.Add("客户类型")
                        newItem.SubItems.Add("消费金额")
                        newItem.SubItems.Add("回款金额")
                        newItem.SubItems.Add("回款赠送")
                        newItem.SubItems.Add(" ")
                        newItem.BackColor = Color.Linen
                        newItem.UseItemStyleForSubItems = True
                        ListView3.Items.Add(newItem)
                        For lngSubCount = 0 To lngRowCount - 1
                            newItem = New ListViewItem()
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("Sub_No")) Then
                                m_dmStr = CStr(mds.Tables(0).Rows(lngSubCount)("Sub_No"))
                            Else
                                m_dmStr = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("Sub_Name")) Then
                                If m_dmStr.Length = 0 Then
                                    m_dmStr = CStr(mds.Tables(0).Rows(lngSubCount)("Sub_Name"))
                                Else
                                    m_dmStr = m_dmStr & "|" & mds.Tables(0).Rows(lngSubCount)("Sub_Name")
                                End If
                            End If
                            newItem.Text = m_dmStr
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("VIP_Type")) Then
                                newItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngSubCount)("VIP_Type"))))
                            Else
                                newItem.SubItems.Add(" ")
                            End If
                            ' The sub-item order matches the member rows: SumScoreVal, then
                            ' SumPayFor, then SumFree, then Chain_No.
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("SumScoreVal")) Then
                                dblCount = CDbl(mds.Tables(0).Rows(lngSubCount)("SumScoreVal"))
                                newItem.SubItems.Add(Trim(dblCount.ToString))
                            Else
                                newItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("SumPayFor")) Then
                                dblCount = CDbl(mds.Tables(0).Rows(lngSubCount)("SumPayFor"))
                                newItem.SubItems.Add(Trim(dblCount.ToString))
                            Else
                                newItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("SumFree")) Then
                                dblCount = CDbl(mds.Tables(0).Rows(lngSubCount)("SumFree"))
                                newItem.SubItems.Add(Trim(dblCount.ToString))
                            Else
                                newItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("Chain_No")) Then
                                newItem.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(lngSubCount)("Chain_No"))))
                            Else
                                newItem.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("MRID")) Then
                                m_MRId = CInt(mds.Tables(0).Rows(lngSubCount)("MRID"))
                            Else
                                m_MRId = 0
                            End If
                            ' A value of 2 comes from the constant MRID in the query, which lets
                            ' customer rows be told apart from member rows whose tag is 1.
                            newItem.SubItems(1).Tag = Trim(m_MRId.ToString)
                            ListView3.Items.Add(newItem)
                        Next
                        newItem = New ListViewItem()
                        newItem.Text = " "
                        newItem.Tag = "NotAll"
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        ListView3.Items.Add(newItem)
                    End If
                End If
                mds.Clear()
            End If
        End If

        ' This block sits outside the CheckBox4 block, but blnHadCustomInfo keeps it tied to that
        ' block's result.
        If blnHadCustomInfo = True Then
            a4 = 0
            If m_blnIsNewFlag = True Then
                ' Only FreeFlag=0 debts are grouped by PayForType. The FreeFlag=1 amounts, shown
                ' as SumFree above, are left out of these payment-type totals.
                sqlstr = "SELECT 2 AS MRID,a.PayForType,SUM(a.PayForValue)AS SumPayFor FROM TR_Custom_Dubt_List a,TR_Custom_Inform b "
                sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) And a.DepartName='客房' AND a.TradeTime<='" & TempDate & "'"
                sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY a.PayForType Order By a.PayForType ASC"
            Else
                ' Like the account query in list mode, this one drops the department and time
                ' conditions and matches only the list number.
                sqlstr = "SELECT 2 AS MRID,a.PayForType,SUM(a.PayForValue)AS SumPayFor FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
                sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.PayUpListNo=" & m_strDefListNo
                sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY a.PayForType Order By a.PayForType ASC"
            End If
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then

                        newItem = New ListViewItem()
                        newItem.Text = "Σ协议回款付款方式"
                        newItem.Tag = "Not"
                        newItem.SubItems.Add("回款金额")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems(1).Tag = "9"
                        newItem.BackColor = Color.Linen
                        newItem.UseItemStyleForSubItems = True
                        ListView3.Items.Add(newItem)
                        lngRowCount = mds.Tables(0).Rows.Count
                        For lngSubCount = 0 To lngRowCount - 1
                            newItem = New ListViewItem()
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("PayForType")) Then
                                newItem.Text = CStr(mds.Tables(0).Rows(lngSubCount)("PayForType"))
                            Else
                                newItem.Text = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngSubCount)("SumPayFor")) Then
                                dblCount = CDbl(mds.Tables(0).Rows(lngSubCount)("SumPayFor"))
                                newItem.SubItems.Add(Trim(dblCount.ToString))
                                ' a4 adds the non-NULL amounts in the same way as a2. For example,
                                ' 200 and 80 give a total row of 280.
                                a4 = a4 + dblCount
                            Else
                                newItem.SubItems.Add(" ")
                            End If
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems(1).Tag = "9"
                            ListView3.Items.Add(newItem)
                        Next
                        ' This total row closes the section. Unlike the member payment-type
                        ' section, no blank separator follows it.
                        newItem = New ListViewItem()
                        newItem.Text = "Σ回款合计:"
                        newItem.Tag = "Not"
                        newItem.SubItems.Add(Trim(a4.ToString))
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems.Add(" ")
                        newItem.SubItems(1).Tag = "9"
                        newItem.BackColor = Color.Linen
                        newItem.UseItemStyleForSubItems = True
                        ListView3.Items.Add(newItem)
                    End If
                End If
                mds.Clear()
            End If
        End If

        If CheckBox5.Checked = True Then
            ' A spacer row tagged "Not" rather than "NotAll" is added before the count query runs,
            ' so it stays in the list even if that query returns nothing or fails.
            newItem = New ListViewItem()
            newItem.Text = " "
            newItem.Tag = "Not"
            newItem.SubItems.Add(" ")
            newItem.SubItems.Add(" ")
            newItem.SubItems.Add(" ")
            newItem.SubItems.Add(" ")
            newItem.SubItems.Add(" ")
            ListView3.Items.Add(newItem)
            If m_blnIsNewFlag = True Then
                ' Counts TR_Order_Inform rows with Order_State 3 for the chain. In new mode this
                ' query matches only PayUpListNo=0, so NULL list numbers are not counted here,
                ' unlike the other new-mode queries.
                sqlstr = "SELECT COUNT(Order_No)AS BillCount FROM TR_Order_Inform WHERE Order_State=3 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND PayUpListNo=0"
            Else
                sqlstr = "SELECT COUNT(Order_No)AS BillCount FROM TR_Order_Inform WHERE Order_State=3 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND PayUpListNo=" & Trim(m_strDefListNo.ToString)
            End If
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("BillCount")) Then
                            ' COUNT returns a single row. A NULL falls back to 0, and so does an
                            ' empty table, since no row is added in that case.
                            a5 = CDbl(mds.Tables(0).Rows(0)("BillCount"))
                        Else
                            a5 = 0
                        End If
                        ' Both branches build the same kind of row: a count of 0 gives the fixed
                        ' zero text, and a count of 7 puts 7 into the same wording.
                        If a5 = 0 Then
                            newItem = New ListViewItem()
                            newItem.Text = "结账单据数量 0 张"
                            newItem.Tag = "Not"
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.BackColor = Color.Linen
                            newItem.UseItemStyleForSubItems = True
                            ListView3.Items.Add(newItem)
                        Else
                            newItem = New ListViewItem()
                            newItem.Text = "结账单据数量 " & Trim(a5.ToString) & " 张"
                            newItem.Tag = "Not"
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.SubItems.Add(" ")
                            newItem.BackColor = Color.Linen
                            newItem.UseItemStyleForSubItems = True
                            ListView3.Items.Add(newItem)
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' The row is selected again by position only. Rows may have shifted during the rebuild, so
        ' the same index can point at a different row, and if the list is now shorter than the
        ' index, nothing is selected.
        If ListView3.Items.Count > SelIndex Then ListView3.Items(SelIndex).Selected = True
        Exit Sub
Err1:
        ' The error is shown before it is cleared, so the user knows the list may be missing
        ' sections. The selection is not restored.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

End Class
