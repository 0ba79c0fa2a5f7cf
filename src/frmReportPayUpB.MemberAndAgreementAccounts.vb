' Fills ListView3 with a settlement summary for the current chain. It runs up to five queries and
' appends their rows in a fixed order: member totals grouped by Sub_No, member top-ups by payment
' method, contract-customer totals, contract repayments by payment method, and a count of
' checked-out orders. CheckBox1, CheckBox4 and CheckBox5 choose which sections appear.
' m_blnIsNewFlag chooses whether each query reads unsettled rows or the rows already tied to list
' m_strDefListNo. Every query reuses the shared sqlstr and mds members, so each dataset is cleared
' before the next one replaces it, and row Tags mark header, total and separator rows apart from
' data rows.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared

Partial Public Class frmReportPayUpB
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "VIPAndHang"
    ''' <summary>
    ''' Rebuilds ListView3 from scratch on each call and then tries to reselect the row index that
    ''' was selected before. Each row it adds gets exactly five subitems, giving six columns.
    ''' SubItems(1) therefore always exists when the code writes its Tag.
    ''' </summary>
    Private Sub RefreshVIPAndHang()
        Dim blnFlag As Boolean
        ' Any error jumps to ErrorHandle, which shows the error, clears it and leaves. The list then keeps
        ' only the rows added so far, and the old selection is not restored.
        On Error GoTo ErrorHandle
        Dim dblValue As Double
        Dim lngMRID As Integer
        Dim strKeyValue As String
        Dim lngCount, lngLoop As Integer
        Dim MyLVItem As ListViewItem
        Dim strTempKeyValue As String
        Dim dblScoreValue, dblSumFree As Double
        Dim dblSumPayFor As Double
        Dim lngLoop1 As Integer = 0
        Dim k As Integer = 0

        ' Only the index of the old selection is kept, not its content. With nothing selected,
        ' lngLoop1 stays 0, so the first row of the new list is selected afterwards if the list is
        ' not empty.
        If ListView3.SelectedItems.Count > 0 Then
            lngLoop1 = ListView3.SelectedItems(0).Index
        End If

        ' Clearing first means every section below appends to an empty list. The final order of
        ' rows is the order in which the blocks run.
        ListView3.Items.Clear()
        ' Member section: the CheckBox1 block covers both the member totals and the member
        ' payment-method rows.
        If CheckBox1.Checked = True Then
            blnFlag = False
            ' True reads rows not yet assigned to a settlement list (PayUpListNo 0 or NULL). False
            ' reads rows of the list m_strDefListNo. Val keeps the leading number of that string
            ' and CLng rounds it, so "12" gives 12, "12.6" gives 13 and a non-numeric string gives
            ' 0, which selects the unsettled rows with PayUpListNo 0. The chain number has each
            ' single quote doubled so it stays inside the SQL literal.
            If (m_blnIsNewFlag = True) Then
                sqlstr = "SELECT 1 AS MRID,a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No,SUM(a.PayFor_Val)AS SumPayFor,SUM(a.Score_Val)AS SumScoreVal,SUM(a.PayFree_Val)As FreeVal"
                sqlstr = sqlstr & " FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL)  AND (a.PayFor_Val<>0 OR a.Score_Val<>0 OR a.PayFree_Val<>0)"
                sqlstr = sqlstr & " GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No ORDER BY a.Sub_No ASC"
            Else
                sqlstr = "SELECT 1 AS MRID,a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No,SUM(a.PayFor_Val)AS SumPayFor,SUM(a.Score_Val)AS SumScoreVal,SUM(a.PayFree_Val)As FreeVal"
                sqlstr = sqlstr & " FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No" & _
                                  " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.PayUpListNo=" & CLng(Val(m_strDefListNo)) & " AND (a.PayFor_Val<>0 OR a.Score_Val<>0 OR a.PayFree_Val<>0)"
                sqlstr = sqlstr & " GROUP BY a.Sub_No,b.Sub_Name,c.VIP_Type,c.Chain_No ORDER BY a.Sub_No ASC"
            End If
            ' mds is a class member that every block reuses, so the previous dataset is emptied
            ' before it is replaced by the new query result.
            If mds IsNot Nothing Then mds.Clear()
            ' blnFlag becomes True only when this member query returns rows. The member
            ' payment-method block below depends on it.
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        blnFlag = True
                        ' Header row for the member block. Its Tag "Not" separates it from data
                        ' rows, whose item Tag stays unset. Its subitem captions line up with the
                        ' data columns filled below.
                        MyLVItem = New ListViewItem
                        MyLVItem.Text = "会员账目信息"
                        MyLVItem.Tag = "Not"
                        MyLVItem.SubItems.Add("会员类型")
                        MyLVItem.SubItems.Add("消费金额")
                        MyLVItem.SubItems.Add("充值金额")
                        MyLVItem.SubItems.Add("充值赠送")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.BackColor = Color.Linen
                        MyLVItem.UseItemStyleForSubItems = True
                        ListView3.Items.Add(MyLVItem)
                        lngCount = mds.Tables(0).Rows.Count
                        For lngLoop = 0 To lngCount - 1
                            MyLVItem = New ListViewItem
                            ' The row text joins number and name with "|". For example, Sub_No
                            ' "V001" and name "Li" give "V001|Li". A NULL number leaves just the
                            ' name, a NULL name leaves just the number, and both NULL give an
                            ' empty text.
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_No")) Then
                                strTempKeyValue = mds.Tables(0).Rows(lngLoop).Item("Sub_No")
                            Else
                                strTempKeyValue = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_Name")) Then
                                If strTempKeyValue.Length = 0 Then
                                    strTempKeyValue = mds.Tables(0).Rows(lngLoop).Item("Sub_Name")
                                Else
                                    strTempKeyValue = strTempKeyValue & "|" & mds.Tables(0).Rows(lngLoop).Item("Sub_Name")
                                End If
                            End If
                            MyLVItem.Text = strTempKeyValue
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("VIP_Type")) Then
                                MyLVItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("VIP_Type")))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            ' Column order after the text is type, SumScoreVal, SumPayFor,
                            ' FreeVal, then Chain_No under the blank sixth header caption. A NULL
                            ' sum becomes a single space so the column still exists.
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumScoreVal")) Then
                                dblValue = mds.Tables(0).Rows(lngLoop).Item("SumScoreVal")
                                MyLVItem.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumPayFor")) Then
                                dblValue = mds.Tables(0).Rows(lngLoop).Item("SumPayFor")
                                MyLVItem.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("FreeVal")) Then
                                dblValue = mds.Tables(0).Rows(lngLoop).Item("FreeVal")
                                MyLVItem.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) Then
                                MyLVItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_No")))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            ' The query fixes MRID at 1 for every member row. The fallback of 0
                            ' only applies if the column comes back NULL.
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("MRID")) Then
                                lngMRID = mds.Tables(0).Rows(lngLoop).Item("MRID")
                            Else
                                lngMRID = 0
                            End If
                            ' The section code is stored on the first added subitem, since index 0
                            ' of SubItems is the item text itself. The value is 1 here, 2 for
                            ' contract rows and "9" for payment-method rows.
                            MyLVItem.SubItems.Item(1).Tag = Trim(lngMRID.ToString)
                            ListView3.Items.Add(MyLVItem)
                        Next
                        ' A blank row tagged "NotAll" closes the member totals. This tag differs
                        ' from the "Not" used on header and total rows.
                        MyLVItem = New ListViewItem
                        MyLVItem.Text = " "
                        MyLVItem.Tag = "NotAll"
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        ListView3.Items.Add(MyLVItem)
                    End If
                End If
                ' The dataset is emptied as soon as its rows are copied into the list, whether or
                ' not it returned any rows.
                mds.Clear()
            End If

            If blnFlag = True Then
                dblScoreValue = 0
                ' Same joins and chain and list filters as the member totals. It keeps only rows
                ' with a non-zero PayFor_Val and sums them per PayMent_Type, so the grouping
                ' ignores Score_Val and PayFree_Val.
                If (m_blnIsNewFlag = True) Then
                    sqlstr = "SELECT 1 AS MRID,a.PayMent_Type,SUM(a.PayFor_Val)AS SumPayFor FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                    sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) AND a.PayFor_Val<>0"
                    sqlstr = sqlstr & " GROUP BY a.PayMent_Type ORDER BY a.PayMent_Type ASC"
                Else
                    sqlstr = "SELECT 1 AS MRID,a.PayMent_Type,SUM(a.PayFor_Val)AS SumPayFor FROM VIP_Consume_List a,VIP_Item b,VIP_Main c WHERE a.Sub_No=b.Sub_No AND a.VIP_No=c.VIP_No"
                    sqlstr = sqlstr & " AND b.VIP_No=c.VIP_No AND a.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.PayUpListNo=" & CLng(Val(m_strDefListNo)) & " AND a.PayFor_Val<>0"
                    sqlstr = sqlstr & " GROUP BY a.PayMent_Type ORDER BY a.PayMent_Type ASC"
                End If
                If mds IsNot Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If mds IsNot Nothing Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            MyLVItem = New ListViewItem
                            MyLVItem.Text = "Σ会员充值付款方式"
                            MyLVItem.Tag = "Not"
                            MyLVItem.SubItems.Add("充值金额")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            ' Every row of the payment-method part carries "9" on SubItems(1),
                            ' including the header, the total and the separator. This sets them
                            ' apart from the member rows tagged 1.
                            MyLVItem.SubItems.Item(1).Tag = "9"
                            MyLVItem.BackColor = Color.Linen
                            MyLVItem.UseItemStyleForSubItems = True
                            ListView3.Items.Add(MyLVItem)
                            lngCount = mds.Tables(0).Rows.Count
                            For lngLoop = 0 To lngCount - 1
                                MyLVItem = New ListViewItem
                                If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("PayMent_Type")) Then
                                    MyLVItem.Text = mds.Tables(0).Rows(lngLoop).Item("PayMent_Type")
                                Else
                                    MyLVItem.Text = " "
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumPayFor")) Then
                                    dblValue = mds.Tables(0).Rows(lngLoop).Item("SumPayFor")
                                    MyLVItem.SubItems.Add(Trim(dblValue.ToString))
                                    ' Despite its name, dblScoreValue adds up SumPayFor across
                                    ' payment types. For example, cash 300 and card 200 give a
                                    ' total of 500. A type whose sum is NULL shows a blank and
                                    ' adds nothing.
                                    dblScoreValue = dblScoreValue + dblValue
                                Else
                                    MyLVItem.SubItems.Add(" ")
                                End If
                                MyLVItem.SubItems.Add(" ")
                                MyLVItem.SubItems.Add(" ")
                                MyLVItem.SubItems.Add(" ")
                                MyLVItem.SubItems.Add(" ")
                                MyLVItem.SubItems.Item(1).Tag = "9"
                                ListView3.Items.Add(MyLVItem)
                            Next

                            ' The total row shows the accumulated sum in the first value column.
                            ' It uses the same "Not" tag and colour as the header.
                            MyLVItem = New ListViewItem
                            MyLVItem.Text = "Σ充值合计:"
                            MyLVItem.Tag = "Not"
                            MyLVItem.SubItems.Add(Trim(dblScoreValue.ToString))
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Item(1).Tag = "9"
                            MyLVItem.BackColor = Color.Linen
                            MyLVItem.UseItemStyleForSubItems = True
                            ListView3.Items.Add(MyLVItem)

                            MyLVItem = New ListViewItem
                            MyLVItem.Text = " "
                            MyLVItem.Tag = "NotAll"
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Item(1).Tag = "9"
                            ListView3.Items.Add(MyLVItem)

                        End If
                    End If
                    mds.Clear()
                End If
            End If
        End If

        ' Reset so the member result cannot switch on the contract payment-method block.
        blnFlag = False
        If CheckBox4.Checked = True Then
            If (m_blnIsNewFlag = True) Then
                ' Two grouped selects are merged and regrouped per customer. Rows with FreeFlag 0
                ' feed SumPayFor, and rows with FreeFlag 1 feed SumFree. Both feed SumScoreVal.
                ' For example, a customer with 500 at FreeFlag 0 and 50 at FreeFlag 1 ends up with
                ' one row where SumPayFor is 500 and SumFree is 50. The outer GROUP BY is what
                ' folds the two branch rows into that single row.
                sqlstr = "SELECT MRID,Sub_No,Sub_Name,VIP_Type,Chain_No,SUM(SumPayFor)AS SumPayFor,SUM(SumScoreVal)AS SumScoreVal,Sum(SumFree) As SumFree FROM("
                sqlstr = sqlstr & "SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,SUM(a.PayForValue)AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,0 As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) And a.DepartName='客房'"
                sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                sqlstr = sqlstr & " UNION SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,0 AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,SUM(a.PayForValue) As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) And a.DepartName='客房'"
                sqlstr = sqlstr & " And a.FreeFlag=1 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                sqlstr = sqlstr & ") t GROUP BY MRID,Sub_No,Sub_Name,VIP_Type,Chain_No ORDER BY Sub_No ASC"
            Else
                sqlstr = "SELECT MRID,Sub_No,Sub_Name,VIP_Type,Chain_No,SUM(SumPayFor)AS SumPayFor,SUM(SumScoreVal)AS SumScoreVal,Sum(SumFree) As SumFree FROM("
                sqlstr = sqlstr & " SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,SUM(a.PayForValue)AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,0 As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.PayUpListNo=" & CLng(Val(m_strDefListNo))
                sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                sqlstr = sqlstr & " UNION SELECT 2 AS MRID,b.CustomNo AS Sub_No,b.CustomName AS Sub_Name,b.CustomType AS VIP_Type,b.Chain_No,0 AS SumPayFor,SUM(a.ScoreValue)AS SumScoreVal,SUM(a.PayForValue) As SumFree"
                sqlstr = sqlstr & " FROM TR_Custom_Dubt_List a,TR_Custom_Inform b WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.PayUpListNo=" & CLng(Val(m_strDefListNo))
                sqlstr = sqlstr & " And a.FreeFlag=1 GROUP BY b.CustomNo,b.CustomName,b.CustomType,b.Chain_No"
                sqlstr = sqlstr & ") t GROUP BY MRID,Sub_No,Sub_Name,VIP_Type,Chain_No ORDER BY Sub_No ASC"
            End If
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        lngCount = mds.Tables(0).Rows.Count
                        MyLVItem = New ListViewItem
                        ' Setting the flag here, only after rows were found, is what lets the
                        ' contract payment-method block run.
                        blnFlag = True
                        MyLVItem.Text = "协议客户账目信息"
                        MyLVItem.Tag = "Not"
                        MyLVItem.SubItems.Add("客户类型")
                        MyLVItem.SubItems.Add("消费金额")
                        MyLVItem.SubItems.Add("回款金额")
                        MyLVItem.SubItems.Add("回款赠送")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.BackColor = Color.Linen
                        MyLVItem.UseItemStyleForSubItems = True
                        ListView3.Items.Add(MyLVItem)
                        For lngLoop = 0 To lngCount - 1
                            MyLVItem = New ListViewItem
                            ' Same key rule as the member rows: number and name are joined with
                            ' "|", and whichever part is NULL is dropped.
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_No")) Then
                                strTempKeyValue = mds.Tables(0).Rows(lngLoop).Item("Sub_No")
                            Else
                                strTempKeyValue = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Sub_Name")) Then
                                If strTempKeyValue.Length = 0 Then
                                    strTempKeyValue = mds.Tables(0).Rows(lngLoop).Item("Sub_Name")
                                Else
                                    strTempKeyValue = strTempKeyValue & "|" & mds.Tables(0).Rows(lngLoop).Item("Sub_Name")
                                End If
                            End If
                            MyLVItem.Text = strTempKeyValue
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("VIP_Type")) Then
                                MyLVItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("VIP_Type")))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            ' Column order matches the member section: type, SumScoreVal,
                            ' SumPayFor, SumFree, then Chain_No.
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumScoreVal")) Then
                                dblValue = mds.Tables(0).Rows(lngLoop).Item("SumScoreVal")
                                MyLVItem.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumPayFor")) Then
                                dblValue = mds.Tables(0).Rows(lngLoop).Item("SumPayFor")
                                MyLVItem.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumFree")) Then
                                dblValue = mds.Tables(0).Rows(lngLoop).Item("SumFree")
                                MyLVItem.SubItems.Add(Trim(dblValue.ToString))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("Chain_No")) Then
                                MyLVItem.SubItems.Add(Trim(mds.Tables(0).Rows(lngLoop).Item("Chain_No")))
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("MRID")) Then
                                lngMRID = mds.Tables(0).Rows(lngLoop).Item("MRID")
                            Else
                                lngMRID = 0
                            End If
                            ' Contract rows carry MRID 2 on SubItems(1), so they can be told apart
                            ' from member rows tagged 1.
                            MyLVItem.SubItems.Item(1).Tag = Trim(lngMRID.ToString)
                            ListView3.Items.Add(MyLVItem)
                        Next
                        ' A blank "NotAll" separator ends the contract totals, just as one ends
                        ' the member totals.
                        MyLVItem = New ListViewItem
                        MyLVItem.Text = " "
                        MyLVItem.Tag = "NotAll"
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        ListView3.Items.Add(MyLVItem)
                    End If
                End If
                mds.Clear()
            End If
        End If

        ' blnFlag is reset before the contract section. This block therefore runs only when CheckBox4
        ' is checked and the contract query returned rows.
        If blnFlag = True Then
            dblSumPayFor = 0
            If (m_blnIsNewFlag = True) Then
                ' Sums PayForValue per PayForType using only FreeFlag 0 rows. The FreeFlag 1
                ' amounts shown in the SumFree column are left out of this breakdown and out of
                ' its total.
                sqlstr = "SELECT 2 AS MRID,a.PayForType,SUM(a.PayForValue)AS SumPayFor FROM TR_Custom_Dubt_List a,TR_Custom_Inform b "
                sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND (a.PayUpListNo=0 OR a.PayUpListNo IS NULL) And a.DepartName='客房'"
                sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY a.PayForType Order By a.PayForType ASC"
            Else
                sqlstr = "SELECT 2 AS MRID,a.PayForType,SUM(a.PayForValue)AS SumPayFor FROM TR_Custom_Dubt_List a,TR_Custom_Inform b"
                sqlstr = sqlstr & " WHERE a.CustomListNo=b.ListNo AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.PayUpListNo=" & CLng(Val(m_strDefListNo))
                sqlstr = sqlstr & " And a.FreeFlag=0 GROUP BY a.PayForType Order By a.PayForType ASC"
            End If
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        MyLVItem = New ListViewItem
                        MyLVItem.Text = "Σ协议回款付款方式"
                        MyLVItem.Tag = "Not"
                        MyLVItem.SubItems.Add("回款金额")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Item(1).Tag = "9"
                        MyLVItem.BackColor = Color.Linen
                        MyLVItem.UseItemStyleForSubItems = True
                        ListView3.Items.Add(MyLVItem)
                        lngCount = mds.Tables(0).Rows.Count
                        For lngLoop = 0 To lngCount - 1
                            MyLVItem = New ListViewItem
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("PayForType")) Then
                                MyLVItem.Text = mds.Tables(0).Rows(lngLoop).Item("PayForType")
                            Else
                                MyLVItem.Text = " "
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(lngLoop).Item("SumPayFor")) Then
                                dblValue = mds.Tables(0).Rows(lngLoop).Item("SumPayFor")
                                MyLVItem.SubItems.Add(Trim(dblValue.ToString))
                                ' Accumulates the shown repayment total. NULL sums are skipped, so
                                ' the total equals the sum of the non-blank values listed above
                                ' it.
                                dblSumPayFor = dblSumPayFor + dblValue
                            Else
                                MyLVItem.SubItems.Add(" ")
                            End If
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Item(1).Tag = "9"
                            ListView3.Items.Add(MyLVItem)
                        Next

                        ' No blank separator follows this total. When CheckBox5 is checked, that
                        ' block starts with its own blank row instead.
                        MyLVItem = New ListViewItem
                        MyLVItem.Text = "Σ回款合计:"
                        MyLVItem.Tag = "Not"
                        MyLVItem.SubItems.Add(Trim(dblSumPayFor.ToString))
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Add(" ")
                        MyLVItem.SubItems.Item(1).Tag = "9"
                        MyLVItem.BackColor = Color.Linen
                        MyLVItem.UseItemStyleForSubItems = True
                        ListView3.Items.Add(MyLVItem)

                    End If
                End If
                mds.Clear()
            End If
        End If

        ' Order-count section. It adds a blank "Not" spacer row first, then a single line with the
        ' count.
        If CheckBox5.Checked = True Then
            MyLVItem = New ListViewItem
            MyLVItem.Text = " "
            MyLVItem.Tag = "Not"
            MyLVItem.SubItems.Add(" ")
            MyLVItem.SubItems.Add(" ")
            MyLVItem.SubItems.Add(" ")
            MyLVItem.SubItems.Add(" ")
            MyLVItem.SubItems.Add(" ")
            ListView3.Items.Add(MyLVItem)
            ' Counts orders in state 3 for the chain. The True branch matches PayUpListNo=0 only,
            ' unlike the member and contract queries, which also accept NULL there.
            If m_blnIsNewFlag = True Then
                sqlstr = "SELECT COUNT(Order_No)AS BillCount FROM TR_Order_Inform WHERE Order_State=3 AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND PayUpListNo=0"
            Else
                sqlstr = "SELECT COUNT(Order_No)AS BillCount FROM TR_Order_Inform WHERE Order_State=3 AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND PayUpListNo=" & CLng(Val(m_strDefListNo))
            End If

            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        ' COUNT returns a single row, so only row 0 is read. The count is held in
                        ' a Double, so 7 prints as "7" inside the text, for example "结账单据数量 7 张".
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("BillCount")) Then
                            dblValue = mds.Tables(0).Rows(0).Item("BillCount")
                        Else
                            dblValue = 0
                        End If
                        ' Both branches add the same kind of row. The zero case writes the 0 as a
                        ' literal instead of formatting it.
                        If dblValue = 0 Then
                            MyLVItem = New ListViewItem
                            MyLVItem.Text = "结账单据数量 0 张"
                            MyLVItem.Tag = "Not"
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.BackColor = Color.Linen
                            MyLVItem.UseItemStyleForSubItems = True
                            ListView3.Items.Add(MyLVItem)
                        Else
                            MyLVItem = New ListViewItem
                            MyLVItem.Text = "结账单据数量 " & Trim(dblValue.ToString) & " 张"
                            MyLVItem.Tag = "Not"
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.SubItems.Add(" ")
                            MyLVItem.BackColor = Color.Linen
                            MyLVItem.UseItemStyleForSubItems = True
                            ListView3.Items.Add(MyLVItem)
                        End If
                    End If
                End If
                mds.Clear()
            End If


        End If

        ' The old index is reused only if the new list is long enough. For example, if index 5 was
        ' selected and the list now has 3 rows, nothing is selected.
        If ListView3.Items.Count > lngLoop1 Then ListView3.Items(lngLoop1).Selected = True

        ' Leaving here keeps the normal path from falling through into the error handler below.
        Exit Sub
ErrorHandle:
        ' The message shows only Err.Description. Clearing the error afterwards means the caller
        ' sees a normal return.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()

    End Sub
#End Region

End Class
