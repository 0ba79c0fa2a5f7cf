''' <summary>
''' Shows outstanding balances for four kinds of open orders, one tab each: in-house rooms, departed
''' but unsettled orders, temporary accounts and reservations. Each Refresh method builds two
''' queries from the search text and the current chain. The display query fills the shared mds; the
''' aggregate query fills m_Rst with summed consumption, payments and pre-authorised credit. The
''' method then walks the display rows, takes matching sums from m_Rst through GetOrderValue or
''' GetOrderValueBill, and appends a totals row. RefreshHotelVal adds the four totals rows' balances
''' into two labels. Tab Tag flags record which tabs are current.
''' </summary>
Public Class frmReportBillValue

    ''' <summary>
    ''' True until Load has finished. SelectedTabChanged and ComboBox1_SelectedIndexChanged leave at
    ''' once while it is True, so tab events raised during setup start no queries.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True

    ''' <summary>
    ''' Set once in Load from GetServerDate; no other code in this form reads it.
    ''' </summary>
    Private m_datServerTime As Date '服务器时间

    ''' <summary>
    ''' Holds the aggregate result of whichever tab was refreshed last, because every Refresh method
    ''' replaces it. GetOrderValue and GetOrderValueBill remove the rows they match, so its contents
    ''' only make sense during the refresh that filled it.
    ''' </summary>
    Private m_Rst As New DataSet

    ''' <summary>
    ''' Releases the aggregate dataset when the form closes. Any error is cleared, so this handler
    ''' never stops the close.
    ''' </summary>
    Private Sub frmReportBillValue_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrorHandler

        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        m_Rst.Dispose()
        m_Rst = Nothing

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Prepares the form but runs no report query itself; the queries wait for the first TimerRF
    ''' tick.
    ''' </summary>
    Private Sub frmReportBillValue_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrorHandler

        m_datServerTime = GetServerDate()

        ' Empties the search box, so the first load runs with no filter. LabelT2 is filled later
        ' by RefreshHotelVal.
        TextBox1.Text = ""
        LabelT2.Text = ""

        ' Starting the timer here moves the four queries out of Load. TimerRF_Tick switches itself
        ' off first, so the queries run once, after the form has loaded.
        TimerRF.Enabled = True

        ' A Tag of "1" means the tab's list is current. A Tag of "" means SelectedTabChanged must
        ' re-query the tab when it is selected. Each Refresh method sets its own tab to "1", so
        ' after the timer has run all four tabs are marked current.
        TabControl1.Tabs(0).Tag = "1"
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""

        ' 初始化排序
        ReSetListViewOrder()

        ' Cleared last, so tab-change events are let through only after the tags above exist.
        m_blnIsFristRefresh = False
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    '初始化排序
    Private Sub ReSetListViewOrder()
        ' 当排序时重新排序
        If ReadReportConfigSub(ListView1) = True Then
            ' A header stays clickable only when ReadReportConfigSub returns True for that list.
            ' With Nonclickable headers the ColumnClick handlers below cannot fire for that list,
            ' so sorting is effectively switched off.
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' 当排序时重新排序
        If ReadReportConfigSub(ListView2) = True Then
            ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' 当排序时重新排序
        If ReadReportConfigSub(ListView3) = True Then
            ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' 当排序时重新排序
        If ReadReportConfigSub(ListView4) = True Then
            ListView4.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView4.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    '点击时排序
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Hands the clicked column index to ListViewSetOrder. The other three lists use the same
        ' pattern, and any error from the sort is discarded.
        On Error GoTo ErrorHandler

        ' 当排序时重新排序
        Call ListViewSetOrder(ListView1, e.Column)

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    '点击时排序
    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo ErrorHandler

        ' 当排序时重新排序
        Call ListViewSetOrder(ListView2, e.Column)

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    '点击时排序
    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo ErrorHandler

        ' 当排序时重新排序
        Call ListViewSetOrder(ListView3, e.Column)

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    '点击时排序
    Private Sub ListView4_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs) Handles ListView4.ColumnClick
        On Error GoTo ErrorHandler

        ' 当排序时重新排序
        Call ListViewSetOrder(ListView4, e.Column)

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmReportBillValue_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo ErrorHandler

        ' Stretches the tab control to the right and bottom edges of the client area while keeping
        ' its current Left and Top. GroupBox1 then gets the same width.
        TabControl1.Width = Me.ClientSize.Width - TabControl1.Left
        TabControl1.Height = Me.ClientSize.Height - TabControl1.Top

        GroupBox1.Width = TabControl1.Width

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo ErrorHandler

        ' The group box fills the panel from its own origin and leaves 2 px at the bottom. The
        ' list is 4 px narrower and 10 px shorter than the box. Example: a 600x400 panel with the
        ' box at (0,30) gives a 600x368 box and a 596x358 list.
        GroupBoxA1.Width = TabControlPanel1.ClientSize.Width - GroupBoxA1.Left
        GroupBoxA1.Height = TabControlPanel1.ClientSize.Height - GroupBoxA1.Top - 2

        ListView1.Width = GroupBoxA1.Width - 4
        ListView1.Height = GroupBoxA1.Height - 10

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo ErrorHandler

        ' Same sizing rule as the first tab's panel, applied to the second tab's box and list.
        GroupBoxB1.Width = TabControlPanel2.ClientSize.Width - GroupBoxB1.Left
        GroupBoxB1.Height = TabControlPanel2.ClientSize.Height - GroupBoxB1.Top - 2

        ListView2.Width = GroupBoxB1.Width - 4
        ListView2.Height = GroupBoxB1.Height - 10

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo ErrorHandler

        ' Same sizing rule again, for the third tab.
        GroupBoxC1.Width = TabControlPanel3.ClientSize.Width - GroupBoxC1.Left
        GroupBoxC1.Height = TabControlPanel3.ClientSize.Height - GroupBoxC1.Top - 2

        ListView3.Width = GroupBoxC1.Width - 4
        ListView3.Height = GroupBoxC1.Height - 10

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel4.Resize
        On Error GoTo ErrorHandler

        ' Same sizing rule again, for the fourth tab.
        GroupBoxD1.Width = TabControlPanel4.ClientSize.Width - GroupBoxD1.Left
        GroupBoxD1.Height = TabControlPanel4.ClientSize.Height - GroupBoxD1.Top - 2

        ListView4.Width = GroupBoxD1.Width - 4
        ListView4.Height = GroupBoxD1.Height - 10

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub


    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo ErrorHandler
        ' Ignores tab changes raised while Load is still running.
        If m_blnIsFristRefresh Then Exit Sub

        ' Only a tab whose Tag is "" is queried. Returning to a tab already marked "1" shows its
        ' existing rows without touching the database.
        Select Case TabControl1.SelectedTabIndex
            Case 0
                If TabControl1.Tabs(0).Tag = "" Then
                    RefreshOrderValueZZ()
                End If
            Case 1
                If TabControl1.Tabs(1).Tag = "" Then
                    RefreshOrderValueLD()
                End If
            Case 2
                If TabControl1.Tabs(2).Tag = "" Then
                    RefreshOrderValueTemp()
                End If
            Case 3
                If TabControl1.Tabs(3).Tag = "" Then
                    RefreshOrderValueBook()
                End If
        End Select
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView1 with one row per room list entry that is checked in or checked out
    ''' (Room_BillState 2 or 3). Sums are taken per room list number rather than per order.
    ''' </summary>
    Private Sub RefreshOrderValueZZ()
        On Error GoTo ErrorHandler

        Dim datTemp As Date
        Dim strSQL As String, strJSQL As String, strTemp As String, strSTemp As String
        Dim lngBListNo As Long
        Dim fltValue As Double, fltPayFor As Double, fltCredit As Double
        Dim strTemp1 As String

        Dim ii As Integer, lngCount As Integer

        Dim fltSumRoomPrice As Double
        Dim dblPriceT As Double
        Dim dblTotal As Double, dblTotalPay As Double, dblTotalPreAuthor As Double

        Dim lngSelIndex As Integer

        ' Running totals for the totals row. Each one grows only from rows whose lookup succeeded.
        dblTotal = 0 : dblTotalPay = 0 : dblTotalPreAuthor = 0
        fltSumRoomPrice = 0

        ' Remembers the selected position, not the selected item. After the list is rebuilt, the
        ' same index is selected again if it still exists.
        lngSelIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            lngSelIndex = Me.ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()
        ' The tag is set before any query runs. If an error ends the method, the tab still counts
        ' as current and is not re-queried on a tab switch until Button1 clears the tag.
        TabControl1.Tabs(0).Tag = "1"

        Dim objLvItem As ListViewItem

        ' The aggregate query returns one row per order and room list number. The first UNION
        ' branch sums Item_Value and PayFor_Value from consumption; the second sums pre-authorised
        ' credit. The outer GROUP BY merges the two. Example: list 7 with consumption 300,
        ' payments 200 and credit 150 gives inner rows (300,200,0) and (0,0,150) and the outer row
        ' (300,200,150).
        strSQL = "SELECT Order_No,ListNo,SUM(SumValue) AS SumValue,SUM(SumPayFor) AS SumPayFor,SUM(SumCredit) AS SumCredit FROM ("
        strSQL = strSQL & "SELECT a.Order_No,b.ListNo,SUM(c.Item_Value)AS SumValue,SUM(c.PayFor_Value)AS SumPayFor,0 AS SumCredit FROM TR_Order_Inform a,TR_Order_Room_List b,TR_Consume_List c WHERE a.Order_No=b.Order_No AND a.Order_No=c.Order_No"
        strSQL = strSQL & " AND b.ListNo=c.BListNo AND (a.Order_State=0 OR a.Order_State=1) AND (a.SelRoomState=0 OR a.SelRoomState=1) AND (b.Room_BillState=2 OR b.Room_BillState=3)"
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Trim(TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strTemp & "' OR b.Man_Name LIKE '%" & strTemp & "%' OR b.Room_No = '" & strTemp & "')"
        End If
        strSQL = strSQL & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY a.Order_No,b.ListNo"
        ' Only credit entries with StateFlag=0 count. UNION drops identical rows, but a
        ' consumption row and a credit row for the same key can only be identical when all their
        ' sums are zero, so the totals are unchanged.
        strSQL = strSQL & " UNION SELECT a.Order_No,b.ListNo,0 AS SumValue,0 AS SumPayFor,SUM(CreditVal)AS SumCredit FROM TR_Order_Inform a,TR_Order_Room_List b,TR_RoomCreditPre_List c WHERE a.Order_No=b.Order_No AND a.Order_No=c.OrderNo"
        strSQL = strSQL & " AND b.ListNo=c.BListNo AND (a.Order_State=0 OR a.Order_State=1) AND (a.SelRoomState=0 OR a.SelRoomState=1) AND (b.Room_BillState=2 OR b.Room_BillState=3) AND c.StateFlag=0"
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Trim(TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strTemp & "' OR b.Man_Name LIKE '%" & strTemp & "%' OR b.Room_No = '" & strTemp & "')"
        End If
        strSQL = strSQL & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY a.Order_No,b.ListNo"
        ' The final ORDER BY does not affect matching, because GetOrderValueBill scans every row
        ' for the ListNo.
        strSQL = strSQL & ") t GROUP BY Order_No,ListNo ORDER BY Order_No,ListNo ASC"

        ' The display query uses the same order-state, room-selection and bill-state filters as
        ' the aggregate query. It sorts by order number and then room, so all rooms of one order
        ' are adjacent, which the strJSQL grouping below needs.
        sqlstr = "SELECT a.Order_No,a.Custom_Type,b.ListNo,b.Room_No,b.Man_Name,b.Room_BillState,b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,b.SelectRoomTime,b.Cancel_Date,b.RoomPrice,a.Custom_Name"
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND (a.SelRoomState=0 OR a.SelRoomState=1)"
        sqlstr = sqlstr & " AND (b.Room_BillState=2 OR b.Room_BillState=3)"
        ' A search matches an exact order number, part of the guest name, or an exact room number.
        ' Single quotes are doubled so they stay inside the SQL string literal.
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Trim(TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strTemp & "' OR b.Man_Name LIKE '%" & strTemp & "%' OR b.Room_No = '" & strTemp & "')"
        End If
        ' Limits the rows to the chain held in main_ParamList.m_strCurrentChainNo.
        sqlstr = sqlstr & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' ORDER BY a.Order_No,b.Room_No ASC"

        ' Empties the previous tab's results before the new datasets are fetched.
        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        ' Both datasets must be loaded before the loop, because the loop reads mds row by row and
        ' takes the matching sums out of m_Rst as it goes.
        mds = GetDateSet(sqlstr, True, False)
        m_Rst = GetDateSet(strSQL, True, False)

        ' strJSQL now holds the previous row's order number. Because it starts empty, a first row
        ' whose Order_No is null already counts as a repeat and its three order columns are left
        ' blank.
        strJSQL = ""

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count

                If lngCount > 0 Then
                    ' Converts the row count into the last index for the inclusive For loop.
                    lngCount = lngCount - 1

                    For ii = 0 To lngCount
                        objLvItem = New ListViewItem
                        If Not mds.Tables(0).Rows(ii).Item("Order_No") Is DBNull.Value Then
                            strSTemp = Trim(mds.Tables(0).Rows(ii).Item("Order_No"))
                        Else
                            strSTemp = ""
                        End If
                        ' For the second and later rooms of the same order, the order number,
                        ' customer type and main name columns are blank, so each order's details
                        ' appear only once.
                        If strJSQL = strSTemp Then
                            objLvItem.Text = " "
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                        Else
                            objLvItem.Text = strSTemp '订房号

                            If Not mds.Tables(0).Rows(ii).Item("Custom_Type") Is DBNull.Value Then
                                objLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Custom_Type")))    '客源类型
                            Else
                                objLvItem.SubItems.Add(" ")   '客源类型
                            End If

                            If Not mds.Tables(0).Rows(ii).Item("Custom_Name") Is DBNull.Value Then
                                ' strSQL is reused as a scratch string here; this is safe because
                                ' both queries have already run. The main name goes through
                                ' CreateGuestInformPSW with mode 0 before it is displayed.
                                strSQL = Trim(mds.Tables(0).Rows(ii).Item("Custom_Name"))   '主单名
                                strSQL = main_ParamList.CreateGuestInformPSW(0, strSQL)
                                objLvItem.SubItems.Add(strSQL)    '主单名
                            Else
                                objLvItem.SubItems.Add(" ")   '主单名
                            End If
                        End If
                        ' Updated on every row, so the grouping compares each row only with the
                        ' row just before it.
                        strJSQL = strSTemp

                        If Not mds.Tables(0).Rows(ii).Item("Room_No") Is DBNull.Value Then
                            objLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Room_No")))  '房号
                        Else
                            objLvItem.SubItems.Add(" ")   '房号
                        End If

                        ' A null list number becomes 0, which is also the value GetOrderValueBill
                        ' gives a null ListNo.
                        If Not mds.Tables(0).Rows(ii).Item("ListNo") Is DBNull.Value Then
                            lngBListNo = mds.Tables(0).Rows(ii).Item("ListNo")
                        Else
                            lngBListNo = 0
                        End If

                        ' Every row stores its order number in the item Tag and its list number in
                        ' SubItems(1).Tag, even continuation rows whose visible order column is
                        ' blank. Button4_Click reads both.
                        objLvItem.Tag = strSTemp
                        objLvItem.SubItems(1).Tag = lngBListNo.ToString

                        ' The query admits only states 2 and 3, so in practice only 入住 and 退房 are
                        ' shown. Checked-out rows get a PaleTurquoise background across all their
                        ' columns.
                        strTemp1 = " "
                        If Not mds.Tables(0).Rows(ii).Item("Room_BillState") Is DBNull.Value Then
                            Select Case mds.Tables(0).Rows(ii).Item("Room_BillState")
                                Case 1
                                    strTemp1 = "预订"
                                Case 2
                                    strTemp1 = "入住"
                                Case 3
                                    strTemp1 = "退房"
                                    objLvItem.BackColor = Color.PaleTurquoise
                                    objLvItem.UseItemStyleForSubItems = True
                                Case 4
                                    strTemp1 = "取消"
                            End Select
                        End If
                        objLvItem.SubItems.Add(strTemp1)    '状态

                        ' Starts as 日租, and each later flag overrides the earlier ones, so free
                        ' beats hourly and hourly beats long-stay. Example: Sited_LongFlag=1 with
                        ' Sited_TimeFlag=1 shows 钟点.
                        strTemp1 = "日租"
                        If Not mds.Tables(0).Rows(ii).Item("Sited_LongFlag") Is DBNull.Value Then
                            If mds.Tables(0).Rows(ii).Item("Sited_LongFlag") > 0 Then strTemp1 = "长包"
                        End If
                        If Not mds.Tables(0).Rows(ii).Item("Sited_TimeFlag") Is DBNull.Value Then
                            If mds.Tables(0).Rows(ii).Item("Sited_TimeFlag") > 0 Then strTemp1 = "钟点"
                        End If
                        If Not mds.Tables(0).Rows(ii).Item("Sited_FreeFlag") Is DBNull.Value Then
                            If mds.Tables(0).Rows(ii).Item("Sited_FreeFlag") > 0 Then strTemp1 = "免费"
                        End If
                        objLvItem.SubItems.Add(strTemp1)  '方式

                        If Not mds.Tables(0).Rows(ii).Item("Man_Name") Is DBNull.Value Then
                            strTemp1 = Trim(mds.Tables(0).Rows(ii).Item("Man_Name"))
                            strTemp1 = main_ParamList.CreateGuestInformPSW(0, strTemp1)
                            objLvItem.SubItems.Add(strTemp1)
                        Else
                            objLvItem.SubItems.Add(" ")
                        End If

                        ' Times are shown to the minute in a fixed yyyy-MM-dd HH:mm format.
                        If Not mds.Tables(0).Rows(ii).Item("SelectRoomTime") Is DBNull.Value Then
                            datTemp = mds.Tables(0).Rows(ii).Item("SelectRoomTime")
                            objLvItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objLvItem.SubItems.Add(" ")   '入店时间
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("Cancel_Date") Is DBNull.Value Then
                            datTemp = mds.Tables(0).Rows(ii).Item("Cancel_Date")
                            objLvItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objLvItem.SubItems.Add(" ")   '离店时间
                        End If

                        ' A null room price leaves the cell blank and adds nothing to the
                        ' room-price total.
                        If Not mds.Tables(0).Rows(ii).Item("RoomPrice") Is DBNull.Value Then
                            dblPriceT = mds.Tables(0).Rows(ii).Item("RoomPrice")
                            objLvItem.SubItems.Add(dblPriceT.ToString())
                            fltSumRoomPrice = fltSumRoomPrice + dblPriceT
                        Else
                            objLvItem.SubItems.Add(" ")   '房价
                        End If

                        '获取订单信息
                        If GetOrderValueBill(lngBListNo, fltValue, fltPayFor, fltCredit) Then
                            objLvItem.SubItems.Add(Trim(fltValue.ToString))
                            objLvItem.SubItems.Add(Trim(fltPayFor.ToString))
                            objLvItem.SubItems.Add(Trim(fltCredit.ToString))
                            ' Balance = payments + credit - consumption, rounded to two decimals.
                            ' Example: payments 500, credit 300, consumption 650 gives 150; a
                            ' negative balance means the guest owes money.
                            objLvItem.SubItems.Add(Trim(Math.Round(fltPayFor + fltCredit - fltValue, 2).ToString))
                            dblTotal = dblTotal + fltValue
                            dblTotalPay = dblTotalPay + fltPayFor
                            dblTotalPreAuthor = dblTotalPreAuthor + fltCredit
                        Else
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                        End If
                        ListView1.Items.Add(objLvItem)
                    Next

                    ' The totals row is added only when at least one data row exists. It has 8
                    ' blank cells, so the room-price total lands in column 9 and the four money
                    ' totals in columns 10 to 13. RefreshHotelVal reads column 13.
                    objLvItem = New ListViewItem                   '汇总行

                    objLvItem.Text = "合计:"
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")

                    objLvItem.SubItems.Add(Trim(fltSumRoomPrice.ToString))
                    objLvItem.SubItems.Add(Trim(dblTotal.ToString))
                    objLvItem.SubItems.Add(Trim(dblTotalPay.ToString))
                    objLvItem.SubItems.Add(Trim(dblTotalPreAuthor.ToString))
                    ' Only the balance is rounded; the other totals are shown with whatever
                    ' Double.ToString produces.
                    objLvItem.SubItems.Add(Trim(Math.Round(dblTotalPay + dblTotalPreAuthor - dblTotal, 2).ToString))
                    objLvItem.UseItemStyleForSubItems = True

                    objLvItem.BackColor = Color.MistyRose
                    ListView1.Items.Add(objLvItem)

                End If
            End If

            ' The display rows are discarded. m_Rst keeps any aggregate rows that were never
            ' matched until the next refresh replaces it.
            mds.Clear()
        End If

        ' Re-selects the remembered index if the new list is long enough, otherwise leaves nothing
        ' selected. The index can point at a different order than before.
        If ListView1.Items.Count > lngSelIndex Then
            ListView1.Items(lngSelIndex).Selected = True
        End If

        '刷新酒店余额
        Call RefreshHotelVal()

        Exit Sub
' Any runtime error skips the rest of the method without a message. The list may be partly filled
' and the hotel balance is not recalculated.
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills ListView2 with orders in SelRoomState 2 whose Order_State is 0 or 1, one row per
    ''' order. Their sums are matched by order number through GetOrderValue.
    ''' </summary>
    Private Sub RefreshOrderValueLD()
        On Error GoTo ErrorHandler

        Dim datTemp As Date
        Dim strSQL As String, strTemp As String, strSTemp As String
        Dim fltValue As Double, fltPayFor As Double, fltCredit As Double

        Dim ii As Integer, lngCount As Integer


        Dim dblTotal As Double, dblTotalPay As Double, dblTotalPreAuthor As Double


        Dim lngSelIndex As Integer

        dblTotal = 0 : dblTotalPay = 0 : dblTotalPreAuthor = 0
        lngSelIndex = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            lngSelIndex = Me.ListView2.SelectedItems(0).Index
        End If

        ListView2.Items.Clear()
        TabControl1.Tabs(1).Tag = "1"

        Dim objLvItem As ListViewItem

        ' Per-order aggregate query: consumption sums and StateFlag=0 credit sums are combined
        ' through UNION and then summed again by Order_No.
        strSQL = "SELECT Order_No,SUM(SumValue) AS SumValue,SUM(SumPayFor) AS SumPayFor,SUM(SumCredit) AS SumCredit FROM ("
        strSQL = strSQL & "SELECT a.Order_No,SUM(b.Item_Value)AS SumValue,SUM(b.PayFor_Value)AS SumPayFor,0 AS SumCredit FROM TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND a.SelRoomState=2"
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Trim(TextBox1.Text).Replace("'", "''")
            ' On this tab a search matches an exact order number, or part of the customer name or
            ' the remarks.
            strSQL = strSQL & " AND (a.Order_No='" & strTemp & "' OR a.Custom_Name LIKE '%" & strTemp & "%' OR a.Remarks LIKE '%" & strTemp & "%')"
        End If
        strSQL = strSQL & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY a.Order_No"
        strSQL = strSQL & " UNION SELECT a.Order_No,0 AS SumValue,0 AS SumPayFor,SUM(CreditVal)AS SumCredit FROM TR_Order_Inform a,TR_RoomCreditPre_List b WHERE a.Order_No=b.OrderNo"
        strSQL = strSQL & " AND (a.Order_State=0 OR a.Order_State=1) AND a.SelRoomState=2 AND b.StateFlag=0"
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Trim(TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strTemp & "' OR a.Custom_Name LIKE '%" & strTemp & "%' OR a.Remarks LIKE  '%" & strTemp & "%')"
        End If
        strSQL = strSQL & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY a.Order_No) t GROUP BY Order_No ORDER BY Order_No ASC"

        ' Display query over TR_Order_Inform alone, using the same state filters as the aggregate
        ' query.
        sqlstr = "SELECT Order_No,Custom_Type,Custom_Name,CheckInTime,CheckOutTime,Remarks FROM TR_Order_Inform WHERE (Order_State=0 OR Order_State=1) AND SelRoomState=2"
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Trim(TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (Order_No='" & strTemp & "' OR Custom_Name LIKE '%" & strTemp & "%' OR Remarks LIKE '%" & strTemp & "%')"
        End If
        sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' ORDER BY Order_No ASC"

        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If

        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        m_Rst = GetDateSet(strSQL, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count

                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For ii = 0 To lngCount
                        objLvItem = New ListViewItem


                        ' A null order number becomes "". GetOrderValue then matches only an
                        ' aggregate row whose Order_No is also null or blank.
                        If Not mds.Tables(0).Rows(ii).Item("Order_No") Is DBNull.Value Then
                            strSTemp = Trim(mds.Tables(0).Rows(ii).Item("Order_No"))
                            objLvItem.Text = strSTemp          '订房号
                        Else
                            strSTemp = ""
                            objLvItem.Text = " "                        '订房号
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("Custom_Type") Is DBNull.Value Then
                            objLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Custom_Type")))    '客源类型
                        Else
                            objLvItem.SubItems.Add(" ")   '客源类型
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("Custom_Name") Is DBNull.Value Then
                            strSQL = Trim(mds.Tables(0).Rows(ii).Item("Custom_Name"))   '主单名
                            strSQL = main_ParamList.CreateGuestInformPSW(0, strSQL)
                            objLvItem.SubItems.Add(strSQL)    '主单名
                        Else
                            objLvItem.SubItems.Add(" ")   '主单名
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("CheckInTime") Is DBNull.Value Then
                            datTemp = mds.Tables(0).Rows(ii).Item("CheckInTime")
                            objLvItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objLvItem.SubItems.Add(" ")   '入店时间
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("CheckOutTime") Is DBNull.Value Then
                            datTemp = mds.Tables(0).Rows(ii).Item("CheckOutTime")
                            objLvItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objLvItem.SubItems.Add(" ")   '离店时间
                        End If

                        '获取订单信息
                        If GetOrderValue(strSTemp, fltValue, fltPayFor, fltCredit) Then
                            objLvItem.SubItems.Add(Trim(fltValue.ToString))
                            objLvItem.SubItems.Add(Trim(fltPayFor.ToString))
                            objLvItem.SubItems.Add(Trim(fltCredit.ToString))
                            objLvItem.SubItems.Add(Trim(Math.Round(fltPayFor + fltCredit - fltValue, 2).ToString))
                            dblTotal = dblTotal + fltValue
                            dblTotalPay = dblTotalPay + fltPayFor
                            dblTotalPreAuthor = dblTotalPreAuthor + fltCredit
                            ' Tints the row when consumption exceeds payments, without counting
                            ' credit. Example: consumption 800 and payments 600 is tinted even
                            ' when credit is 500 and the balance is +300.
                            If fltValue > fltPayFor Then
                                objLvItem.BackColor = Color.Linen
                                objLvItem.UseItemStyleForSubItems = True
                            End If
                        Else
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("Remarks") Is DBNull.Value Then
                            objLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Remarks")))
                        Else
                            objLvItem.SubItems.Add(" ")
                        End If
                        ListView2.Items.Add(objLvItem)
                    Next

                    ' The totals row has 4 blank cells, so the money totals land in columns 5 to 8
                    ' with a blank Remarks cell after them. RefreshHotelVal reads column 8 of this
                    ' row.
                    objLvItem = New ListViewItem                   '汇总行

                    objLvItem.Text = "合计:"
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")

                    objLvItem.SubItems.Add(Trim(dblTotal.ToString))
                    objLvItem.SubItems.Add(Trim(dblTotalPay.ToString))
                    objLvItem.SubItems.Add(Trim(dblTotalPreAuthor.ToString))
                    objLvItem.SubItems.Add(Trim(Math.Round(dblTotalPay + dblTotalPreAuthor - dblTotal, 2).ToString))
                    objLvItem.SubItems.Add(" ")
                    objLvItem.UseItemStyleForSubItems = True

                    objLvItem.BackColor = Color.MistyRose
                    ListView2.Items.Add(objLvItem)

                End If
            End If

            mds.Clear()
        End If

        If ListView2.Items.Count > lngSelIndex Then
            ListView2.Items(lngSelIndex).Selected = True
        End If

        '刷新酒店余额
        Call RefreshHotelVal()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the same report as RefreshOrderValueLD but selects orders with TempFlag=1 instead of
    ''' SelRoomState 2, and fills ListView3 and the third tab.
    ''' </summary>
    Private Sub RefreshOrderValueTemp()
        On Error GoTo ErrorHandler

        Dim datTemp As Date
        Dim strSQL As String, strTemp As String, strSTemp As String
        Dim fltValue As Double, fltPayFor As Double, fltCredit As Double

        Dim ii As Integer, lngCount As Integer


        Dim dblTotal As Double, dblTotalPay As Double, dblTotalPreAuthor As Double


        Dim lngSelIndex As Integer

        dblTotal = 0 : dblTotalPay = 0 : dblTotalPreAuthor = 0
        lngSelIndex = 0

        If Me.ListView3.SelectedItems.Count > 0 Then
            lngSelIndex = Me.ListView3.SelectedItems(0).Index
        End If

        ListView3.Items.Clear()

        TabControl1.Tabs(2).Tag = "1"

        Dim objLvItem As ListViewItem

        strSQL = "SELECT Order_No,SUM(SumValue) AS SumValue,SUM(SumPayFor) AS SumPayFor,SUM(SumCredit) AS SumCredit FROM ("
        ' The TempFlag=1 filter takes the place of SelRoomState=2; the aggregation otherwise works
        ' as on the departed tab.
        strSQL = strSQL & "SELECT a.Order_No,SUM(b.Item_Value)AS SumValue,SUM(b.PayFor_Value)AS SumPayFor,0 AS SumCredit FROM TR_Order_Inform a,TR_Consume_List b WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1) AND a.TempFlag=1"
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Trim(TextBox1.Text).Replace("'", "''")
            strSQL = strSQL & " AND (a.Order_No='" & strTemp & "' OR a.Custom_Name LIKE '%" & strTemp & "%' OR a.Remarks LIKE '%" & strTemp & "%')"
        End If
        strSQL = strSQL & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY a.Order_No"
        strSQL = strSQL & " UNION SELECT a.Order_No,0 AS SumValue,0 AS SumPayFor,SUM(CreditVal)AS SumCredit FROM TR_Order_Inform a,TR_RoomCreditPre_List b WHERE a.Order_No=b.OrderNo"
        strSQL = strSQL & " AND (a.Order_State=0 OR a.Order_State=1) AND a.TempFlag=1 AND b.StateFlag=0"
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Trim(TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strTemp & "' OR a.Custom_Name LIKE '%" & strTemp & "%' OR a.Remarks LIKE  '%" & strTemp & "%')"
        End If
        strSQL = strSQL & " AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY a.Order_No) t GROUP BY Order_No ORDER BY Order_No ASC"

        ' Display query with the same TempFlag and order-state filters as the aggregate query.
        sqlstr = "SELECT Order_No,Custom_Type,Custom_Name,CheckInTime,CheckOutTime,Remarks FROM TR_Order_Inform WHERE (Order_State=0 OR Order_State=1) AND TempFlag=1"
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Trim(TextBox1.Text).Replace("'", "''")
            sqlstr = sqlstr & " AND (Order_No='" & strTemp & "' OR Custom_Name LIKE '%" & strTemp & "%' OR Remarks LIKE '%" & strTemp & "%')"
        End If
        sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' ORDER BY Order_No ASC"


        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If

        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        m_Rst = GetDateSet(strSQL, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count

                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For ii = 0 To lngCount
                        objLvItem = New ListViewItem


                        If Not mds.Tables(0).Rows(ii).Item("Order_No") Is DBNull.Value Then
                            strSTemp = Trim(mds.Tables(0).Rows(ii).Item("Order_No"))
                            objLvItem.Text = strSTemp          '订房号
                        Else
                            strSTemp = ""
                            objLvItem.Text = " "                        '订房号
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("Custom_Type") Is DBNull.Value Then
                            objLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Custom_Type")))    '客源类型
                        Else
                            objLvItem.SubItems.Add(" ")   '客源类型
                        End If


                        If Not mds.Tables(0).Rows(ii).Item("Custom_Name") Is DBNull.Value Then
                            strSQL = Trim(mds.Tables(0).Rows(ii).Item("Custom_Name"))   '主单名
                            strSQL = main_ParamList.CreateGuestInformPSW(0, strSQL)
                            objLvItem.SubItems.Add(strSQL)    '主单名
                        Else
                            objLvItem.SubItems.Add(" ")   '主单名
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("CheckInTime") Is DBNull.Value Then
                            datTemp = mds.Tables(0).Rows(ii).Item("CheckInTime")
                            objLvItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objLvItem.SubItems.Add(" ")   '入店时间
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("CheckOutTime") Is DBNull.Value Then
                            datTemp = mds.Tables(0).Rows(ii).Item("CheckOutTime")
                            objLvItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objLvItem.SubItems.Add(" ")   '离店时间
                        End If

                        '获取订单信息
                        If GetOrderValue(strSTemp, fltValue, fltPayFor, fltCredit) Then
                            objLvItem.SubItems.Add(Trim(fltValue.ToString))
                            objLvItem.SubItems.Add(Trim(fltPayFor.ToString))
                            objLvItem.SubItems.Add(Trim(fltCredit.ToString))
                            objLvItem.SubItems.Add(Trim(Math.Round(fltPayFor + fltCredit - fltValue, 2).ToString))
                            dblTotal = dblTotal + fltValue
                            dblTotalPay = dblTotalPay + fltPayFor
                            dblTotalPreAuthor = dblTotalPreAuthor + fltCredit
                            If fltValue > fltPayFor Then
                                objLvItem.BackColor = Color.Linen
                                objLvItem.UseItemStyleForSubItems = True
                            End If
                        Else
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("Remarks") Is DBNull.Value Then
                            objLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Remarks")))
                        Else
                            objLvItem.SubItems.Add(" ")
                        End If
                        ListView3.Items.Add(objLvItem)
                    Next

                    ' The totals row is laid out as on the departed tab, with the balance in
                    ' column 8 for RefreshHotelVal.
                    objLvItem = New ListViewItem                   '汇总行

                    objLvItem.Text = "合计:"
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")

                    objLvItem.SubItems.Add(Trim(dblTotal.ToString))
                    objLvItem.SubItems.Add(Trim(dblTotalPay.ToString))
                    objLvItem.SubItems.Add(Trim(dblTotalPreAuthor.ToString))
                    objLvItem.SubItems.Add(Trim(Math.Round(dblTotalPay + dblTotalPreAuthor - dblTotal, 2).ToString))
                    objLvItem.SubItems.Add(" ")
                    objLvItem.UseItemStyleForSubItems = True

                    objLvItem.BackColor = Color.MistyRose
                    ListView3.Items.Add(objLvItem)

                End If
            End If

            mds.Clear()
        End If

        If ListView3.Items.Count > lngSelIndex Then
            ListView3.Items(lngSelIndex).Selected = True
        End If

        '刷新酒店余额
        Call RefreshHotelVal()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills ListView4 with orders in Order_State 0 that have no room list entry checked in or out.
    ''' That is the set the first tab shows, so no order appears on both of these tabs.
    ''' </summary>
    Private Sub RefreshOrderValueBook()
        On Error GoTo ErrorHandler

        Dim datTemp As Date
        Dim strSQL As String, strTemp As String
        Dim fltValue As Double, fltPayFor As Double, fltCredit As Double

        Dim ii As Integer, lngCount As Integer

        Dim dblTotal As Double, dblTotalPay As Double, dblTotalPreAuthor As Double
        Dim lngSelIndex As Integer

        dblTotal = 0 : dblTotalPay = 0 : dblTotalPreAuthor = 0
        lngSelIndex = 0
        If Me.ListView4.SelectedItems.Count > 0 Then
            lngSelIndex = Me.ListView4.SelectedItems(0).Index
        End If

        ListView4.Items.Clear()
        TabControl1.Tabs(3).Tag = "1"

        Dim objLvItem As ListViewItem

        ' The escaped search text is computed once here and reused in every filter below. Inside
        ' the loop the same variable is overwritten with each order number, after both queries
        ' have already run.
        strTemp = Trim(TextBox1.Text).Replace("'", "''")
        ' Subquery x holds the per-order consumption and credit sums for Order_State 0, built like
        ' the departed tab's query.
        strSQL = "select * from (SELECT Order_No,SUM(SumValue) AS SumValue,SUM(SumPayFor) AS SumPayFor,SUM(SumCredit) AS SumCredit FROM ("
        strSQL = strSQL & "SELECT a.Order_No,SUM(b.Item_Value)AS SumValue,SUM(b.PayFor_Value)AS SumPayFor,0 AS SumCredit FROM TR_Order_Inform a,TR_Consume_List b"
        strSQL = strSQL & " WHERE a.Order_No=b.Order_No AND a.Order_State=0 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        If strTemp.Length > 0 Then
            strSQL = strSQL & " AND (a.Order_No='" & strTemp & "' OR a.Custom_Name LIKE '%" & strTemp & "%' OR a.Remarks LIKE '%" & strTemp & "%')"
        End If

        strSQL = strSQL & " GROUP BY a.Order_No UNION SELECT a.Order_No,0 AS SumValue,0 AS SumPayFor,SUM(CreditVal)AS SumCredit FROM TR_Order_Inform a,TR_RoomCreditPre_List b"
        strSQL = strSQL & " WHERE a.Order_No=b.OrderNo AND a.Order_State=0 AND b.StateFlag=0 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        If strTemp.Length > 0 Then
            strSQL = strSQL & " AND (a.Order_No='" & strTemp & "' OR a.Custom_Name LIKE '%" & strTemp & "%' OR a.Remarks LIKE '%" & strTemp & "%')"
        End If

        ' The outer WHERE keeps an order from x only when the correlated count below is 0, meaning
        ' the order has no room row matching the first tab's filters.
        strSQL = strSQL & " GROUP BY a.Order_No) t GROUP BY Order_No) x where (select count(1) as num from ("
        strSQL = strSQL & " SELECT Order_No FROM (SELECT a.Order_No FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No"
        strSQL = strSQL & " AND (a.Order_State=0 OR a.Order_State=1) AND (a.SelRoomState=0 OR a.SelRoomState=1) "

        If strTemp.Length > 0 Then
            strSQL = strSQL & " AND (a.Order_No='" & strTemp & "' OR a.Custom_Name LIKE '%" & strTemp & "%' OR a.Remarks LIKE '%" & strTemp & "%')"
        End If

        strSQL = strSQL & " AND (b.Room_BillState=2 OR b.Room_BillState=3) AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY a.Order_No"
        ' The second UNION branch adds orders with credit tied to such room rows. Those orders
        ' already satisfy the first branch, so this branch cannot remove any further orders from
        ' x.
        strSQL = strSQL & " UNION SELECT a.Order_No FROM TR_Order_Inform a,TR_Order_Room_List b,TR_RoomCreditPre_List c"
        strSQL = strSQL & " WHERE(a.Order_No = b.Order_No And a.Order_No = c.OrderNo And b.ListNo = c.BListNo And (a.Order_State = 0 Or a.Order_State = 1) And (a.SelRoomState = 0 Or a.SelRoomState = 1))"

        If strTemp.Length > 0 Then
            strSQL = strSQL & " AND (a.Order_No='" & strTemp & "' OR a.Custom_Name LIKE '%" & strTemp & "%' OR a.Remarks LIKE '%" & strTemp & "%')"
        End If

        strSQL = strSQL & " AND (b.Room_BillState=2 OR b.Room_BillState=3) AND c.StateFlag=0 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' GROUP BY a.Order_No"

        strSQL = strSQL & ") h GROUP BY Order_No)y where y.order_no=x.order_no)=0"

        ' The display query applies the same exclusion through its own correlated count. The two
        ' queries therefore select the same orders when the search text is the same.
        sqlstr = "select * from (SELECT Order_No,Custom_Type,Custom_Name,CheckInTime,CheckOutTime,Remarks FROM TR_Order_Inform WHERE Order_State=0"

        If strTemp.Length > 0 Then
            sqlstr = sqlstr & " AND (Order_No='" & strTemp & "' OR Custom_Name LIKE '%" & strTemp & "%' OR Remarks LIKE '%" & strTemp & "%')"
        End If
        sqlstr = sqlstr & " AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "')x where (select count(1) as num from ("
        sqlstr = sqlstr & " SELECT a.Order_No FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND (a.Order_State=0 OR a.Order_State=1)"

        If strTemp.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & strTemp & "' OR a.Custom_Name LIKE '%" & strTemp & "%' OR a.Remarks LIKE '%" & strTemp & "%')"
        End If

        sqlstr = sqlstr & " AND (a.SelRoomState=0 OR a.SelRoomState=1) AND (b.Room_BillState=2 OR b.Room_BillState=3) AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Unlike the aggregate subquery, this count has no GROUP BY, so an order with several
        ' matching rooms just counts higher; any count above 0 excludes it.
        sqlstr = sqlstr & ") t where t.order_no=x.order_no)=0 ORDER BY Order_No ASC"


        If m_Rst IsNot Nothing Then
            m_Rst.Clear()
        End If
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        m_Rst = GetDateSet(strSQL, True, False)

        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                lngCount = mds.Tables(0).Rows.Count

                If lngCount > 0 Then
                    lngCount = lngCount - 1

                    For ii = 0 To lngCount
                        objLvItem = New ListViewItem


                        If Not mds.Tables(0).Rows(ii).Item("Order_No") Is DBNull.Value Then
                            ' strTemp now carries the order number used for the lookup below.
                            strTemp = Trim(mds.Tables(0).Rows(ii).Item("Order_No"))
                            objLvItem.Text = strTemp          '订房号
                        Else
                            strTemp = ""
                            objLvItem.Text = " "                        '订房号
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("Custom_Type") Is DBNull.Value Then
                            objLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Custom_Type")))    '客源类型
                        Else
                            objLvItem.SubItems.Add(" ")   '客源类型
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("Custom_Name") Is DBNull.Value Then
                            strSQL = Trim(mds.Tables(0).Rows(ii).Item("Custom_Name"))   '主单名
                            strSQL = main_ParamList.CreateGuestInformPSW(0, strSQL)
                            objLvItem.SubItems.Add(strSQL)    '主单名
                        Else
                            objLvItem.SubItems.Add(" ")   '主单名
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("CheckInTime") Is DBNull.Value Then
                            datTemp = mds.Tables(0).Rows(ii).Item("CheckInTime")
                            objLvItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objLvItem.SubItems.Add(" ")   '入店时间
                        End If


                        If Not mds.Tables(0).Rows(ii).Item("CheckOutTime") Is DBNull.Value Then
                            datTemp = mds.Tables(0).Rows(ii).Item("CheckOutTime")
                            objLvItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            objLvItem.SubItems.Add(" ")   '离店时间
                        End If

                        '获取订单信息
                        If GetOrderValue(strTemp, fltValue, fltPayFor, fltCredit) Then
                            objLvItem.SubItems.Add(Trim(fltValue.ToString))
                            objLvItem.SubItems.Add(Trim(fltPayFor.ToString))
                            objLvItem.SubItems.Add(Trim(fltCredit.ToString))
                            objLvItem.SubItems.Add(Trim(Math.Round(fltPayFor + fltCredit - fltValue, 2).ToString))
                            dblTotal = dblTotal + fltValue
                            dblTotalPay = dblTotalPay + fltPayFor
                            dblTotalPreAuthor = dblTotalPreAuthor + fltCredit
                            If fltValue > fltPayFor Then
                                objLvItem.BackColor = Color.Linen
                                objLvItem.UseItemStyleForSubItems = True
                            End If
                        Else
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                            objLvItem.SubItems.Add(" ")
                        End If

                        If Not mds.Tables(0).Rows(ii).Item("Remarks") Is DBNull.Value Then
                            objLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(ii).Item("Remarks")))
                        Else
                            objLvItem.SubItems.Add(" ")
                        End If
                        ListView4.Items.Add(objLvItem)
                    Next


                    ' The totals row has the same layout as on the departed tab, with the balance
                    ' in column 8.
                    objLvItem = New ListViewItem                   '汇总行

                    objLvItem.Text = "合计:"
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")
                    objLvItem.SubItems.Add(" ")

                    objLvItem.SubItems.Add(Trim(dblTotal.ToString))
                    objLvItem.SubItems.Add(Trim(dblTotalPay.ToString))
                    objLvItem.SubItems.Add(Trim(dblTotalPreAuthor.ToString))
                    objLvItem.SubItems.Add(Trim(Math.Round(dblTotalPay + dblTotalPreAuthor - dblTotal, 2).ToString))
                    objLvItem.SubItems.Add(" ")
                    objLvItem.UseItemStyleForSubItems = True

                    objLvItem.BackColor = Color.MistyRose
                    ListView4.Items.Add(objLvItem)

                End If
            End If

            mds.Clear()
        End If

        If ListView4.Items.Count > lngSelIndex Then
            ListView4.Items(lngSelIndex).Selected = True
        End If

        '刷新酒店余额
        Call RefreshHotelVal()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Finds the aggregate row for an order number by a linear scan of m_Rst. The three outputs are
    ''' set to zero first, so on a miss they read 0 and the function returns False. On a hit, each
    ''' null sum becomes 0, the row is removed and the function returns True. Because of the removal
    ''' each aggregate row is handed out once, and later calls scan a shorter table.
    ''' </summary>
    Private Function GetOrderValue( _
                ByVal p_strOrderNo As String, _
                ByRef p_fltValue As Double, _
                ByRef p_fltPayFor As Double, _
                ByRef p_fltCredit As Double _
                ) As Boolean
        On Error GoTo ErrorHandler

        Dim ii As Integer, lngCount As Integer
        Dim strTemp As String

        GetOrderValue = False

        p_fltValue = 0
        p_fltPayFor = 0
        p_fltCredit = 0
        ' Trims the argument to match the Trim applied to the display rows, so padded values from
        ' fixed-length columns still compare equal.
        p_strOrderNo = Trim(p_strOrderNo)
        If Not (m_Rst Is Nothing) Then
            ' An empty result or a missing table returns False with all three outputs at 0.
            If Not (m_Rst.Tables.Count > 0) Then Exit Function
            If Not (m_Rst.Tables(0).Rows.Count > 0) Then Exit Function
            lngCount = m_Rst.Tables(0).Rows.Count
            For ii = 0 To lngCount - 1
                If Not (m_Rst.Tables(0).Rows(ii).Item("Order_No") Is DBNull.Value) Then
                    strTemp = Trim(m_Rst.Tables(0).Rows(ii).Item("Order_No"))
                Else
                    strTemp = ""
                End If

                If strTemp = p_strOrderNo Then
                    If Not (m_Rst.Tables(0).Rows(ii).Item("SumValue") Is DBNull.Value) Then
                        p_fltValue = m_Rst.Tables(0).Rows(ii).Item("SumValue")
                    Else
                        p_fltValue = 0
                    End If

                    If Not (m_Rst.Tables(0).Rows(ii).Item("SumPayFor") Is DBNull.Value) Then
                        p_fltPayFor = m_Rst.Tables(0).Rows(ii).Item("SumPayFor")
                    Else
                        p_fltPayFor = 0
                    End If

                    If Not (m_Rst.Tables(0).Rows(ii).Item("SumCredit") Is DBNull.Value) Then
                        p_fltCredit = m_Rst.Tables(0).Rows(ii).Item("SumCredit")
                    Else
                        p_fltCredit = 0
                    End If
                    ' Removing a row inside the loop is safe only because the function exits on
                    ' the next line.
                    m_Rst.Tables(0).Rows.RemoveAt(ii)
                    GetOrderValue = True
                    Exit Function
                End If

            Next
        End If

        Exit Function
ErrorHandler:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Works the same way as GetOrderValue but matches on the room list number alone, ignoring the
    ''' order number. A null ListNo reads as 0, so a display row with list number 0 can match an
    ''' aggregate row whose ListNo is null.
    ''' </summary>
    Private Function GetOrderValueBill( _
                ByVal p_lngBListNo As Long, _
                ByRef p_fltValue As Double, _
                ByRef p_fltPayFor As Double, _
                ByRef p_fltCredit As Double _
                ) As Boolean
        On Error GoTo ErrorHandler

        Dim ii As Integer, lngCount As Integer
        Dim lngTemp As Long

        GetOrderValueBill = False

        p_fltValue = 0
        p_fltPayFor = 0
        p_fltCredit = 0

        If Not (m_Rst Is Nothing) Then
            If Not (m_Rst.Tables.Count > 0) Then Exit Function
            If Not (m_Rst.Tables(0).Rows.Count > 0) Then Exit Function
            lngCount = m_Rst.Tables(0).Rows.Count
            For ii = 0 To lngCount - 1
                If Not (m_Rst.Tables(0).Rows(ii).Item("ListNo") Is DBNull.Value) Then
                    lngTemp = m_Rst.Tables(0).Rows(ii).Item("ListNo")
                Else
                    lngTemp = 0
                End If

                If lngTemp = p_lngBListNo Then
                    If Not (m_Rst.Tables(0).Rows(ii).Item("SumValue") Is DBNull.Value) Then
                        p_fltValue = m_Rst.Tables(0).Rows(ii).Item("SumValue")
                    Else
                        p_fltValue = 0
                    End If

                    If Not (m_Rst.Tables(0).Rows(ii).Item("SumPayFor") Is DBNull.Value) Then
                        p_fltPayFor = m_Rst.Tables(0).Rows(ii).Item("SumPayFor")
                    Else
                        p_fltPayFor = 0
                    End If

                    If Not (m_Rst.Tables(0).Rows(ii).Item("SumCredit") Is DBNull.Value) Then
                        p_fltCredit = m_Rst.Tables(0).Rows(ii).Item("SumCredit")
                    Else
                        p_fltCredit = 0
                    End If
                    ' Consumes the matched row, so the same list number cannot be charged to two
                    ' display rows.
                    m_Rst.Tables(0).Rows.RemoveAt(ii)
                    GetOrderValueBill = True
                    Exit Function
                End If

            Next
        End If
        Exit Function
ErrorHandler:
        Err.Clear()
    End Function
    ''' <summary>
    ''' TextBox1_KeyDown also calls this handler, so pressing Enter in the search box runs the same
    ''' search as the button.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHandler


        ' Marks all four tabs stale so selecting them later re-runs their query with the
        ' current search text. The selected tab is re-queried at once, whichever it is.
        TabControl1.Tabs(0).Tag = ""
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""
        TabControl1.Tabs(3).Tag = ""

        Select Case TabControl1.SelectedTabIndex
            Case 0
                RefreshOrderValueZZ()
            Case 1
                RefreshOrderValueLD()
            Case 2
                RefreshOrderValueTemp()
            Case 3
                RefreshOrderValueBook()
        End Select
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Closing the form raises FormClosing, which releases the aggregate dataset.
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler

        ' The print settings form gets the visible tab's list and a title taken from the tab text.
        ' The subtitle records the search text, the operator and the current local time.
        Dim m_objTemp As New frmListViewPrintSet
        Select Case TabControl1.SelectedTabIndex
            Case 0
                m_objTemp.m_objListView = ListView1
                m_objTemp.m_strReportTitle = TabControl1.SelectedTab.Text
                m_objTemp.m_strReportSubTitle = "查询内容:" & Trim(TextBox1.Text) & _
                                            ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                            ",打印时间:" & Now.ToString("yyyy-MM-dd HH:mm")
            Case 1
                m_objTemp.m_objListView = ListView2
                m_objTemp.m_strReportTitle = TabControl1.SelectedTab.Text
                m_objTemp.m_strReportSubTitle = "查询内容:" & Trim(TextBox1.Text) & _
                                           ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                                           ",打印时间:" & Now.ToString("yyyy-MM-dd HH:mm")

            Case 2
                m_objTemp.m_objListView = ListView3
                m_objTemp.m_strReportTitle = TabControl1.SelectedTab.Text
                m_objTemp.m_strReportSubTitle = "查询内容:" & Trim(TextBox1.Text) & _
                           ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                           ",打印时间:" & Now.ToString("yyyy-MM-dd HH:mm")

            Case 3
                m_objTemp.m_objListView = ListView4
                m_objTemp.m_strReportTitle = TabControl1.SelectedTab.Text
                m_objTemp.m_strReportSubTitle = "查询内容:" & Trim(TextBox1.Text) & _
                           ",操作员:" & Trim(main_ParamList.m_strUserName) & _
                           ",打印时间:" & Now.ToString("yyyy-MM-dd HH:mm")
            ' With no tab selected there is nothing to print.
            Case Else
                Exit Sub
        End Select
        ' ShowDialog blocks until the print form closes, so its save flag can be read right
        ' afterwards.
        m_objTemp.ShowDialog()
        ' If the print form saved settings for the list, the list's configuration is read again.
        ' This keeps its clickable-header state in step with the change, as ReSetListViewOrder
        ' does at startup.
        If m_objTemp.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(m_objTemp.m_objListView) Then
                m_objTemp.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                m_objTemp.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        m_objTemp.Dispose()
        m_objTemp = Nothing


        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens ShowOrderConsume for the selected row of the visible tab. Empty lists, no selection
    ''' and the totals row are all ignored.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrorHandler

        Dim strOrderNo As String, strBListNo As String
        strBListNo = ""
        strOrderNo = "0"

        If TabControl1.SelectedTabIndex = 0 Then
            ' 打开订单资料窗口
            If ListView1.Items.Count = 0 Then Exit Sub
            If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
            If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

            ' On the first tab the order number from the item Tag goes into strBListNo and the
            ' list number from SubItems(1).Tag into strOrderNo, in that order. Continuation rows
            ' work too, because every row carries both tags.
            strBListNo = Trim(ListView1.SelectedItems(0).Tag)
            strOrderNo = Trim(ListView1.SelectedItems(0).SubItems(1).Tag)
        ElseIf TabControl1.SelectedTabIndex = 1 Then
            ' 打开订单资料窗口
            If ListView2.Items.Count = 0 Then Exit Sub
            If Me.ListView2.SelectedItems.Count = 0 Then Exit Sub
            If Trim(ListView2.SelectedItems(0).Text) = "合计:" Then Exit Sub

            ' On the order-level tabs the visible order number is passed first and "0" second,
            ' since these rows have no room list number.
            strBListNo = Trim(ListView2.SelectedItems(0).Text)
            strOrderNo = "0"
        ElseIf TabControl1.SelectedTabIndex = 2 Then
            ' 打开订单资料窗口
            If ListView3.Items.Count = 0 Then Exit Sub
            If Me.ListView3.SelectedItems.Count = 0 Then Exit Sub
            If Trim(ListView3.SelectedItems(0).Text) = "合计:" Then Exit Sub

            strBListNo = Trim(ListView3.SelectedItems(0).Text)
            strOrderNo = "0"
        ElseIf TabControl1.SelectedTabIndex = 3 Then
            ' 打开订单资料窗口
            If ListView4.Items.Count = 0 Then Exit Sub
            If Me.ListView4.SelectedItems.Count = 0 Then Exit Sub
            If Trim(ListView4.SelectedItems(0).Text) = "合计:" Then Exit Sub

            strBListNo = Trim(ListView4.SelectedItems(0).Text)
            strOrderNo = "0"
        End If

        ' Nothing opens when the key is empty, for example a first-tab row whose Order_No was null
        ' and whose Tag is therefore "".
        If strBListNo.Length > 0 Then
            Call ShowOrderConsume(strBListNo, strOrderNo, False, False, Nothing, False)
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' One handler serves double-clicks on all four lists and routes them to Button4_Click, which
    ''' works from the selected tab rather than from sender.
    ''' </summary>
    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick, ListView2.DoubleClick, ListView3.DoubleClick, ListView4.DoubleClick
        Button4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' This method has no Handles clause, so it runs only if it is attached to an event elsewhere.
    ''' It moves focus to the search box once loading has finished.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        On Error GoTo ErrorHandler

        If m_blnIsFristRefresh Then Exit Sub
        TextBox1.Focus()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter runs the search through Button1_Click; every other key is left alone.
        If e.KeyCode = Keys.Enter Then Call Button1_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Adds up the four tabs' balance totals. In a non-empty list the last item is always the
    ''' totals row, because it is appended after all data rows and only when data exists. An empty
    ''' list adds 0. Example: 1200.5 + (-300) + 0 + 50 = 950.5.
    ''' </summary>
    Private Sub RefreshHotelVal()
        On Error GoTo ErrorHandler

        Dim dblKFZZVal As Double
        Dim dblKFLDVal As Double
        Dim dblKFTempVal As Double
        Dim dblKFDDVal As Double

        dblKFZZVal = 0
        dblKFLDVal = 0
        dblKFTempVal = 0
        dblKFDDVal = 0

        If ListView1.Items.Count > 0 Then
            ' Column 13 holds the balance in ListView1's totals row, after 8 blanks, the
            ' room-price total and three money totals. The other lists keep their balance in
            ' column 8.
            dblKFZZVal = main_ParamList.StringToDouble(ListView1.Items(ListView1.Items.Count - 1).SubItems(13).Text)
        End If
        If ListView2.Items.Count > 0 Then
            dblKFLDVal = main_ParamList.StringToDouble(ListView2.Items(ListView2.Items.Count - 1).SubItems(8).Text)
        End If
        If ListView3.Items.Count > 0 Then
            dblKFTempVal = main_ParamList.StringToDouble(ListView3.Items(ListView3.Items.Count - 1).SubItems(8).Text)
        End If
        If ListView4.Items.Count > 0 Then
            dblKFDDVal = main_ParamList.StringToDouble(ListView4.Items(ListView4.Items.Count - 1).SubItems(8).Text)
        End If

        ' The long label shows the sum followed by each part. LabelT2 shows only the sum.
        LabelT1.Text = "∑酒店余额(" & Trim((dblKFZZVal + dblKFLDVal + dblKFTempVal + dblKFDDVal).ToString) & ") = 住客余额(" & Trim(dblKFZZVal.ToString) & ")  +  离未结余额(" & Trim(dblKFLDVal.ToString) & ")  +  临时账余额(" & Trim(dblKFTempVal.ToString) & ")  +  预订单余额(" & Trim(dblKFDDVal.ToString) & ")"

        LabelT2.Text = "酒店余额：" & Trim((dblKFZZVal + dblKFLDVal + dblKFTempVal + dblKFDDVal).ToString)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ' 刷新数据计时器
    Private Sub TimerRF_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo ErrorHandler

        ' Switching the timer off first makes this tick a one-time load even if a refresh below
        ' takes longer than the interval.
        TimerRF.Enabled = False


        ' 刷新住客余额
        Call RefreshOrderValueZZ()

        ' 刷新离店单余额
        Call RefreshOrderValueLD()

        ' 刷新临时单余额
        Call RefreshOrderValueTemp()

        ' 刷新预订单余额
        Call RefreshOrderValueBook()

        ' 刷新酒店余额
        Call RefreshHotelVal()

        ' Every refresh above already updates the balance labels. The final RefreshHotelVal call
        ' recalculates them with all four lists filled.
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub


End Class
