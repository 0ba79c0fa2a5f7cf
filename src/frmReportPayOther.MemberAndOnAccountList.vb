' Fills ListView3 with member and agreement-customer account totals for the current chain, read
' from the database through GetDateSet into the shared mds dataset and built from the shared
' sqlstr query string. The checkboxes pick which sections appear, and m_blnIsNewFlag picks between
' unsettled entries and entries already filed under m_strDefListNo. Each section is a Linen header
' row tagged "Not", then detail rows, sometimes followed by a blank row tagged "NotAll". Every row
' has a text cell plus four subitems, so all rows share the same five columns.
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient

Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmReportPayOther
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "准备"

#End Region

#Region "四个实用的接口函数"
    ''' <summary>
    ''' Rebuilds the list from scratch on each call, then reselects the row at the position that was
    ''' selected before.
    ''' </summary>
    Private Sub RefreshVIPAndHang()
        ' Any error jumps to the handler, which shows and clears it. The list can then stay partly
        ' filled and the old selection is not restored.
        On Error GoTo ErrorHandle
        On Error GoTo ErrorHandle
        Dim intAllMin As Integer
        Dim blnHaveData As Boolean
        Dim dblValue As Double
        Dim intListRowIndex As Integer, i As Integer
        Dim Item As System.Windows.Forms.ListViewItem, strCustom As String
        Dim intPage As Integer, intRoomNo As Integer
        Dim strTime_B As String, strTime_E As String
        Dim strUserName As String
        Dim strListNo As String
        Dim dbValue As Double

        ' intPage holds the selected row's index, or 0 when nothing is selected, so the first row
        ' gets selected after a refresh.
        intListRowIndex = 0
        intPage = 0
        If Me.ListView3.SelectedItems.Count > 0 Then
            intPage = Me.ListView3.SelectedItems.Item(0).Index
        End If
        Me.ListView3.Items.Clear()

        ' The user name, end time and list number are spliced straight into the SQL text;
        ' strTime_B is formatted but no query here reads it.
        strUserName = Trim(Me.ComboBox1.Text)
        strTime_B = Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss")
        strTime_E = Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        ' "<所有>" in the combo means every user, so it becomes empty, and the Len checks below then
        ' leave out the User_Name and TradeMan filters.
        If strUserName = "<所有>" Then strUserName = ""
        ' Doubles each single quote so a name such as O'Neil stays inside its SQL string literal.
        strUserName = Replace(strUserName, "'", "''")
        ' Wraps the list number in quotes after doubling its quotes, so PayOtherListNo is compared
        ' against a quoted value, for example '12'.
        strListNo = "'" & Replace(Me.m_strDefListNo, "'", "''") & "'"

        '会员付款信息
        If Me.CheckBox1.Checked = True Then
            blnHaveData = False
            ' In the new case the member query takes unsettled entries (PayOtherListNo 0 or NULL)
            ' up to the end time; otherwise it takes entries already filed under the given list
            ' number, with no time or user filter.
            If Me.m_blnIsNewFlag = True Then                                        '检查指定的单号是否是最新的，以分情况查询账目
                sqlstr = "SELECT 1 AS MRID,a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No,SUM(a.PayFor_Val)AS SumPayFor,SUM(a.Score_Val)AS SumScoreVal FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                ' Rows where both the payment and the score sum would be zero are dropped before
                ' grouping, so an account with nothing to report gets no row.
                sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.PayOtherListNo=0 OR a.PayOtherListNo IS NULL) AND a.Trade_Date<='" & strTime_E & "' AND (a.PayFor_Val<>0 OR a.Score_Val<>0)"
                If Len(strUserName) > 0 Then
                    ' The GROUP BY must follow the user filter because WHERE conditions cannot
                    ' come after it; this branch also has no ORDER BY.
                    sqlstr = sqlstr & " AND a.User_Name='" & strUserName & "' GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No"
                Else
                    sqlstr = sqlstr & " GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No ORDER BY a.Sub_No ASC"
                End If
            Else
                sqlstr = "SELECT 1 AS MRID,a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No,SUM(a.PayFor_Val)AS SumPayFor,SUM(a.Score_Val)AS SumScoreVal FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.PayOtherListNo=" & strListNo & " AND (a.PayFor_Val<>0 OR a.Score_Val<>0)"
                sqlstr = sqlstr & " GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No ORDER BY a.Sub_No ASC"
            End If
            ' Empties the previous dataset before mds is pointed at the new result.
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        blnHaveData = True
                        ' Header row for the member section; the header is added only when the
                        ' query returns at least one row.
                        Item = New Windows.Forms.ListViewItem
                        Item.Text = "会员账目信息"
                        ' Tag "Not" marks header and total rows, and "NotAll" marks blank
                        ' separator rows, so they can be told apart from detail rows.
                        Item.Tag = "Not"
                        Item.SubItems.Add("会员类型")
                        Item.SubItems.Add("消费金额")
                        Item.SubItems.Add("充值金额")
                        Item.SubItems.Add(" ")
                        Item.BackColor = System.Drawing.Color.Linen
                        Item.UseItemStyleForSubItems = True
                        Me.ListView3.Items.Add(Item)
                        ' Each grouped row becomes one detail row, in the order the query returns
                        ' them.
                        intAllMin = mds.Tables(0).Rows.Count
                        For i = 0 To intAllMin - 1
                            Item = New Windows.Forms.ListViewItem
                            ' Builds the first column as "Sub_No|Sub_Name": 'S01' and 'Card A'
                            ' give "S01|Card A"; if Sub_No is NULL, only the name is shown, and if
                            ' both are NULL the cell is empty.
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_No")) = False Then
                                strCustom = mds.Tables(0).Rows(i).Item("Sub_No")
                            Else
                                strCustom = ""
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Name")) = False Then
                                If strCustom.Length = 0 Then
                                    strCustom = mds.Tables(0).Rows(i).Item("Sub_Name")
                                Else
                                    strCustom = strCustom & "|" & mds.Tables(0).Rows(i).Item("Sub_Name")
                                End If
                            End If
                            Item.Text = strCustom
                            If IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Type")) = False Then
                                Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_Type")))
                            Else
                                Item.SubItems.Add(" ")
                            End If
                            ' The third column gets SumScoreVal and the fourth gets SumPayFor; a
                            ' NULL sum shows as a single space, not as 0.
                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumScoreVal")) = False Then
                                dblValue = mds.Tables(0).Rows(i).Item("SumScoreVal")
                                Item.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                Item.SubItems.Add(" ")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumPayFor")) = False Then
                                dblValue = mds.Tables(0).Rows(i).Item("SumPayFor")
                                Item.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                Item.SubItems.Add(" ")
                            End If
                            ' The fifth column is the chain number, taken from VIP_Main and not
                            ' from the consume rows.
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) = False Then
                                Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Chain_No")))
                            Else
                                Item.SubItems.Add(" ")
                            End If
                            ' Tags the type cell with the text of intRoomNo, which is never
                            ' assigned in this method, so it stays at its default of 0 and the tag
                            ' is "0".
                            Item.SubItems(1).Tag = Trim(intRoomNo.ToString)
                            Me.ListView3.Items.Add(Item)
                        Next
                        ' The blank separator row closes the member detail block before the
                        ' payment-type summary.
                        Item = New Windows.Forms.ListViewItem
                        Item.Text = " "
                        Item.Tag = "NotAll"
                        Item.SubItems.Add(" ")
                        Item.SubItems.Add(" ")
                        Item.SubItems.Add(" ")
                        Item.SubItems.Add(" ")
                        Me.ListView3.Items.Add(Item)
                    End If
                    Call mds.Clear()
                End If
            End If
            ' The payment-type summary is queried only when the member query returned rows; it
            ' uses the same settled or unsettled split but keeps only rows with a nonzero payment.
            If blnHaveData = True Then
                dbValue = 0
                If Me.m_blnIsNewFlag = True Then                                        '检查指定的单号是否是最新的，以分情况查询账目
                    sqlstr = "SELECT 1 AS MRID,a.PayMent_Type,SUM(a.PayFor_Val)AS SumPayFor FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                    sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.PayOtherListNo=0 OR a.PayOtherListNo IS NULL) AND a.Trade_Date<='" & strTime_E & "' AND a.PayFor_Val<>0"
                    If Len(strUserName) > 0 Then
                        ' With a user filter, the grouping also includes c.Chain_No and there is
                        ' no ORDER BY, so one payment type can come back as several rows, and each
                        ' of them is added into the total.
                        sqlstr = sqlstr & " AND a.User_Name='" & strUserName & "' GROUP BY a.PayMent_Type,c.Chain_No"
                    Else
                        sqlstr = sqlstr & " GROUP BY a.PayMent_Type ORDER BY a.PayMent_Type ASC"
                    End If
                Else
                    sqlstr = "SELECT 1 AS MRID,a.PayMent_Type,SUM(a.PayFor_Val)AS SumPayFor FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                    sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.PayOtherListNo=" & strListNo & " AND a.PayFor_Val<>0"
                    sqlstr = sqlstr & " GROUP BY a.PayMent_Type ORDER BY a.PayMent_Type ASC"
                End If
                ' Empties the dataset before it is reused for the payment-type summary.
                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            '会员充值付款合计信息
                            Item = New Windows.Forms.ListViewItem
                            ' Header row for the payment-type block; the header and every row
                            ' after it have their second cell tagged "9".
                            Item.Text = "Σ会员充值付款方式"
                            Item.Tag = "Not"
                            Item.SubItems.Add("充值金额")
                            Item.SubItems.Add(" ")
                            Item.SubItems.Add(" ")
                            Item.SubItems.Add(" ")
                            Item.SubItems(1).Tag = "9"
                            Item.BackColor = System.Drawing.Color.Linen
                            Item.UseItemStyleForSubItems = True
                            Me.ListView3.Items.Add(Item)
                            intAllMin = mds.Tables(0).Rows.Count
                            For i = 0 To intAllMin - 1
                                Item = New Windows.Forms.ListViewItem
                                If IsDBNull(mds.Tables(0).Rows(i).Item("PayMent_Type")) = False Then
                                    ' Each detail row shows the payment type and its summed
                                    ' payment in the second column; the other columns are left
                                    ' blank.
                                    Item.Text = mds.Tables(0).Rows(i).Item("PayMent_Type")
                                Else
                                    Item.Text = " "
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i).Item("SumPayFor")) = False Then
                                    dblValue = mds.Tables(0).Rows(i).Item("SumPayFor")
                                    Item.SubItems.Add(Trim(dblValue.ToString))
                                    ' dbValue runs the total; NULL sums are skipped, so rows of
                                    ' 100 and 50.5 plus a NULL give 150.5.
                                    dbValue += dblValue
                                Else
                                    Item.SubItems.Add(" ")
                                End If
                                Item.SubItems.Add(" ")
                                Item.SubItems.Add(" ")
                                Item.SubItems.Add(" ")
                                Item.SubItems(1).Tag = "9"
                                Me.ListView3.Items.Add(Item)
                            Next
                            ' The total row reuses the header style and carries dbValue in its
                            ' second column.
                            Item = New Windows.Forms.ListViewItem
                            Item.Text = "Σ充值合计:"
                            Item.Tag = "Not"
                            Item.SubItems.Add(Trim(dbValue.ToString))
                            Item.SubItems.Add(" ")
                            Item.SubItems.Add(" ")
                            Item.SubItems.Add(" ")
                            Item.SubItems(1).Tag = "9"
                            Item.BackColor = System.Drawing.Color.Linen
                            Item.UseItemStyleForSubItems = True
                            Me.ListView3.Items.Add(Item)
                            ' This blank row closes the summary block and, unlike the member
                            ' separator, has its second cell tagged "9".
                            Item = New Windows.Forms.ListViewItem
                            Item.Text = " "
                            Item.Tag = "NotAll"
                            Item.SubItems.Add(" ")
                            Item.SubItems.Add(" ")
                            Item.SubItems.Add(" ")
                            Item.SubItems.Add(" ")
                            Item.SubItems(1).Tag = "9"
                            Me.ListView3.Items.Add(Item)
                        End If
                        Call mds.Clear()
                    End If
                End If
            End If
        End If

        '协议客户付款信息
        If Me.CheckBox4.Checked = True Then
            ' The agreement-customer section uses the same settled or unsettled split, limited to
            ' debt entries of DepartName '客房', and it has no payment-type summary.
            If Me.m_blnIsNewFlag = True Then
                ' MRID 2 and the aliases Sub_No, Sub_Name, VIP_Type, SumPayFor and SumScoreVal
                ' give the same column names as the member query, so the row-building code below
                ' reads both results the same way.
                sqlstr = "SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,SUM(a.PayForValue)AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal"
                ' The chain is matched on the customer record (b), while the member query matches
                ' it on the consume rows (a).
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND (a.PayOtherListNo=0 OR a.PayOtherListNo IS NULL) And a.DepartName='客房' AND a.TradeTime<='" & strTime_E & "'"
                If Len(strUserName) > 0 Then
                    sqlstr = sqlstr & " AND a.TradeMan='" & strUserName & "' GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No ORDER BY MRID,b.CustomNo ASC"
                Else
                    sqlstr = sqlstr & " GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No ORDER BY b.CustomNo ASC"
                End If
            Else
                ' Settled customer entries are chosen only by list number; there are no time, user
                ' or department filters.
                sqlstr = " SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,SUM(a.PayForValue)AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.PayOtherListNo=" & strListNo
                sqlstr = sqlstr & " GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No ORDER BY b.CustomNo ASC"
            End If
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        intAllMin = mds.Tables(0).Rows.Count
                        Item = New Windows.Forms.ListViewItem
                        ' The header labels the fourth column as repayment, where this section's
                        ' SumPayFor goes.
                        Item.Text = "协议客户账目信息"
                        Item.Tag = "Not"
                        Item.SubItems.Add("客户类型")
                        Item.SubItems.Add("消费金额")
                        Item.SubItems.Add("回款金额")
                        Item.SubItems.Add(" ")
                        Item.BackColor = System.Drawing.Color.Linen
                        Item.UseItemStyleForSubItems = True
                        Me.ListView3.Items.Add(Item)
                        ' Builds the detail rows with the same rules as the member rows. No blank
                        ' separator row follows this section.
                        For i = 0 To intAllMin - 1
                            Item = New Windows.Forms.ListViewItem
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_No")) = False Then
                                strCustom = mds.Tables(0).Rows(i).Item("Sub_No")
                            Else
                                strCustom = ""
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Sub_Name")) = False Then
                                If strCustom.Length = 0 Then
                                    strCustom = mds.Tables(0).Rows(i).Item("Sub_Name")
                                Else
                                    strCustom = strCustom & "|" & mds.Tables(0).Rows(i).Item("Sub_Name")
                                End If
                            End If
                            Item.Text = strCustom
                            If IsDBNull(mds.Tables(0).Rows(i).Item("VIP_Type")) = False Then
                                Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("VIP_Type")))
                            Else
                                Item.SubItems.Add(" ")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumScoreVal")) = False Then
                                dblValue = mds.Tables(0).Rows(i).Item("SumScoreVal")
                                Item.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                Item.SubItems.Add(" ")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("SumPayFor")) = False Then
                                dblValue = mds.Tables(0).Rows(i).Item("SumPayFor")
                                Item.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                Item.SubItems.Add(" ")
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Chain_No")) = False Then
                                Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Chain_No")))
                            Else
                                Item.SubItems.Add(" ")
                            End If
                            ' As in the member section, this tag comes from the unassigned
                            ' intRoomNo, so it is "0".
                            Item.SubItems(1).Tag = Trim(intRoomNo.ToString)
                            Me.ListView3.Items.Add(Item)
                        Next
                    End If
                    ' Empties the dataset once the customer rows have been copied into the list.
                    Call mds.Clear()
                End If
            End If
        End If

        ' Reselects by position, not by record. If row 5 was selected and the new list has only 4
        ' rows, nothing is selected; if the rows shifted, a different account ends up selected.
        If Me.ListView3.Items.Count > intPage Then
            Me.ListView3.Items.Item(intPage).Selected = True
        End If

        Exit Sub
ErrorHandle:
        ' The message shows the error text with a title meaning data retrieval failed, and
        ' clearing the error lets the method return normally.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "获取数据失败")
        Call Err.Clear()
    End Sub

#End Region

End Class
