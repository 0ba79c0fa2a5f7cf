''' <summary>
''' Lists consumption line items for one chain inside a time window and totals their amounts.
''' Callers set m_strBillType, the two times and optionally m_strSelChainNo before showing the form.
''' Load writes the headings and calls RefreshConsumeList, which builds one of two queries, fills
''' ListViewT1 row by row and appends a totals row. Button2 passes the filled list to a
''' print-settings dialog. Button3 or a double-click opens the selected row's order through
''' ShowOrderConsume, and Escape or Button1 closes the form.
''' </summary>
Public Class frmReportBillItemList
    ''' <summary>
    ''' Only the exact value "已退房" picks the room-list query and heading; any other value, including
    ''' Nothing, picks the "主单" branch.
    ''' </summary>
    Public m_strBillType As String
    ''' <summary>
    ''' Inclusive lower bound on TradeTime, also shown in the second heading.
    ''' </summary>
    Public m_datStartTime As Date
    ''' <summary>
    ''' Exclusive upper bound on TradeTime.
    ''' </summary>
    Public m_datEndTime As Date
    ''' <summary>
    ''' Blank or whitespace-only means the current chain from main_ParamList is used.
    ''' </summary>
    Public m_strSelChainNo As String = ""
    ''' <summary>
    ''' Escape takes the same path as Button1, so both ways of closing behave alike.
    ''' </summary>
    Private Sub frmReportBillItemList_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmReportBillItemList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error in the heading setup or the refresh is cleared and the load just ends, so a
        ' failed query leaves an empty list with no message.
        On Error GoTo Err_
        If m_strBillType = "已退房" Then
            Label1.Text = "已退房项目明细表..."
        Else
            Label1.Text = "临时账项目明细表..."
        End If
        Label2.Text = "营业日:" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & "至" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss")
        Call RefreshConsumeList()
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub RefreshConsumeList()
        On Error GoTo Err_

        Dim datTime As Date
        Dim intTotalCount As Double = 0
        Dim intTotalAmount As Double = 0
        Dim dblValue As Double
        Dim intSelIndex As Integer = 0
        Dim strStrikeListNo As String
        Dim strSelChainNo As String
        Dim lt As ListViewItem
        Dim i, j As Integer
        ' The index is taken before Clear so the same position can be selected again after the
        ' reload; it defaults to 0, so the first row is selected when nothing was selected before.
        If ListViewT1.SelectedItems.Count > 0 Then
            intSelIndex = ListViewT1.SelectedItems(0).Index
        End If
        ListViewT1.Items.Clear()

        If Trim(m_strSelChainNo).Length = 0 Then
            strSelChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        Else
            strSelChainNo = Trim(m_strSelChainNo)
        End If

        ' The "已退房" branch joins the room list and keeps only rooms whose Room_BillState is 3,
        ' that were selected at or before the start and cancelled at or before the end, and it
        ' excludes "主单" rows. The other branch keeps only "主单" rows with BListNo 0.
        If m_strBillType = "已退房" Then
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Item_Name,a.Item_Count,a.Item_Value,a.Item_State,a.Order_No,a.Room_No,a.Remarks,a.VIP_Flag,a.CheckOk,a.Item_Type,a.StrikeListNo"
            sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b,TR_Order_Room_List c WHERE a.Order_No=b.Order_No AND a.TradeTime>='" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'"
            sqlstr = sqlstr & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "' And c.Order_No=b.Order_No And a.BListNo=c.ListNo and c.Room_BillState=3"
            sqlstr = sqlstr & " And c.SelectRoomTime<='" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & "' And c.cancel_date<='" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.Room_No<>'主单' AND b.Chain_No='" & Trim(strSelChainNo) & "'"
        Else
            sqlstr = "SELECT a.ListNo,a.TradeTime,a.TradeUser,a.Item_Name,a.Item_Count,a.Item_Value,a.Item_State,a.Order_No,a.Room_No,a.Remarks,a.VIP_Flag,a.CheckOk,a.Item_Type,a.StrikeListNo"
            sqlstr = sqlstr & " FROM TR_Consume_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.TradeTime>='" & m_datStartTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<'" & m_datEndTime.ToString("yyyy-MM-dd HH:mm:ss") & "'"
            sqlstr = sqlstr & " AND a.BListNo=0 AND a.Room_No='主单' AND b.Chain_No='" & Trim(strSelChainNo) & "'"
        End If
        ' Rows are sorted by StrikeListNo first and then by time, so rows sharing a StrikeListNo
        ' sit together.
        sqlstr = sqlstr & " ORDER BY a.StrikeListNo,a.TradeTime ASC"

        mds = GetDateSet(sqlstr, True, False)
        ' Nothing or a result with no table skips both the row loop and the totals row.
        If Not mds Is Nothing AndAlso mds.Tables.Count > 0 Then
            i = mds.Tables(0).Rows.Count
            If i > 0 Then
                i = i - 1
                For j = 0 To i
                    lt = New ListViewItem
                    ' Each NULL column becomes a single space so every row has the same eight
                    ' columns in the same places. The order is time, order, room, item, value,
                    ' state, user and remarks; Item_Count gets no column.
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("TradeTime")) Then
                        datTime = CType(mds.Tables(0).Rows(j).Item("TradeTime"), Date)
                        lt.Text = datTime.ToString("yyyy-MM-dd HH:mm:ss")
                    Else
                        lt.Text = " "
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("Order_No")) Then
                        lt.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Order_No")))
                    Else
                        lt.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("Room_No")) Then
                        lt.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Room_No")))
                    Else
                        lt.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Name")) Then
                        lt.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Item_Name")))
                    Else
                        lt.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Count")) Then
                        dblValue = mds.Tables(0).Rows(j).Item("Item_Count")
                        intTotalCount = intTotalCount + dblValue
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Value")) Then
                        dblValue = mds.Tables(0).Rows(j).Item("Item_Value")
                        intTotalAmount = intTotalAmount + dblValue
                        lt.SubItems.Add(Trim(dblValue.ToString))
                    Else
                        lt.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_State")) Then
                        lt.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Item_State")))
                    Else
                        lt.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("TradeUser")) Then
                        lt.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("TradeUser")))
                    Else
                        lt.SubItems.Add(" ")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("Remarks")) Then
                        lt.SubItems.Add(Trim(mds.Tables(0).Rows(j).Item("Remarks")))
                    Else
                        lt.SubItems.Add(" ")
                    End If
                    ' The item's Tag holds ListNo as text, or "0" when the column is NULL.
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("ListNo")) Then
                        lt.Tag = Trim(mds.Tables(0).Rows(j).Item("ListNo").ToString)
                    Else
                        lt.Tag = "0"
                    End If
                    ' Item_Type is kept on the order-number cell's Tag and StrikeListNo on the
                    ' room cell's Tag.
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("Item_Type")) Then
                        lt.SubItems(1).Tag = Trim(mds.Tables(0).Rows(j).Item("Item_Type"))
                    Else
                        lt.SubItems(1).Tag = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(j).Item("StrikeListNo")) Then
                        strStrikeListNo = Trim(mds.Tables(0).Rows(j).Item("StrikeListNo").ToString)
                    Else
                        strStrikeListNo = ""
                    End If
                    lt.SubItems(2).Tag = strStrikeListNo
                    ' Only a StrikeListNo longer than one character counts. For example, "12"
                    ' shades the whole row DarkKhaki, while "" or "0" colours only the value cell
                    ' (SubItems(4)) cyan. That per-cell colour needs UseItemStyleForSubItems set
                    ' to False.
                    If Trim(CType(lt.SubItems(2).Tag, String)).Length > 1 Then
                        lt.BackColor = Color.DarkKhaki
                        lt.UseItemStyleForSubItems = True
                    Else
                        lt.SubItems(4).BackColor = Color.Cyan
                        lt.UseItemStyleForSubItems = False
                    End If
                    ListViewT1.Items.Add(lt)
                Next
            End If 'i>0
            ' The totals row is added only when at least one data row exists. Its amount sits in
            ' the fifth column, under the values; for example, values 100 and -20.5 give "79.5".
            If ListViewT1.Items.Count > 0 Then
                lt = New ListViewItem
                lt.Text = "合计:"
                lt.SubItems.Add(" ")
                lt.SubItems.Add(" ")
                lt.SubItems.Add(" ")
                lt.SubItems.Add(Trim(intTotalAmount.ToString))
                lt.SubItems.Add(" ")
                lt.SubItems.Add(" ")
                lt.SubItems.Add(" ")
                lt.BackColor = Color.Cyan
                lt.UseItemStyleForSubItems = True
                ListViewT1.Items.Add(lt)
            End If
        End If '(mds
        ' The earlier position is reselected only if the list still reaches it. For example, with
        ' index 5 and only three items, nothing is selected.
        If ListViewT1.Items.Count > intSelIndex Then
            ListViewT1.Items(intSelIndex).Selected = True
        End If

        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The dialog gets the ListView itself plus the form caption and Label1's heading. It is
        ' shown modally and disposed once it closes.
        Dim frmT As New frmListViewPrintSet
        frmT.m_objListView = ListViewT1
        frmT.m_strReportTitle = Me.Text
        frmT.m_strReportSubTitle = Label1.Text
        frmT.ShowDialog()
        frmT.Dispose()
        frmT = Nothing
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo Err_
        ' The totals row is recognised by its "合计:" text and ignored. For other rows, the order
        ' number is read from SubItems(1).
        If ListViewT1.Items.Count > 0 AndAlso ListViewT1.SelectedItems.Count > 0 Then
            If Trim(ListViewT1.SelectedItems(0).Text) = "合计:" Then
                Exit Sub
            End If
            Call ShowOrderConsume(Trim(ListViewT1.SelectedItems(0).SubItems(1).Text), "0", False, False, Nothing, False)
        End If
        Exit Sub
Err_:
        Err.Clear()
    End Sub

    Private Sub ListViewT1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListViewT1.DoubleClick
        ' A double-click acts only while Button3 is enabled, so disabling the button also disables
        ' the double-click.
        If Button3.Enabled = True Then
            Call Button3_Click(sender, e)
        End If
    End Sub
End Class
