' Shows consumption lines of settled orders for the current chain in three tabs: a line-by-line
' list, per-item sums beside per-payment-type sums, and per-payment-type sums alone. Every refresh
' builds the same filter from the reckon-time range, three combo boxes, two check boxes and the
' search text. It runs that filter through GetDateSet into the shared dataset mds and fills one
' ListView that ends in a highlighted total row. A tab's Tag is "1" once loaded and "" when stale.
' Button1 or Enter marks all tabs stale and reloads only the visible one; the others reload when
' selected.
Imports DevComponents.Editors
Imports DevComponents.Editors.DateTimeAdv
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmReportReckonList
    ''' <summary>
    ''' True only until Load finishes; SelectedTabChanged and the combo handler return at once while
    ''' it is set, so setting up controls and tab tags during Load runs no extra queries.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True
    ''' <summary>
    ''' Server clock read once in Load; only its date part is used, to seed the default reckon-time
    ''' range.
    ''' </summary>
    Private m_datServerTime As DateTime

    Private Sub frmReportReckonList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' As in most handlers here, any runtime error jumps to ErrorHandler, which clears it and
        ' leaves the form in whatever state it had reached.
        On Error GoTo ErrorHandler

        m_datServerTime = GetServerDate()

        ' The string joins the server date and the time of day of m_datNightCheckTime and is
        ' implicitly converted to a DateTime, so the range starts at the night-check time on the
        ' server's current day; for a check time of 06:00:00 the start is 06:00:00 that day.
        Dim datServerDay As DateTime = m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss")
        DateTime1.Value = datServerDay
        ' 23.9999 hours is 86399.64 seconds, so the end lands 0.36 s short of a full day; the
        ' queries format it to whole seconds, so a 06:00:00 start gives an inclusive end of
        ' 05:59:59 the next day, and a line at exactly 06:00:00 falls into only one day.
        DateTime2.Value = datServerDay.AddHours(23.9999)

        ' Cleared before the first query so no free-text condition applies on opening.
        TextBox1.Text = ""
        '初始化其他基本资料
        InitBasicItem()
        ' InitBasicItem must run first: RefreshItemList reads the combo texts, which it sets to
        ' <所有> so no combo condition applies on the first load.
        RefreshItemList()
        ' Tab 0 is marked loaded and tabs 1 and 2 stale, so the first switch to either runs its
        ' query through SelectedTabChanged.
        TabControl1.Tabs(0).Tag = "1"
        TabControl1.Tabs(1).Tag = ""
        TabControl1.Tabs(2).Tag = ""

        ' Applies saved report settings to all three lists after ListView1 has been filled once.
        ReSetListViewOrder()

        ' From here on, tab switches and combo selections start to do work.
        Me.m_blnIsFristRefresh = False

        Exit Sub

ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' ReadReportConfigSub is called once per list; its Boolean result decides whether that list's
    ''' headers are clickable, and so whether its ColumnClick sorting can be reached at all.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        If ReadReportConfigSub(Me.ListView1) = True Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        If ReadReportConfigSub(Me.ListView2) = True Then
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView2.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        If ReadReportConfigSub(Me.ListView3) = True Then
            Me.ListView3.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView3.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo ErrorHandler
        ' Passes the clicked column index to ListViewSetOrder; ColumnClick only fires while the
        ' header style is Clickable.
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView2_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView2.ColumnClick
        On Error GoTo ErrorHandler
        ' Same sorting path for ListView2.
        ListViewSetOrder(Me.ListView2, e.Column)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView3_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView3.ColumnClick
        On Error GoTo ErrorHandler
        ' Same sorting path for ListView3.
        ListViewSetOrder(Me.ListView3, e.Column)
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub frmReportReckonList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo ErrorHandler

        ' Stretches the tab control to the form's right and bottom edges while keeping its left
        ' and top offsets; GroupBox1 is given the same width.
        Me.TabControl1.Width = Me.ClientSize.Width - Me.TabControl1.Left
        Me.TabControl1.Height = Me.ClientSize.Height - Me.TabControl1.Top
        Me.GroupBox1.Width = Me.TabControl1.Width

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel1.Resize
        On Error GoTo ErrorHandler

        ' The group box fills the panel from its own left and top offset, leaving a 2-pixel bottom
        ' margin, and the list inside is 4 px narrower and 10 px shorter. For a 600×400 panel and
        ' a group box at left 0, top 30, the box becomes 600×368 and the list 596×358.
        Me.GroupBoxA1.Width = Me.TabControlPanel1.ClientSize.Width - Me.GroupBoxA1.Left
        Me.GroupBoxA1.Height = Me.TabControlPanel1.ClientSize.Height - Me.GroupBoxA1.Top - 2
        Me.ListView1.Width = Me.GroupBoxA1.Width - 4
        Me.ListView1.Height = Me.GroupBoxA1.Height - 10

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel2.Resize
        On Error GoTo ErrorHandler

        ' Same sizing rule as the first panel, applied to the second tab's group box and
        ' ListView2.
        Me.GroupBoxB1.Width = Me.TabControlPanel2.ClientSize.Width - Me.GroupBoxB1.Left
        Me.GroupBoxB1.Height = Me.TabControlPanel2.ClientSize.Height - Me.GroupBoxB1.Top - 2
        Me.ListView2.Width = Me.GroupBoxB1.Width - 4
        Me.ListView2.Height = Me.GroupBoxB1.Height - 10

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TabControlPanel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControlPanel3.Resize
        On Error GoTo ErrorHandler

        ' Same sizing rule for the third tab's group box and ListView3.
        Me.GroupBoxC1.Width = Me.TabControlPanel3.ClientSize.Width - Me.GroupBoxC1.Left
        Me.GroupBoxC1.Height = Me.TabControlPanel3.ClientSize.Height - Me.GroupBoxC1.Top - 2
        Me.ListView3.Width = Me.GroupBoxC1.Width - 4
        Me.ListView3.Height = Me.GroupBoxC1.Height - 10

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TabControl1_SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles TabControl1.SelectedTabChanged
        On Error GoTo ErrorHandler

        ' Ignored during Load, so setting up tab tags there cannot start queries before the
        ' filters are filled.
        If Me.m_blnIsFristRefresh = True Then
            Exit Sub
        End If

        ' Button4 opens the selected order and is enabled only on tab 0, because only ListView1
        ' rows carry an order number and a BListNo tag.
        Me.Button4.Enabled = False
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                Me.Button4.Enabled = True
                ' An empty Tag means stale (set at Load or by Button1); each refresh method sets
                ' its own Tag to "1", so coming back to a loaded tab runs no query.
                If Me.TabControl1.Tabs(0).Tag = "" Then
                    RefreshItemList()
                End If
            Case 1
                If Me.TabControl1.Tabs(1).Tag = "" Then
                    RefreshItemTJ()
                End If
            Case 2
                If Me.TabControl1.Tabs(2).Tag = "" Then
                    RefreshItemType()
                End If
            Case Else
        End Select

        Exit Sub
ErrorHandler:
        Err.Clear()

    End Sub

    '初始化其他基本资料
    Private Sub InitBasicItem()
        ' Fills the three filter combos from one UNION query; each combo starts with <所有>, which
        ' every refresh method treats as no filter.
        On Error GoTo ErrorHandler

        Me.ComboBox1.Items.Clear()
        Me.ComboBox2.Items.Clear()
        Me.ComboBox3.Items.Clear()
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox3.Items.Add("<所有>")

        ' Part 1, tagged RMID 1, returns user names from groups of the current chain or of the
        ' <所有> chain, for the cashier combo; single quotes in the chain number are doubled so the
        ' value stays inside its SQL literal.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name,'' AS Item_Type" _
            & " FROM User_QuanXian a,User_Group b" _
            & " WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR b.Chain_No='<所有>')"
        ' Part 2, tagged RMID 2, returns basic items of type 客源类型 or 预订方式 for this chain or with
        ' an empty chain. UNION also drops duplicate rows, so a user reached through several
        ' groups appears once.
        sqlstr = sqlstr _
            & " UNION SELECT 2 AS RMID,Item_Name,Item_Type" _
            & " FROM TR_Basic_Item" _
            & " WHERE (Item_Type='客源类型' OR Item_Type='预订方式') AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "' OR Chain_No='')"
        ' Sorting by RMID puts all user names before the basic items, each block in name order.
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"

        ' mds is shared by every query method here; it is emptied before being replaced and again
        ' after being read.
        If Not IsNothing(mds) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not IsNothing(mds) Then
            If mds.Tables.Count > 0 Then
                Dim lngMID As Integer

                Dim n As Integer = mds.Tables(0).Rows.Count
                If n > 0 Then
                    Dim i As Integer
                    For i = 0 To n - 1
                        ' A null RMID becomes 0 and matches neither branch, so that row is
                        ' skipped.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("RMID")) Then
                            lngMID = CType(mds.Tables(0).Rows(i).Item("RMID"), Integer)
                        Else
                            lngMID = 0
                        End If

                        If lngMID = 1 Then
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                                Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                            End If
                        ElseIf lngMID = 2 Then
                            Dim strItemType As String
                            If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) Then
                                strItemType = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                            Else
                                strItemType = ""
                            End If
                            ' Given the WHERE clause, an RMID 2 row that is not 客源类型 can only be
                            ' 预订方式, so it goes to ComboBox3.
                            If strItemType = "客源类型" Then
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                                    Me.ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                                End If
                            Else
                                If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                                    Me.ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                                End If
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Showing <所有> in every combo leaves all three combo filters off for the first query.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Me.ComboBox3.Text = "<所有>"

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 with one row per consumption line of orders with Order_State=3 whose
    ''' ReckonTime is in the range, sorted by order and BListNo, then a total row for count, value
    ''' and payment.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo ErrorHandler

        Dim dblSumItemCount As Double = 0
        Dim dblTotalValue As Double = 0
        Dim dblTotalPayValue As Double = 0

        ' Remembers the selected position so it can be reselected after the rebuild; with nothing
        ' selected it stays 0, which selects the first row.
        Dim intSelectedIndex As Integer = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSelectedIndex = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()
        ' Set before querying, so the tab counts as loaded even if the query fails, until Button1
        ' clears it.
        Me.TabControl1.Tabs(0).Tag = "1"

        sqlstr = "SELECT a.Order_No,a.Room_No,a.BListNo,a.TradeTime,a.TradeUser,a.Item_Name,a.Item_Type,a.Item_Count,a.Item_Price,a.Item_Value,a.PayFor_Value,a.PayFor_Type,a.Item_State,a.Remarks,b.Custom_Name"
        sqlstr = sqlstr _
            & " FROM TR_Consume_List a,TR_Order_Inform b" _
            & " WHERE a.Order_No=b.Order_No AND b.Order_State=3" _
            & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"

        ' Both bounds are inclusive and sent as yyyy-MM-dd HH:mm:ss text, so any fraction of a
        ' second in DateTime2 is dropped.
        sqlstr = sqlstr & " AND b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' A combo adds its condition only when its text is not <所有>: ComboBox2 filters customer
        ' type, ComboBox1 the reckoning user and ComboBox3 the booking type, each with quotes
        ' doubled.
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Trim(Me.ComboBox3.Text).Replace("'", "''") & "'"
        End If
        ' The check boxes only narrow the result; unchecked means no condition at all, not a test
        ' for 0.
        If Me.CheckBox1.Checked Then
            sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        End If
        If Me.CheckBox2.Checked Then
            sqlstr = sqlstr & " AND b.intVIPCity=1"
        End If

        Dim strFind As String
        ' The search text matches Order_No, Room_No or PayFor_Type exactly, Item_Name by prefix
        ' and Item_Spell or Remarks anywhere: typing ab gives Item_Name LIKE 'ab%' and Remarks
        ' LIKE '%ab%'. Quotes are doubled, but a typed % or _ still acts as a LIKE wildcard.
        strFind = Trim(Me.TextBox1.Text).Replace("'", "''")
        If strFind.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & strFind & "' OR a.Room_No='" & strFind & "' OR a.PayFor_Type='" & strFind & "' OR a.Item_Name LIKE '" & strFind & "%' OR a.Item_Spell LIKE '%" & strFind & "%' OR a.Remarks LIKE '%" & strFind & "%')"
        End If

        sqlstr = sqlstr & " ORDER BY a.Order_No,a.BListNo ASC"

        Dim ListItem As ListViewItem
        If Not IsNothing(mds) Then
            mds.Clear()
        End If
        ' If GetDateSet returns Nothing or a dataset with no tables, ListView1 stays empty and no
        ' total row is added.
        mds = GetDateSet(sqlstr, True, False)
        If Not IsNothing(mds) Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer
                Dim i As Integer
                Dim lngValue As Double

                Dim datDay As DateTime
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' intCount becomes the last row index, so the loop visits each row once.
                    intCount = intCount - 1

                    For i = 0 To intCount
                        ' Cell order must match ListView1's columns: the order number is the item
                        ' text (SubItems(0)), then room, trade time, user, item name, item type,
                        ' price, count, value, payment value (9), payment type (10), state,
                        ' remarks and customer name (13). A null field becomes a single space, so
                        ' every row keeps all 14 cells.
                        ListItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            ListItem.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            ListItem.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_No")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            datDay = CType(mds.Tables(0).Rows(i).Item("TradeTime"), Date)
                            ListItem.SubItems.Add(datDay.ToString("yyyy-MM-dd HH:mm:ss"))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeUser")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeUser")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Type")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        ' A zero price is shown blank; count, value and payment value below follow
                        ' the same rule but are added to their totals first, and nulls add
                        ' nothing.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Price")) Then
                            lngValue = CType(mds.Tables(0).Rows(i).Item("Item_Price"), Double)
                            If lngValue = 0 Then
                                ListItem.SubItems.Add(" ")
                            Else
                                ListItem.SubItems.Add(Trim(lngValue.ToString))
                            End If
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Count")) Then
                            lngValue = CType(mds.Tables(0).Rows(i).Item("Item_Count"), Double)
                            dblSumItemCount = dblSumItemCount + lngValue
                            If lngValue = 0 Then
                                ListItem.SubItems.Add(" ")
                            Else
                                ListItem.SubItems.Add(Trim(lngValue.ToString))
                            End If
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Value")) Then
                            lngValue = CType(mds.Tables(0).Rows(i).Item("Item_Value"), Double)
                            dblTotalValue = dblTotalValue + lngValue
                            If lngValue = 0 Then
                                ListItem.SubItems.Add(" ")
                            Else
                                ListItem.SubItems.Add(Trim(lngValue.ToString))
                            End If
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Value")) Then
                            lngValue = CType(mds.Tables(0).Rows(i).Item("PayFor_Value"), Double)
                            dblTotalPayValue = dblTotalPayValue + lngValue
                            If lngValue = 0 Then
                                ListItem.SubItems.Add(" ")
                            Else
                                ListItem.SubItems.Add(Trim(lngValue.ToString))
                            End If
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("PayFor_Type")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_State")) Then
                            ' The state 自动 is shown blank; any other state is shown as stored.
                            If Trim(mds.Tables(0).Rows(i).Item("Item_State")) = "自动" Then
                                ListItem.SubItems.Add(" ")
                            Else
                                ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Item_State")))
                            End If
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) Then
                            ListItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) Then
                            ' strFind is reused here after its search value has gone into the
                            ' query; the cell shows the result of
                            ' main_ParamList.CreateGuestInformPSW with first argument 0, not the
                            ' name as read from the table.
                            strFind = Trim(mds.Tables(0).Rows(i).Item("Custom_Name"))
                            strFind = main_ParamList.CreateGuestInformPSW(0, strFind)
                            ListItem.SubItems.Add(strFind)
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        ' BListNo travels in the Tag, with "0" for null; Button4 passes it with
                        ' the order number to ShowOrderConsume.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("BListNo")) Then
                            ListItem.Tag = Trim(mds.Tables(0).Rows(i).Item("BListNo").ToString)
                        Else
                            ListItem.Tag = "0"
                        End If

                        ' Tints the payment value and payment type cells; per-cell colors show
                        ' only because UseItemStyleForSubItems is turned off next.
                        ListItem.SubItems(9).BackColor = Color.Linen
                        ListItem.SubItems(10).BackColor = Color.Linen

                        ListItem.UseItemStyleForSubItems = False
                        Me.ListView1.Items.Add(ListItem)
                    Next

                    ' Added only when the query returned rows. Six blanks after the label put the
                    ' count, value and payment totals under cells 7, 8 and 9, and four more blanks
                    ' fill the rest; two lines worth 30 and 20 give 50 in the value cell.
                    ListItem = New ListViewItem
                    ListItem.Text = "合计:"
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(Trim(dblSumItemCount.ToString))
                    ListItem.SubItems.Add(Trim(dblTotalValue.ToString))
                    ListItem.SubItems.Add(Trim(dblTotalPayValue.ToString))
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")

                    ' Unlike the data rows, the whole total row takes the MistyRose item style.
                    ListItem.UseItemStyleForSubItems = True
                    ListItem.BackColor = Color.MistyRose
                    Me.ListView1.Items.Add(ListItem)
                End If
            End If
            mds.Clear()
        End If

        ' Reselects the remembered position if the new list is long enough; the row found there
        ' need not be the same record as before.
        If Me.ListView1.Items.Count > intSelectedIndex Then
            Me.ListView1.Items(intSelectedIndex).Selected = True
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView2 with two tables side by side: per-item sums of count, value and payment in
    ''' cells 0–3 with their own total row, and per-payment-type sums in cells 5–6, written into the
    ''' same rows by position. Both queries use the filters of RefreshItemList.
    ''' </summary>
    Private Sub RefreshItemTJ()
        On Error GoTo ErrorHandler

        Dim dblSumItemCount As Double = 0
        Dim dblTotalValue As Double = 0
        Dim dblTotalPayValue As Double = 0

        Dim intSelectedIndex As Integer = 0
        If Me.ListView2.SelectedItems.Count > 0 Then
            intSelectedIndex = Me.ListView2.SelectedItems(0).Index
        End If

        Me.ListView2.Items.Clear()
        Me.TabControl1.Tabs(1).Tag = "1"

        ' Grouping by Item_Name gives one row per item name across all matching lines.
        sqlstr = "SELECT a.Item_Name,SUM(a.Item_Count)AS SumCount,SUM(a.Item_Value)AS SumValue,SUM(a.PayFor_Value)AS SumPayFor"
        sqlstr = sqlstr _
            & " FROM TR_Consume_List a,TR_Order_Inform b" _
            & " WHERE a.Order_No=b.Order_No AND b.Order_State=3" _
            & " AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"

        sqlstr = sqlstr & " AND b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Trim(Me.ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If Me.CheckBox1.Checked Then
            sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        End If
        If Me.CheckBox2.Checked Then
            sqlstr = sqlstr & " AND b.intVIPCity=1"
        End If

        Dim strFind As String
        strFind = Trim(Me.TextBox1.Text).Replace("'", "''")
        If strFind.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & strFind & "' OR a.Room_No='" & strFind & "' OR a.PayFor_Type='" & strFind & "' OR a.Item_Name LIKE '" & strFind & "%' OR a.Item_Spell LIKE '%" & strFind & "%' OR a.Remarks LIKE '%" & strFind & "%')"
        End If

        sqlstr = sqlstr & " GROUP BY a.Item_Name ORDER BY a.Item_Name ASC"

        Dim ListItem As ListViewItem
        If Not IsNothing(mds) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not IsNothing(mds) Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer
                Dim i As Integer
                Dim lngValue As Double

                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1

                    For i = 0 To intCount
                        ListItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) Then
                            ListItem.Text = Trim(mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            ListItem.Text = " "
                        End If

                        ' A null sum leaves the cell blank and adds nothing to the total.
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumCount")) Then
                            lngValue = CType(mds.Tables(0).Rows(i).Item("SumCount"), Double)
                            dblSumItemCount = dblSumItemCount + lngValue
                            ListItem.SubItems.Add(Trim(lngValue.ToString()))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumValue")) Then
                            lngValue = CType(mds.Tables(0).Rows(i).Item("SumValue"), Double)
                            dblTotalValue = dblTotalValue + lngValue
                            ListItem.SubItems.Add(Trim(lngValue.ToString()))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumPayFor")) Then
                            lngValue = CType(mds.Tables(0).Rows(i).Item("SumPayFor"), Double)
                            dblTotalPayValue = dblTotalPayValue + lngValue
                            ListItem.SubItems.Add(Trim(lngValue.ToString()))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        ' Three blank cells reserve positions 4 to 6, so the payment-type pass
                        ' below can write SubItems(5) and (6) into these rows.
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")

                        ListItem.UseItemStyleForSubItems = False
                        Me.ListView2.Items.Add(ListItem)
                    Next

                    ' Item total row; with UseItemStyleForSubItems off, the label and the three
                    ' sum cells are colored separately.
                    ListItem = New ListViewItem
                    ListItem.Text = "合计:"
                    ListItem.SubItems.Add(Trim(dblSumItemCount.ToString))
                    ListItem.SubItems.Add(Trim(dblTotalValue.ToString))
                    ListItem.SubItems.Add(Trim(dblTotalPayValue.ToString))
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.SubItems.Add(" ")
                    ListItem.UseItemStyleForSubItems = False
                    ListItem.BackColor = Color.MistyRose
                    ListItem.SubItems(1).BackColor = Color.MistyRose
                    ListItem.SubItems(2).BackColor = Color.MistyRose
                    ListItem.SubItems(3).BackColor = Color.MistyRose
                    Me.ListView2.Items.Add(ListItem)
                End If
            End If
            mds.Clear()
        End If

        Dim dblPayMoney As Double = 0

        ' Second query: payment sums grouped by PayFor_Type, leaving out lines whose payment value
        ' is 0, under the same filters.
        sqlstr = "SELECT a.PayFor_Type,SUM(a.PayFor_Value)AS SumPayFor FROM TR_Consume_List a,TR_Order_Inform b"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayFor_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"

        sqlstr = sqlstr & " AND b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Trim(Me.ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If Me.CheckBox1.Checked Then
            sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        End If
        If Me.CheckBox2.Checked Then
            sqlstr = sqlstr & " AND b.intVIPCity=1"
        End If

        ' Same search condition as the item query, so both halves of ListView2 cover the same
        ' lines.
        strFind = Trim(Me.TextBox1.Text).Replace("'", "''")
        If strFind.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & strFind & "' OR a.Room_No='" & strFind & "' OR a.PayFor_Type='" & strFind & "' OR a.Item_Name LIKE '" & strFind & "%' OR a.Item_Spell LIKE '%" & strFind & "%' OR a.Remarks LIKE '%" & strFind & "%')"
        End If

        sqlstr = sqlstr & " GROUP BY a.PayFor_Type ORDER BY a.PayFor_Type ASC"

        If Not IsNothing(mds) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not IsNothing(mds) Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer
                Dim i As Integer
                Dim strPayType As String
                Dim lngValue As Double

                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount

                    ' Payment type i is written into row i, whatever item that row shows. When
                    ' there are more payment types than rows, a blank seven-cell row is appended
                    ' first.
                    For i = 0 To intCount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) Then
                            strPayType = Trim(mds.Tables(0).Rows(i).Item("PayFor_Type"))
                        Else
                            strPayType = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumPayFor")) Then
                            lngValue = CType(mds.Tables(0).Rows(i).Item("SumPayFor"), Double)
                            dblPayMoney = dblPayMoney + lngValue
                        Else
                            lngValue = 0
                        End If

                        If (i + 1) > Me.ListView2.Items.Count Then
                            ListItem = New ListViewItem
                            ListItem.Text = ""
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.SubItems.Add(" ")
                            ListItem.UseItemStyleForSubItems = False
                            Me.ListView2.Items.Add(ListItem)
                        End If
                        Me.ListView2.Items(i).SubItems(5).Text = Trim(strPayType)
                        Me.ListView2.Items(i).SubItems(6).Text = Trim(lngValue.ToString)
                    Next

                    ' The payment total goes in the row right after the last payment type, index
                    ' intCount being the type count. With 3 items plus their total (4 rows) and 2
                    ' payment types, the types fill rows 0 and 1 and the total lands in row 2;
                    ' with 5 types, rows are appended up to index 5.
                    If (intCount + 1) > Me.ListView2.Items.Count Then
                        ListItem = New ListViewItem
                        ListItem.Text = ""
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        ListItem.SubItems.Add(" ")
                        ListItem.UseItemStyleForSubItems = False
                        Me.ListView2.Items.Add(ListItem)
                    End If
                    Me.ListView2.Items(intCount).SubItems(5).Text = "合计:"
                    Me.ListView2.Items(intCount).SubItems(6).Text = Trim(dblPayMoney.ToString)
                    ' Only the two payment cells are tinted, so an item row sharing this position
                    ' keeps its own colors.
                    Me.ListView2.Items(intCount).UseItemStyleForSubItems = False
                    Me.ListView2.Items(intCount).SubItems(5).BackColor = Color.MistyRose
                    Me.ListView2.Items(intCount).SubItems(6).BackColor = Color.MistyRose
                End If
            End If
            mds.Clear()
        End If

        ' Restores the selected position as in RefreshItemList.
        If Me.ListView2.Items.Count > intSelectedIndex Then
            Me.ListView2.Items(intSelectedIndex).Selected = True
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Fills ListView3 with one row per payment type and a total row, using the same query and
    ''' filters as the second half of RefreshItemTJ, so zero-payment lines are left out.
    ''' </summary>
    Private Sub RefreshItemType()
        On Error GoTo ErrorHandler

        Dim dblTotalPayValue As Double = 0

        Dim intSelectedIndex As Integer = 0
        If Me.ListView3.SelectedItems.Count > 0 Then
            intSelectedIndex = Me.ListView3.SelectedItems(0).Index
        End If

        Me.ListView3.Items.Clear()
        Me.TabControl1.Tabs(2).Tag = "1"

        sqlstr = "SELECT a.PayFor_Type,SUM(a.PayFor_Value)AS SumPayFor FROM TR_Consume_List a,TR_Order_Inform b"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND b.Order_State=3 AND a.PayFor_Value<>0 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''") & "'"

        sqlstr = sqlstr & " AND b.ReckonTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' AND b.ReckonTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Trim(Me.ComboBox2.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.ReckonMan='" & Trim(Me.ComboBox1.Text).Replace("'", "''") & "'"
        End If
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Book_Type='" & Trim(Me.ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If Me.CheckBox1.Checked Then
            sqlstr = sqlstr & " AND b.InvoiceFlg=1"
        End If
        If Me.CheckBox2.Checked Then
            sqlstr = sqlstr & " AND b.intVIPCity=1"
        End If

        Dim strFind As String
        strFind = Trim(Me.TextBox1.Text).Replace("'", "''")
        If strFind.Length > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & strFind & "' OR a.Room_No='" & strFind & "' OR a.PayFor_Type='" & strFind & "' OR a.Item_Name LIKE '" & strFind & "%' OR a.Item_Spell LIKE '%" & strFind & "%' OR a.Remarks LIKE '%" & strFind & "%')"
        End If

        sqlstr = sqlstr & " GROUP BY a.PayFor_Type ORDER BY a.PayFor_Type ASC"

        Dim ListItem As ListViewItem
        If Not IsNothing(mds) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not IsNothing(mds) Then
            If mds.Tables.Count > 0 Then
                Dim intCount As Integer
                Dim i As Integer
                Dim lngValue As Double

                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    intCount = intCount - 1

                    For i = 0 To intCount
                        ListItem = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) Then
                            ListItem.Text = Trim(mds.Tables(0).Rows(i).Item("PayFor_Type"))
                        Else
                            ListItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("SumPayFor")) Then
                            lngValue = CType(mds.Tables(0).Rows(i).Item("SumPayFor"), Double)
                            dblTotalPayValue = dblTotalPayValue + lngValue
                            ListItem.SubItems.Add(Trim(lngValue.ToString))
                        Else
                            ListItem.SubItems.Add(" ")
                        End If

                        ' These rows keep the default item style; no cell styling applies to them.
                        Me.ListView3.Items.Add(ListItem)
                    Next

                    ' With payment sums 120 and 80 the total row reads 合计: 200, all of it in
                    ' MistyRose.
                    ListItem = New ListViewItem
                    ListItem.Text = "合计:"
                    ListItem.SubItems.Add(Trim(dblTotalPayValue.ToString))
                    ListItem.UseItemStyleForSubItems = True
                    ListItem.BackColor = Color.MistyRose
                    Me.ListView3.Items.Add(ListItem)
                End If
            End If
            mds.Clear()
        End If

        If Me.ListView3.Items.Count > intSelectedIndex Then
            Me.ListView3.Items(intSelectedIndex).Selected = True
        End If

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHandler

        ' All three tabs are marked stale because the filters apply to all of them; only the
        ' visible tab reloads now, the others on their next selection through SelectedTabChanged.
        Me.TabControl1.Tabs(0).Tag = ""
        Me.TabControl1.Tabs(1).Tag = ""
        Me.TabControl1.Tabs(2).Tag = ""

        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                If Me.TabControl1.Tabs(0).Tag = "" Then
                    RefreshItemList()
                End If
            Case 1
                If Me.TabControl1.Tabs(1).Tag = "" Then
                    RefreshItemTJ()
                End If
            Case 2
                If Me.TabControl1.Tabs(2).Tag = "" Then
                    RefreshItemType()
                End If
            Case Else
        End Select

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrorHandler

        ' Print setup dialog; it receives a title, a subtitle describing the current filters and
        ' the ListView of the visible tab.
        Dim objSet As New frmListViewPrintSet

        ' The subtitle gives the date range, cashier and customer type, adds the search text only
        ' when there is some, then the printing user and the current local time.
        If Trim(TextBox1.Text).Length > 0 Then
            objSet.m_strReportSubTitle = "日期:" _
                & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") _
                & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") _
                & ", 收银员:" & Trim(Me.ComboBox1.Text) _
                & ",客源类型:" & Trim(Me.ComboBox2.Text) _
                & ", 查询内容:" & Trim(TextBox1.Text) _
                & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        Else
            objSet.m_strReportSubTitle = "日期:" _
             & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") _
             & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") _
             & ", 收银员:" & Trim(Me.ComboBox1.Text) _
             & ",客源类型:" & Trim(Me.ComboBox2.Text) _
             & ", 打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
        End If
        objSet.m_strReportTitle = Me.Text & "——" & Me.TabControl1.SelectedTab.Text

        ' An unexpected tab index returns before the dialog is shown.
        Select Case Me.TabControl1.SelectedTabIndex
            Case 0
                objSet.m_objListView = Me.ListView1
            Case 1
                objSet.m_objListView = Me.ListView2
            Case 2
                objSet.m_objListView = Me.ListView3
            Case Else
                Exit Sub
        End Select

        objSet.ShowDialog()
        ' When the dialog reports saved settings, they are read back into that list so its header
        ' clickability matches them, as in ReSetListViewOrder.
        If objSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(objSet.m_objListView) = True Then
                objSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                objSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        objSet.Dispose()
        objSet = Nothing

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo ErrorHandler
        Dim strSearch As String = ""
        Dim strList As String = "0"

        ' Only ListView1 rows carry an order number and BListNo, so other tabs do nothing; the
        ' total row is recognised by its 合计: label and skipped.
        If Me.TabControl1.SelectedTabIndex = 0 Then
            If Me.ListView1.Items.Count = 0 Then Exit Sub
            If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
            If Trim(Me.ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub

            strSearch = Trim(Me.ListView1.SelectedItems(0).Text)
            ' The Tag holds the BListNo text, or "0" when it was null.
            strList = Trim(CType(Me.ListView1.SelectedItems(0).Tag, String))
            If strSearch.Length > 0 Then
                ShowOrderConsume(strSearch, strList, False, False, Nothing, False)
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row opens it the same way as Button4.
        Call Button4_Click(sender, e)
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged, ComboBox1.SelectedIndexChanged
        On Error GoTo ErrorHandler

        ' Shared by ComboBox1 and ComboBox2: after Load, picking a value moves focus to TextBox1
        ' so Enter can run the query; no query runs on selection itself.
        If Me.m_blnIsFristRefresh Then Exit Sub
        Me.TextBox1.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter runs the same refresh as Button1 with the current filters.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo ErrorHandler
        ' Unless main_ParamList.m_blnReportFindLongDay is set, an earlier start date is moved onto
        ' m_datReportServerDay and keeps its time of day; picking 08:00 on an earlier day becomes
        ' 08:00 on that day.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
End Class
