' Fills ListView1 with a pay-up summary for the current chain by running one UNION query through
' GetDateSet. The query returns consumption totals per item (MRID 1) followed by totals per
' payment type (MRID 3). Item rows go in columns 0 to 2, and payment rows are written into columns
' 4 and 5 of the same list rows, side by side. While filling the list, it resets and then refills
' the form-level m_flt fields with per-payment-type amounts and their grand total. It shares the
' sqlstr and mds fields with the rest of the form. The pairing of columns relies on the ORDER BY
' putting every MRID 1 row before any MRID 3 row.
Option Strict Off
Option Explicit On
Imports System.Drawing.Printing
Imports DevComponents.DotNetBar
Imports System.Runtime.InteropServices

Partial Public Class frmReportPayUpC
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Any runtime error jumps to Err_Control, which clears it and returns silently. ListView1 and
    ''' the m_flt totals are then left holding whatever was built before the failure.
    ''' </summary>
    Private Sub InitPayItemList()
        On Error GoTo Err_Control
        ' The accumulators are zeroed on every call, so calling the method again rebuilds the
        ' totals instead of adding to the previous ones.
        m_fltCashVal = 0
        m_fltCreditVal = 0
        m_fltVIPVal = 0
        m_fltHangVal = 0
        m_fltTicketVal = 0
        m_fltWXVal = 0
        m_fltALIVal = 0
        m_fltSMVal = 0
        m_fltOtherVal = 0
        m_fltSumVal = 0
        Dim lv As System.Windows.Forms.ListViewItem

        Dim k As Integer, i As Integer
        Dim SumValue As Double, SumPay As Double

        Dim TmpMRID As Integer

        Dim TmpItemNO As String

        Dim TmpItemName As String

        Dim TmpValue As Double

        Dim TmpPayPrice As Double

        Dim TmpPayFor_Type As String

        Dim TmpDateStart As Date

        Dim TmpStr As String

        Dim TransFlag As Boolean

        TransFlag = False

        ' These are the running totals of the item section (value and pay). They feed the "合计:"
        ' subtotal row in columns 1 and 2.
        Dim SunSumValue As Double

        Dim SumSumPay As Double

        ' Counts the payment rows handled so far. It doubles as the list row index whose columns 4
        ' and 5 receive the next payment, so payments fill the rows top down regardless of which
        ' item sits on that row.
        Dim ItemIndex As Integer

        ' This is the running total of the payment section, written with the "合计:" label into
        ' columns 4 and 5 after the loop.
        Dim TmpSumPay As Double

        ' Ensures the item subtotal row is added at most once, either before the first payment row
        ' or after the loop.
        Dim lv_IsSubTotal As Boolean


        With Me
            ListView1.Items.Clear()

            TmpStr = ""

            SumSumPay = 0

            SunSumValue = 0

            lv_IsSubTotal = False

            ItemIndex = 0

            SumValue = 0

            SumPay = 0

            TmpSumPay = 0

            ' When CheckBox6 is ticked, items are grouped by Item_Type instead of Item_Name. The
            ' payment half of the UNION is the same in both cases.
            If CheckBox6.Checked = True Then
                ' When m_blnIsNewFlag is set, the query takes orders not yet assigned to a pay-up
                ' list (PayUpListNo=0) whose ReckonTime is at or before DateTime1. Otherwise it
                ' takes the orders already assigned to list m_strDefListNo, with no time bound.
                ' Both branches use only orders with Order_State=3.
                If m_blnIsNewFlag = True Then
                    sqlstr = "SELECT 1 AS MRID,Item_Type AS Item_Name,SUM(Item_Value)AS SumValue,SUM(PayFor_Value) AS SumPay FROM TR_Consume_List a,TR_Order_Inform b"
                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayUpListNo=0 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")

                    sqlstr = sqlstr & "' AND b.ReckonTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & " GROUP BY Item_Type UNION "

                    sqlstr = sqlstr & "SELECT 3 AS MRID,PayFor_Type AS Item_Name,0 AS SumValue,SUM(PayFor_Value)AS SumPay FROM TR_Consume_List a,TR_Order_Inform b"

                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayUpListNo=0 AND PayFor_Value<>0 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND b.ReckonTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & " GROUP BY PayFor_Type ORDER BY MRID ASC,Item_Name ASC"

                Else
                    sqlstr = "SELECT 1 AS MRID,Item_Type AS Item_Name,SUM(Item_Value)AS SumValue,SUM(PayFor_Value) AS SumPay FROM TR_Consume_List a,TR_Order_Inform b"
                    ' Val turns m_strDefListNo into a number and returns 0 for text that does not
                    ' start with digits. In that case this selects the same PayUpListNo=0 rows as
                    ' the new-list branch, but without the ReckonTime limit.
                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayUpListNo=" & Val(m_strDefListNo) & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' GROUP BY Item_Type UNION "

                    sqlstr = sqlstr & "SELECT 3 AS MRID,PayFor_Type AS Item_Name,0 AS SumValue,SUM(PayFor_Value)AS SumPay FROM TR_Consume_List a,TR_Order_Inform b"

                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayUpListNo=" & Val(m_strDefListNo) & " AND PayFor_Value<>0 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' GROUP BY PayFor_Type ORDER BY MRID ASC,Item_Name ASC"
                End If
            Else
                If m_blnIsNewFlag = True Then
                    sqlstr = "SELECT 1 AS MRID,Item_Name,SUM(Item_Value)AS SumValue,SUM(PayFor_Value) AS SumPay FROM TR_Consume_List a,TR_Order_Inform b"
                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayUpListNo=0 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")

                    sqlstr = sqlstr & "' AND b.ReckonTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & " GROUP BY Item_Name UNION "

                    sqlstr = sqlstr & "SELECT 3 AS MRID,PayFor_Type AS Item_Name,0 AS SumValue,SUM(PayFor_Value)AS SumPay FROM TR_Consume_List a,TR_Order_Inform b"

                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayUpListNo=0 AND PayFor_Value<>0 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND b.ReckonTime<='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'" & " GROUP BY PayFor_Type ORDER BY MRID ASC,Item_Name ASC"

                Else
                    sqlstr = "SELECT 1 AS MRID,Item_Name,SUM(Item_Value)AS SumValue,SUM(PayFor_Value) AS SumPay FROM TR_Consume_List a,TR_Order_Inform b"
                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayUpListNo=" & Val(m_strDefListNo) & " AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' GROUP BY Item_Name UNION "

                    sqlstr = sqlstr & "SELECT 3 AS MRID,PayFor_Type AS Item_Name,0 AS SumValue,SUM(PayFor_Value)AS SumPay FROM TR_Consume_List a,TR_Order_Inform b"

                    sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayUpListNo=" & Val(m_strDefListNo) & " AND PayFor_Value<>0 AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' GROUP BY PayFor_Type ORDER BY MRID ASC,Item_Name ASC"
                End If
            End If

            ' The previous result set is emptied before mds is replaced. After the rows are read,
            ' mds is cleared again at the end of the block.
            If mds Is Nothing = False Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)

            If mds Is Nothing = False Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then

                        For i = 0 To mds.Tables(0).Rows.Count - 1
                            ' NULL columns are mapped to 0 or an empty name, so a missing MRID
                            ' becomes 0 and the row is treated like a payment row in the Else
                            ' branch below.
                            If IsDBNull(mds.Tables(0).Rows(i)("MRID")) = False Then
                                TmpMRID = mds.Tables(0).Rows(i)("MRID")
                            Else
                                TmpMRID = 0
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                                TmpItemName = Trim(mds.Tables(0).Rows(i)("Item_Name"))
                            Else
                                TmpItemName = ""
                            End If
                            ' A blank or NULL name is shown as "其他". On a payment row it falls to
                            ' Case Else and is added to m_fltOtherVal.
                            If Trim(TmpItemName) = "" Then
                                TmpItemName = "其他"
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i)("SumValue")) = False Then
                                SumValue = CType(mds.Tables(0).Rows(i)("SumValue"), Double)
                            Else
                                SumValue = 0
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i)("SumPay")) = False Then
                                SumPay = CType(mds.Tables(0).Rows(i)("SumPay"), Double)
                            Else
                                SumPay = 0
                            End If
                            ' An item row fills columns 0 to 2 and pads columns 3 to 5 with
                            ' spaces. The padding is needed because later payment rows overwrite
                            ' SubItems 4 and 5 of this same row by index.
                            If TmpMRID = 1 Then
                                lv = New System.Windows.Forms.ListViewItem
                                lv.Text = TmpItemName

                                lv.SubItems.Add(Trim(SumValue.ToString))
                                lv.SubItems.Add(Trim(SumPay.ToString))
                                lv.SubItems.Add(" ")
                                SunSumValue = SunSumValue + SumValue
                                SumSumPay = SumSumPay + SumPay
                                lv.SubItems.Add(" ")
                                lv.SubItems.Add(" ")
                                lv.BackColor = Color.Cyan
                                lv.SubItems(1).BackColor = Color.Cyan
                                lv.SubItems(2).BackColor = Color.Cyan
                                lv.UseItemStyleForSubItems = False 'any changes in sub items must be reflecte
                                ListView1.Items.Add(lv)
                            ElseIf TmpMRID = 2 Then
                                lv = New System.Windows.Forms.ListViewItem
                                lv.Text = TmpItemName

                                lv.SubItems.Add(Trim(SumValue.ToString))
                                lv.SubItems.Add(Trim(SumPay.ToString))
                                lv.SubItems.Add(" ")
                                SunSumValue = SunSumValue + SumValue
                                SumSumPay = SumSumPay + SumPay
                                lv.SubItems.Add(" ")
                                lv.SubItems.Add(" ")
                                lv.BackColor = Color.Cyan
                                lv.SubItems(1).BackColor = Color.Cyan
                                lv.SubItems(2).BackColor = Color.Cyan
                                lv.UseItemStyleForSubItems = False 'any changes in sub items must be reflecte
                                ListView1.Items.Add(lv)
                            Else

                                ' On the first payment row, the item subtotal row is appended, but
                                ' only if at least one item row exists. This keeps ItemIndex
                                ' aligned with item rows plus the subtotal row. For example, with
                                ' 3 items, rows 0 to 2 are items and row 3 is the subtotal, so
                                ' payments 0 to 3 fill columns 4 and 5 of rows 0 to 3.
                                If lv_IsSubTotal = False Then
                                    If ListView1.Items.Count > 0 Then
                                        lv = New System.Windows.Forms.ListViewItem
                                        lv.Text = "合计:"
                                        lv.SubItems.Add(Trim(SunSumValue.ToString))
                                        lv.SubItems.Add(Trim(SumSumPay.ToString))
                                        lv.SubItems.Add(" ")
                                        lv.SubItems.Add(" ")
                                        lv.SubItems.Add(" ")

                                        lv.BackColor = Color.Cyan
                                        lv.SubItems(1).BackColor = Color.Cyan
                                        lv.SubItems(2).BackColor = Color.Cyan
                                        lv.UseItemStyleForSubItems = False 'any changes in sub items must be reflecte

                                        ListView1.Items.Add(lv)
                                        lv_IsSubTotal = True
                                    End If
                                End If


                                ' If a row already exists at ItemIndex, the payment is written
                                ' into its columns 4 and 5. Otherwise a new row is appended with
                                ' blank columns 0 to 3. Continuing the 3-item example, a fifth
                                ' payment (ItemIndex 4) finds only 4 rows and appends row 4.
                                If ListView1.Items.Count > ItemIndex Then
                                    ListView1.Items.Item(ItemIndex).SubItems.Item(4).Text = Trim(TmpItemName)
                                    ListView1.Items.Item(ItemIndex).SubItems.Item(5).Text = Trim(SumPay.ToString)
                                    ListView1.Items.Item(ItemIndex).SubItems.Item(4).BackColor = Color.Cyan
                                    ListView1.Items.Item(ItemIndex).SubItems.Item(5).BackColor = Color.Cyan
                                Else
                                    lv = New System.Windows.Forms.ListViewItem
                                    lv.Text = " "
                                    lv.SubItems.Add(" ")
                                    lv.SubItems.Add(" ")
                                    lv.SubItems.Add(" ")
                                    lv.SubItems.Add(Trim(TmpItemName))
                                    lv.SubItems.Add(SumPay.ToString)
                                    lv.SubItems.Item(4).BackColor = Color.Cyan
                                    lv.SubItems.Item(5).BackColor = Color.Cyan
                                    lv.UseItemStyleForSubItems = False 'any changes in sub items must be reflecte
                                    ListView1.Items.Add(lv)
                                End If
                                ' Rounding happens after the value was written to the list, so the
                                ' list shows the unrounded SumPay while the m_flt fields and
                                ' TmpSumPay add the rounded one. Math.Round rounds halves to even,
                                ' so 0.125 becomes 0.12.
                                SumPay = Math.Round(SumPay, 2)
                                ' The match is on the exact trimmed name returned by the query. A
                                ' payment type spelled any other way ends up in m_fltOtherVal.
                                Select Case TmpItemName
                                    Case "现金"
                                        m_fltCashVal += SumPay
                                    Case "信用卡"

                                        m_fltCreditVal += SumPay


                                    Case "会员卡"

                                        m_fltVIPVal += SumPay


                                    Case "挂账"

                                        m_fltHangVal += SumPay


                                    Case "抵用券"

                                        m_fltTicketVal += SumPay


                                    Case "微信"

                                        m_fltWXVal += SumPay

                                    Case "支付宝"

                                        m_fltALIVal += SumPay
                                    Case "扫码支付"

                                        m_fltSMVal += SumPay

                                    Case Else

                                        m_fltOtherVal += SumPay

                                End Select

                                ' m_fltSumVal and TmpSumPay both add every payment row, including
                                ' the ones routed to m_fltOtherVal. They end up equal to the sum
                                ' of the per-type fields.
                                m_fltSumVal += SumPay
                                TmpSumPay = TmpSumPay + SumPay
                                ItemIndex = ItemIndex + 1
                            End If

                        Next
                        ' This covers results with no payment rows, where the subtotal was never
                        ' added inside the loop. It also covers results with payments but no item
                        ' rows. In that case the list holds only payment rows, and the subtotal
                        ' row (zeros in columns 1 and 2) is appended after them.
                        If lv_IsSubTotal = False Then
                            If ListView1.Items.Count > 0 Then
                                lv = New System.Windows.Forms.ListViewItem
                                lv.Text = "合计:"
                                lv.SubItems.Add(Trim(SunSumValue.ToString))
                                lv.SubItems.Add(Trim(SumSumPay.ToString))
                                lv.SubItems.Add(" ")
                                lv.SubItems.Add(" ")
                                lv.SubItems.Add(" ")

                                lv.BackColor = Color.Cyan
                                lv.SubItems(1).BackColor = Color.Cyan
                                lv.SubItems(2).BackColor = Color.Cyan
                                lv.UseItemStyleForSubItems = False 'any changes in sub items must be reflecte
                                ListView1.Items.Add(lv)
                                lv_IsSubTotal = True
                            End If
                        End If
                        ' The payment total goes on the row just below the last payment. With no
                        ' item rows, that row is the subtotal row appended above, so both totals
                        ' share one line. In the 3-item, 5-payment example, ItemIndex is 5 and the
                        ' list has 5 rows, so a new row 5 is appended.
                        If ItemIndex > 0 Then

                            If ListView1.Items.Count > ItemIndex Then
                                ListView1.Items.Item(ItemIndex).SubItems.Item(4).Text = "合计:"
                                ListView1.Items.Item(ItemIndex).SubItems.Item(5).Text = Trim(TmpSumPay.ToString)
                                ListView1.Items.Item(ItemIndex).SubItems.Item(4).BackColor = Color.Cyan
                                ListView1.Items.Item(ItemIndex).SubItems.Item(5).BackColor = Color.Cyan
                            Else
                                lv = New System.Windows.Forms.ListViewItem
                                lv.Text = " "
                                lv.SubItems.Add(" ")
                                lv.SubItems.Add(" ")
                                lv.SubItems.Add(" ")
                                lv.SubItems.Add("合计:")
                                lv.SubItems.Add(TmpSumPay.ToString)
                                lv.SubItems.Item(4).BackColor = Color.Cyan
                                lv.SubItems.Item(5).BackColor = Color.Cyan
                                lv.UseItemStyleForSubItems = False 'any changes in sub items must be reflecte
                                ListView1.Items.Add(lv)
                            End If
                        End If
                    End If
                End If
                ' Runs whether or not any rows came back, so the dataset is not kept between
                ' calls.
                mds.Clear()
            End If
        End With


        Exit Sub

' The error is discarded without any message, so a failed query simply leaves the list empty or
' partly filled.
Err_Control:
        Err.Clear()
    End Sub


End Class
