' Lists the current chain's room invoice records within a date range and lets the user filter,
' print, edit or delete them. Load takes the date from the server, fills the filter combo boxes
' through InitBasicItem, and then calls RefreshRoomCreditList. That method builds one SQL query,
' fills ListView1 with one row per invoice and adds a coloured totals row. Each row keeps ListNo
' in its Tag and BListNo in SubItems(1).Tag. The edit and delete handlers read these tags and
' ignore the value "0", so the totals row is never acted on. Most handlers trap errors with On
' Error and clear them, so a failure just ends the handler with no message.
Option Strict Off
Option Explicit On

Imports HotelRoomT6.mdlPublic
Imports HotelRoomT6.mdlDataBase

Public Class frmInvoiceList
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Server time taken once at load. It sets the default date range and is printed as the print
    ''' time, so it stays at the load time and is not refreshed.
    ''' </summary>
    Dim m_datServerTime As Date

    Private Sub frmInvoiceList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Any error jumps to ErrorHandle and is cleared, so every step after the failing one is
        ' skipped without notice.
        On Error GoTo ErrorHandle

        TextBox1.Text = ""

        m_datServerTime = GetServerDate()

        ' Default range is ten days back from the server date, starting at midnight, up to 23.99
        ' hours into today. If the server date is day D, the range is D-10 00:00 to D 23:59:24.
        Me.DateTime1.Value = m_datServerTime.Date.AddDays(-10)
        Me.DateTime2.Value = m_datServerTime.Date.AddHours(23.99)

        ' Headers are clickable, and so can be sorted through ColumnClick, only when
        ' ReadReportConfigSub returns True.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' The order matters: the combo boxes must be filled and set to the all entry before the
        ' refresh reads their text to build its filters.
        InitBasicItem()
        RefreshRoomCreditList()


        Exit Sub

ErrorHandle:

        Err.Clear()

    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick

        On Error GoTo ErrorHandle

        ' Sorts the list by the clicked column. The totals row is an ordinary item, so it is
        ' sorted along with the data rows.
        Call ListViewSetOrder(Me.ListView1, e.Column)

        Exit Sub
ErrorHandle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches both group boxes to the right and bottom of the client area. The list view sits
    ''' inside GroupBox2 with a 4-pixel width margin and a 10-pixel height margin.
    ''' </summary>
    Private Sub ReSizeForm()

        On Error GoTo ErrorHandle

        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left

        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top

        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10

        Exit Sub
ErrorHandle:
        Call Err.Clear()
    End Sub

    Private Sub frmInvoiceList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the operator filter (ComboBox1), the invoice type filter (ComboBox2) and the customer
    ''' type filter (ComboBox3). It runs only from Load, so calling it again would add every item a
    ''' second time.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo ErrorHandle
        Dim i As Integer
        Dim blnIsOrder As Integer
        Dim mintRowCount As Integer

        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox3.Items.Add("<所有>")

        Me.ComboBox2.Items.Add("在住开票")
        Me.ComboBox2.Items.Add("退房开票")
        Me.ComboBox2.Items.Add("补开发票")

        ' One UNION query returns both lists, and RMID tags the source. RMID 1 marks user names
        ' whose group belongs to the current chain or to the all-chains group. RMID 2 marks
        ' customer type items for the current chain or with an empty chain. Ordering by RMID puts
        ' users first, and each group is alphabetical.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY RMID ASC,Item_Name ASC"
        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)


        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                mintRowCount = mds.Tables(0).Rows.Count
                If mintRowCount > 0 Then
                    For i = 0 To (mintRowCount - 1)
                        ' A null RMID becomes 0 and so falls into the else branch, which puts that
                        ' name into the customer type list.
                        If IsDBNull(mds.Tables(0).Rows(i)("RMID")) = False Then
                            blnIsOrder = mds.Tables(0).Rows(i)("RMID")
                        Else
                            blnIsOrder = 0
                        End If
                        If blnIsOrder = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                                Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                            End If
                        Else
                            If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then
                                Me.ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                            End If
                        End If
                    Next i
                End If
            End If
            mds.Clear()
        End If

        ' The refresh compares each filter's text with this all entry, and a match means no
        ' condition is added for that filter.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox3.Text = "<所有>"

        Exit Sub

ErrorHandle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the database using the current filters, adds a totals row, and
    ''' reselects the previously selected position.
    ''' </summary>
    Private Sub RefreshRoomCreditList()

        On Error GoTo ErrorHandle

        Dim datValue As Date
        Dim mintRowIndex As Integer
        Dim mintRowCount As Integer
        Dim i As Integer
        Dim V_DoubleTotal As Double
        Dim F_DoubleTotal As Double
        Dim A_DoubleTotal As Double
        Dim T_DoubleTotal As Double
        Dim R_DoubleTotal As Double
        Dim strLayName As String
        Dim mItemList As ListViewItem

        ' The selection is remembered by position, not by record. After a reload, delete or
        ' re-sort, the highlighted row is whichever record now sits at that index.
        mintRowIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            mintRowIndex = Me.ListView1.SelectedItems(0).Index
        End If

        ' The delete button is enabled only when GetUserLimits grants the named right. The check
        ' runs on every refresh.
        If GetUserLimits("men_bar496") Then
            Me.Button5.Enabled = True
        Else
            Me.Button5.Enabled = False
        End If

        V_DoubleTotal = 0
        F_DoubleTotal = 0
        A_DoubleTotal = 0
        T_DoubleTotal = 0

        Me.ListView1.Items.Clear()
        ' The wait indicator is hidden again at the end and also in the error handler, so it
        ' cannot stay on screen.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        ' This is an inner join on b.Order_No=a.OrderNo, so an invoice with no matching order row
        ' is never listed. The upper bound is sent as the last second of its minute.
        sqlstr = "SELECT a.*,b.Custom_Type FROM TR_RoomInvoice_List a,TR_Order_Inform b WHERE a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ":59"
        sqlstr = sqlstr & "' AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.Order_No=a.OrderNo"
        ' Single quotes are doubled so that a name containing an apostrophe stays inside the SQL
        ' string literal.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.TradeMan='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If

        strLayName = Trim(Me.ComboBox2.Text)
        ' The three type labels map to Inv_Type values 0, 1 and 2. The all entry, or any other
        ' text, adds no type condition.
        If strLayName = "在住开票" Then
            sqlstr = sqlstr & " AND a.Inv_Type=0"
        ElseIf strLayName = "退房开票" Then
            sqlstr = sqlstr & " AND a.Inv_Type=1"
        ElseIf strLayName = "补开发票" Then
            sqlstr = sqlstr & " AND a.Inv_Type=2"
        End If

        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(Me.ComboBox3.Text), "'", "''") & "'"
        End If

        ' Search text matches OrderNo and RoomNo exactly, Inv_No as a prefix, and guest name,
        ' invoice name, remarks and customer name as a substring. For example, "12" finds room 12
        ' but not room 120, and finds invoice number 1234.
        If Trim(Me.TextBox1.Text).Length > 0 Then
            strLayName = Replace(Trim(Me.TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " AND (a.OrderNo='" & strLayName & "' OR a.RoomNo='" & strLayName & "' OR a.ManName LIKE '%" & strLayName & "%' OR a.Inv_Name LIKE '%" & strLayName
            sqlstr = sqlstr & "%' OR a.Inv_No LIKE '" & strLayName & "%' OR a.Remarks LIKE '%" & strLayName & "%' OR b.Custom_Name LIKE '%" & strLayName & "%')"
        End If

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                mintRowCount = mds.Tables(0).Rows.Count
                If mintRowCount > 0 Then
                    ' The row count is turned into the last index for the For loop. For 3 rows, i
                    ' runs from 0 to 2.
                    mintRowCount = mintRowCount - 1
                    For i = 0 To mintRowCount
                        mItemList = New ListViewItem
                        ' Null fields become a single space rather than being skipped. This keeps
                        ' the subitem positions fixed (0 time, 2 order, 3 room, 8 invoice number,
                        ' 10 actual amount), and the edit and delete handlers read those positions
                        ' by index.
                        If IsDBNull(mds.Tables(0).Rows(i)("TradeTime")) = False Then
                            datValue = mds.Tables(0).Rows(i)("TradeTime")
                            mItemList.Text = datValue.ToString("yyyy-MM-dd HH:mm")
                        Else
                            mItemList.Text = " "
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("TradeMan")) = False Then
                            mItemList.SubItems.Add(Trim(mds.Tables(0).Rows(i)("TradeMan")))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("OrderNo")) = False Then
                            mItemList.SubItems.Add(Trim(mds.Tables(0).Rows(i)("OrderNo")))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("RoomNo")) = False Then
                            mItemList.SubItems.Add(Trim(mds.Tables(0).Rows(i)("RoomNo")))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("ManName")) = False Then
                            mItemList.SubItems.Add(Trim(mds.Tables(0).Rows(i)("ManName")))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Custom_Type")) = False Then
                            mItemList.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Custom_Type")))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        strLayName = " "
                        ' An Inv_Type outside 0 to 2 leaves the type column blank instead of
                        ' failing.
                        If IsDBNull(mds.Tables(0).Rows(i)("Inv_Type")) = False Then
                            If mds.Tables(0).Rows(i)("Inv_Type") = 0 Then
                                strLayName = "在住开票"
                            ElseIf mds.Tables(0).Rows(i)("Inv_Type") = 1 Then
                                strLayName = "退房开票"
                            ElseIf mds.Tables(0).Rows(i)("Inv_Type") = 2 Then
                                strLayName = "补开发票"
                            End If
                        End If
                        mItemList.SubItems.Add(strLayName)

                        If IsDBNull(mds.Tables(0).Rows(i)("Inv_Name")) = False Then
                            mItemList.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Inv_Name")))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Inv_No")) = False Then
                            mItemList.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Inv_No")))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        ' Four running totals are kept: face value, actual value, added value and
                        ' tax value. The rate is not summed. For example, actual values 100 and
                        ' 250.5 give an actual total of 350.5. Numbers are shown with
                        ' Double.ToString, so they have no fixed number of decimals.
                        If IsDBNull(mds.Tables(0).Rows(i)("Inv_SumVal")) = False Then
                            R_DoubleTotal = mds.Tables(0).Rows(i)("Inv_SumVal")
                            V_DoubleTotal = V_DoubleTotal + R_DoubleTotal
                            mItemList.SubItems.Add(Trim(R_DoubleTotal.ToString))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If


                        If IsDBNull(mds.Tables(0).Rows(i)("Inv_FactVal")) = False Then
                            R_DoubleTotal = mds.Tables(0).Rows(i)("Inv_FactVal")
                            F_DoubleTotal = F_DoubleTotal + R_DoubleTotal
                            mItemList.SubItems.Add(Trim(R_DoubleTotal.ToString))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Inv_AddVal")) = False Then
                            R_DoubleTotal = mds.Tables(0).Rows(i)("Inv_AddVal")
                            A_DoubleTotal = A_DoubleTotal + R_DoubleTotal
                            mItemList.SubItems.Add(Trim(R_DoubleTotal.ToString))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Inv_Rate")) = False Then
                            R_DoubleTotal = mds.Tables(0).Rows(i)("Inv_Rate")
                            ' The rate is shown with a percent sign, so a stored 6 appears as
                            ' "6%".
                            mItemList.SubItems.Add(Trim(R_DoubleTotal.ToString) & "%")
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Inv_RateVal")) = False Then
                            R_DoubleTotal = mds.Tables(0).Rows(i)("Inv_RateVal")
                            T_DoubleTotal = T_DoubleTotal + R_DoubleTotal
                            mItemList.SubItems.Add(Trim(R_DoubleTotal.ToString))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("Remarks")) = False Then
                            mItemList.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Remarks")))
                        Else
                            mItemList.SubItems.Add(" ")
                        End If

                        ' When ListNo is null the Tag is "0", and the edit and delete handlers
                        ' treat "0" as no record.
                        If IsDBNull(mds.Tables(0).Rows(i)("ListNo")) = False Then
                            mItemList.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            mItemList.Tag = "0"
                        End If

                        If IsDBNull(mds.Tables(0).Rows(i)("BListNo")) = False Then
                            ' BListNo is kept on the operator subitem's Tag, and the edit dialog
                            ' receives it from there.
                            mItemList.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i)("BListNo").ToString)
                        Else
                            mItemList.SubItems(1).Tag = "0"
                        End If


                        Me.ListView1.Items.Add(mItemList)
                    Next i

                    ' The totals row is added only when at least one invoice was found. It starts
                    ' with eight blank cells so the four totals line up under columns 9, 10, 11
                    ' and 13.
                    mItemList = New ListViewItem
                    mItemList.Text = "合计:"

                    mItemList.SubItems.Add(" ")
                    mItemList.SubItems.Add(" ")
                    mItemList.SubItems.Add(" ")
                    mItemList.SubItems.Add(" ")
                    mItemList.SubItems.Add(" ")
                    mItemList.SubItems.Add(" ")
                    mItemList.SubItems.Add(" ")
                    mItemList.SubItems.Add(" ")

                    mItemList.SubItems.Add(Trim(V_DoubleTotal.ToString))
                    mItemList.SubItems.Add(Trim(F_DoubleTotal.ToString))
                    mItemList.SubItems.Add(Trim(A_DoubleTotal.ToString))
                    mItemList.SubItems.Add(" ")
                    mItemList.SubItems.Add(Trim(T_DoubleTotal.ToString))
                    mItemList.SubItems.Add(" ")

                    ' Tags of "0" make edit and delete ignore the totals row.
                    mItemList.Tag = "0"
                    mItemList.SubItems(1).Tag = "0"

                    ' Applies the row colour to every cell, so the whole totals line shows the
                    ' light red background.
                    mItemList.UseItemStyleForSubItems = True
                    mItemList.BackColor = Color.MistyRose

                    Me.ListView1.Items.Add(mItemList)
                End If

            End If
            mds.Clear()
        End If

        ' Reselects only when the remembered index still exists. If the new list is shorter,
        ' nothing is selected.
        If Me.ListView1.Items.Count > mintRowIndex Then
            Me.ListView1.Items(mintRowIndex).Selected = True
        End If


        Me.UcWaiterFor1.Visible = False


        Exit Sub

ErrorHandle:

        ' Any error during the load still hides the wait indicator. The list may then hold only
        ' the rows added before the failure.
        Me.UcWaiterFor1.Visible = False
        Call Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomCreditList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        On Error GoTo ErrorHandle

        ' Passes the list view itself and a subtitle built from the date range, operator, type,
        ' search text, the load-time server time and the current user to the print setup dialog.
        Dim mfrmPrintSet As New frmListViewPrintSet

        mfrmPrintSet.m_objListView = Me.ListView1
        mfrmPrintSet.m_strReportTitle = Me.Text
        mfrmPrintSet.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd") & ", 操作员:" & Trim(Me.ComboBox1.Text) & ", 类型:" & Trim(Me.ComboBox2.Text) & ", 查找:" & Trim(Me.TextBox1.Text) & ", 打印:" & m_datServerTime.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        mfrmPrintSet.ShowDialog()
        ' If the dialog saved a column configuration, it is read again so that header clickability
        ' matches the new settings.
        If mfrmPrintSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        mfrmPrintSet.Dispose()
        mfrmPrintSet = Nothing

        Exit Sub
ErrorHandle:
        Call Err.Clear()

    End Sub

    ''' <summary>
    ''' Pressing Enter in the search box runs the same refresh as the query button.
    ''' </summary>
    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            Me.Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for the selected invoice. A blank or "0" ListNo, which includes the
    ''' totals row, ends the handler without opening anything.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrorHandle

        Dim strListNo As String
        Dim mFrmInvoiceEdit As frmInvoiceEdit

        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                If Trim(strListNo) = "" Then
                    strListNo = "0"
                End If

                If strListNo = "0" Then
                    Exit Sub
                End If
                mFrmInvoiceEdit = New frmInvoiceEdit
                mFrmInvoiceEdit.m_blnCanShowOrder = True
                mFrmInvoiceEdit.m_blnIsNewFlag = False
                ' The edit dialog receives BListNo, ListNo and the order number from column 2. The
                ' list is reloaded only when the dialog reports that it changed something.
                mFrmInvoiceEdit.m_strBListNo = Trim(Me.ListView1.SelectedItems(0).SubItems(1).Tag)
                mFrmInvoiceEdit.m_strListNo = strListNo
                mFrmInvoiceEdit.m_strOrderNo = Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text)
                mFrmInvoiceEdit.ShowDialog()
                If mFrmInvoiceEdit.m_blnUpdateFlag Then
                    Call RefreshRoomCreditList()
                End If
                mFrmInvoiceEdit.Dispose()
                mFrmInvoiceEdit = Nothing
            End If
        End If

        Exit Sub
ErrorHandle:
        Call Err.Clear()

    End Sub

    ''' <summary>
    ''' Handles both the operator and invoice type combo boxes. It only moves focus to the search
    ''' box, so a query runs on Enter or on the button, not on selection.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo ErrorHandle


        Me.TextBox1.Focus()


        Exit Sub
ErrorHandle:
        Call Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When long-range lookups are not allowed, a start date earlier than the permitted day is
    ''' moved to that day, keeping the time of day. For example, a limit day of D and a choice of
    ''' D-3 08:00 gives D 08:00. Setting Value raises this event again, but the value is no longer
    ''' below the limit, so the change stops there.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandle


        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = CDate(main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If


        Exit Sub
ErrorHandle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' After a Yes answer, deletes the selected invoice record by ListNo. It then writes a usage
    ''' log entry, reloads the list and updates the order's invoice state.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click

        On Error GoTo ErrorHandle

        Dim strListNo As String
        Dim strOrderNo As String
        If Me.ListView1.Items.Count > 0 Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                If MsgBox("确实要删除选择的发票开票记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then

                    ' The order number is saved before the refresh, because the refresh clears the
                    ' list and the selected row is gone when SetOrderInvoiceState runs.
                    strListNo = Trim(Me.ListView1.SelectedItems(0).Tag)
                    strOrderNo = Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text)
                    If Trim(strListNo) = "" Then
                        strListNo = "0"
                    End If
                    If strListNo = "0" Then
                        Exit Sub
                    End If

                    ' ListNo goes into the SQL unquoted, as a number taken from the row's Tag.
                    sqlstr = "DELETE FROM TR_RoomInvoice_List WHERE ListNo=" & strListNo
                    If RunCommSql(sqlstr, True, False, False) = True Then
                        ' The log text reads the order, room, invoice number and actual amount
                        ' from the still-selected row. This is why it runs before the refresh
                        ' rebuilds the list.
                        WriteUsedInform("开票资料:删除开票记录,单号:" & Trim(Me.ListView1.SelectedItems(0).SubItems(2).Text) & ",房号:" & Trim(Me.ListView1.SelectedItems(0).SubItems(3).Text) & ",发票号:" & Trim(Me.ListView1.SelectedItems(0).SubItems(8).Text) & ",实开金额:" & Trim(Me.ListView1.SelectedItems(0).SubItems(10).Text))
                        Call RefreshRoomCreditList()
                        Call SetOrderInvoiceState(strOrderNo)
                    End If
                End If

            End If
        End If

        Exit Sub

ErrorHandle:
        Call Err.Clear()

    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as the edit button, but only while that button is
    ''' enabled.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        If Me.Button4.Enabled Then
            Me.Button4_Click(sender, e)
        End If
    End Sub
End Class
