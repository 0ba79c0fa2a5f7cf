' Builds a cashier report for one chain and one time window: each non-zero payment line of guest
' orders is placed in a payment-type column, per-order settlement sums are added beside them, and
' a totals row closes the list. Load sets the default window from the server date and the
' night-check time, fills the cashier and customer-type filters, and then runs the report. The
' Query button and Enter in the search box both call RefreshItemList again. Both query methods
' reuse the shared mds data set and sqlstr string, and clear mds before and after each read. The
' print button gives the live ListView to a print-setup form, and the view button or a double
' click opens the selected order's consumption detail.
Imports DevComponents.DotNetBar
Public Class frmReportScoreTJList
    ''' <summary>
    ''' Stays True until Load has filled the filters and run the first refresh. While it is True the
    ''' combo-box change handler returns at once, so selections made during setup do not move the
    ''' focus.
    ''' </summary>
    Private m_blnIsFristRefresh As Boolean = True '第一次查询
    ''' <summary>
    ''' Server date read once in Load. Only its date part is used, as the day on which the default
    ''' report window starts.
    ''' </summary>
    Private m_datServerTime As Date '服务器时间
    ''' <summary>
    ''' The handler holds only an error trap, so closing the form runs no extra work.
    ''' </summary>
    Private Sub frmReportScoreTJList_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo errH
        Exit Sub
errH:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The order of steps matters. The date pickers are set before InitBasicItem and
    ''' RefreshItemList so the first query uses the default window, and the filter lists are filled
    ''' before the refresh because the query reads their text. Any error jumps to ERR1 and is
    ''' cleared without a message, which leaves the form open with whatever was filled so far.
    ''' </summary>
    Private Sub frmReportScoreTJList_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ERR1
        Dim datSel As Date
        m_datServerTime = GetServerDate()
        ' Joins the server's date with the time of day of main_ParamList.m_datNightCheckTime and
        ' lets the string convert implicitly to Date. The window therefore starts at that time on
        ' the server's current day.
        datSel = m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss")
        ' Assigning DateTime1 raises DateTime1_ValueChanged, which may move the start date forward
        ' when long-range searches are off.
        Me.DateTime1.Value = datSel
        ' 23.9999 hours is 86399.64 seconds, so the end falls just under a full day later. A
        ' night-check time of 06:00:00 gives an end of 05:59:59 on the following day, which keeps
        ' the window inside one business day.
        Me.DateTime2.Value = datSel.AddHours(23.9999)
        ' The search box starts empty, so the first refresh applies no text filter.
        Me.TextBox1.Text = ""
        InitBasicItem()
        RefreshItemList()
        ReSetListViewOrder()
        ' Cleared only after the first refresh, so SelectedIndexChanged events raised while the
        ' combo text is being set are ignored.
        Me.m_blnIsFristRefresh = False
        Exit Sub
ERR1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Passes ListView1 to ReadReportConfigSub and makes the column headers clickable only when
    ''' that call returns True. With non-clickable headers no column click reaches
    ''' ListView1_ColumnClick, so sorting is not offered.
    ''' </summary>
    Private Sub ReSetListViewOrder()
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
    End Sub

    ''' <summary>
    ''' Hands sorting to ListViewSetOrder with the index of the clicked column. Any error it raises
    ''' is cleared without a message.
    ''' </summary>
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick '排序
        On Error GoTo ERR1
        ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub
ERR1:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches GroupBoxA1 from its current left and top to the right and bottom edges of the
    ''' client area, and keeps GroupBox1 at the same width. ListView1 sits inside with 4 pixels less
    ''' width and 10 less height.
    ''' </summary>
    Private Sub frmReportScoreTJList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo ERR1
        Me.GroupBoxA1.Width = Me.ClientSize.Width - Me.GroupBoxA1.Left
        Me.GroupBoxA1.Height = Me.ClientSize.Height - Me.GroupBoxA1.Top
        Me.GroupBox1.Width = Me.GroupBoxA1.Width
        Me.ListView1.Width = Me.GroupBoxA1.Width - 4
        Me.ListView1.Height = Me.GroupBoxA1.Height - 10
        Exit Sub
ERR1:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Fills the cashier filter (ComboBox1) and the customer-type filter (ComboBox2) from one UNION
    ''' query. Each source is tagged with RMID 1 or 2 so a single pass can send each name to the
    ''' right box. Items are appended without clearing, so calling this again would add the same
    ''' names a second time. Each box starts with the &lt;所有&gt; entry, which RefreshItemList treats
    ''' as no filter.
    ''' </summary>
    Private Sub InitBasicItem() '初始
        On Error GoTo errH
        ' <所有> is added first so it stays at index 0, ahead of the names from the query.
        Me.ComboBox1.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("<所有>")
        Dim ARMID As Integer
        Dim py As Integer
        ' RMID 1 rows are user names whose group belongs to the current chain or has the chain
        ' value <所有>.
        sqlstr = "SELECT 1 AS RMID,a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
        ' RMID 2 rows are the 客源类型 entries of TR_Basic_Item for the current chain or with an empty
        ' chain. UNION drops repeated pairs, so a user found in several matching groups appears
        ' only once.
        sqlstr = sqlstr & " UNION SELECT 2 AS RMID,Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        ' Sorting on RMID first puts all user names before all customer types, and each list is
        ' alphabetic in the database's collation.
        sqlstr = sqlstr & " ORDER BY RMID,Item_Name ASC"
        ' mds is shared state. It is cleared before being replaced by the new result, and cleared
        ' again once the names have been copied out.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intx As Integer
                intx = mds.Tables(0).Rows.Count
                If intx > 0 Then
                    For py = 0 To intx - 1
                        ' A NULL RMID becomes 0, which matches neither branch, so that row is
                        ' skipped. NULL names are skipped as well.
                        If IsDBNull(mds.Tables(0).Rows(py).Item("RMID")) = False Then
                            ARMID = mds.Tables(0).Rows(py).Item("RMID")
                        Else
                            ARMID = 0
                        End If
                        If ARMID = 1 Then
                            If IsDBNull(mds.Tables(0).Rows(py).Item("Item_Name")) = False Then
                                Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(py).Item("Item_Name")))
                            End If
                        ElseIf ARMID = 2 Then
                            If IsDBNull(mds.Tables(0).Rows(py).Item("Item_Name")) = False Then
                                Me.ComboBox2.Items.Add(Trim(mds.Tables(0).Rows(py).Item("Item_Name")))
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Setting the text to <所有> selects the first entry, so the first refresh runs with no
        ' filter.
        Me.ComboBox1.Text = "<所有>"
        Me.ComboBox2.Text = "<所有>"
        Exit Sub
errH:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds ListView1 from one three-part UNION query. RID 1 rows are single non-zero payment
    ''' lines, from rooms or from the master bill, and RID 2 rows are per-order settlement sums from
    ''' dbo.TR_RoomSettllSum. Payment values go into deposit columns 7-13 or other-payment columns
    ''' 14-21, chosen by item name and pay type, and settlement values go into columns 22-26. Each
    ''' figure also joins a running sum, and those sums feed the final 合计 row. The selected row
    ''' index is kept across the rebuild. An error stops the refresh part way, leaves the rows added
    ''' so far, and is shown in a message box.
    ''' </summary>
    Private Sub RefreshItemList()
        On Error GoTo errH
        Dim intRID As Integer
        Dim datInTime As Date
        Dim datTradeTime As Date
        Dim strOrderNo As String
        Dim strOrderNoX As String
        Dim strReMark As String
        Dim strItemName As String
        Dim strItemState As String
        Dim strPayType As String
        Dim objListItemX As ListViewItem
        Dim datMakeTime As Date
        Dim intSited_Days As Int64
        Dim dbXRoomVal As Double
        Dim SumPayForCashVal As Double
        Dim SumPayForCreditVal As Double
        Dim SumPayForVipCardVal As Double
        Dim SumPayForWeChatVal As Double
        Dim SumPayForAliPayVal As Double
        Dim SumPayForSaoMaVal As Double
        Dim SumPayForOtherVal As Double
        Dim SumOutCashVal As Double
        Dim SumOutCreditVal As Double
        Dim SumOutVipCardVal As Double
        Dim SumOutWeChatVal As Double
        Dim SumOutAliPayVal As Double
        Dim SumOutSaoMaVal As Double
        Dim SumOutOtherVal As Double
        Dim SumBarVal As Double
        Dim SumTelVal As Double
        Dim SumOtherVal As Double
        Dim SumRoomVal As Double
        Dim SumOutGuaZhang As Double
        Dim SoutTotalVal As Double
        ' All twenty running totals start at zero on each refresh. Each one matches one numeric
        ' column of the totals row built after the loop.
        SumPayForCashVal = 0.0#
        SumPayForCreditVal = 0.0#
        SumPayForVipCardVal = 0.0#
        SumPayForWeChatVal = 0.0#
        SumPayForAliPayVal = 0.0#
        SumPayForSaoMaVal = 0.0#
        SumPayForOtherVal = 0.0#
        SumOutCashVal = 0.0#
        SumOutCreditVal = 0.0#
        SumOutVipCardVal = 0.0#
        SumOutWeChatVal = 0.0#
        SumOutAliPayVal = 0.0#
        SumOutSaoMaVal = 0.0#
        SumOutOtherVal = 0.0#
        SumBarVal = 0.0#
        SumTelVal = 0.0#
        SumOtherVal = 0.0#
        SumRoomVal = 0.0#
        SumOutGuaZhang = 0.0#
        SoutTotalVal = 0.0#
        Dim ssXRoomVal As Double
        Dim i As Integer
        Dim PX As Integer
        Dim strCInfo As String
        strOrderNo = ""
        strOrderNoX = ""
        ' Remembers the index of the first selected row before the list is cleared. With nothing
        ' selected it stays 0, so after the refresh the first row becomes selected whenever the
        ' list is not empty.
        Dim ItemCount As Integer = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            ItemCount = Me.ListView1.SelectedItems.Item(0).Index
        End If
        ' Clearing first means the list holds only the result of this refresh.
        Me.ListView1.Items.Clear()

        ' First SELECT (RID 1): payment lines charged to a room, meaning Room_No other than 主单.
        ' The order and the room list are joined through BListNo, so the guest name, check-in
        ' time, stay days and room type come from the room record. The settlement columns are
        ' fixed at 0, so these rows add nothing to columns 22-26.
        sqlstr = "Select 1 As RID,a.Order_No,c.Man_Name AS Custom_Name,a.Room_No,b.Custom_Type,c.SelectRoomTime As IntoDate,c.Sited_Days,a.TradeTime,a.Item_Name,a.PayFor_Value,a.PayFor_Type,0 As SRoomVal,0 As SBarVal," '1
        sqlstr = sqlstr & "0 As STelVal,0 As SOtherVal,a.Remarks,a.TradeUser,a.Item_Type,a.Item_State,c.Room_Type From TR_Consume_List a,TR_Order_Inform b,TR_Order_Room_List c"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No And a.PayFor_Value<>0 And a.Room_No<>'主单' And c.Order_No=b.Order_No And a.BListNo=c.ListNo AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Both ends of the window are inclusive. They are sent as yyyy-MM-dd HH:mm:ss text, so the
        ' comparison relies on the server converting that text to the type of TradeTime.
        sqlstr = sqlstr & " And a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        ' A filter is added only when the combo text differs from <所有>. Single quotes in the text
        ' are doubled so a name that contains one stays inside the SQL literal.
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.TradeUser='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        ' strCInfo is rebuilt for each SELECT and is later reused in the loop to hold the guest
        ' name.
        strCInfo = Replace(Trim(Me.TextBox1.Text), "'", "''")
        ' The search text matches the order number or the room number exactly, or the guest name
        ' as a substring. A % or _ typed by the user acts as a LIKE wildcard.
        If Len(strCInfo) > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & strCInfo & "' OR a.Room_No='" & strCInfo & "' OR c.Man_Name LIKE '%" & strCInfo & "%')"
        End If

        ' Second SELECT (RID 1): payment lines posted to the master bill (Room_No 主单). This bill
        ' has no room record, so the name and the date come from the order itself, stay days are 0
        ' and the room type is empty.
        sqlstr = sqlstr & " UNION Select 1 As RID,a.Order_No,b.Custom_Name,a.Room_No,b.Custom_Type,b.MadeTime As IntoDate,0 AS Sited_Days,a.TradeTime,a.Item_Name,a.PayFor_Value,a.PayFor_Type,0 As SRoomVal,0 As SBarVal," '2
        sqlstr = sqlstr & "0 As STelVal,0 As SOtherVal,a.Remarks,a.TradeUser,a.Item_Type,a.Item_State,'' As Room_Type From TR_Consume_List a,TR_Order_Inform b"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No And a.PayFor_Value<>0 And a.Room_No='主单' AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        sqlstr = sqlstr & " And a.TradeTime>='" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And a.TradeTime<='" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
        End If
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.TradeUser='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        strCInfo = Replace(Trim(Me.TextBox1.Text), "'", "''")
        If Len(strCInfo) > 0 Then
            sqlstr = sqlstr & " AND (a.Order_No='" & strCInfo & "' OR a.Room_No='" & strCInfo & "' OR b.Custom_Name LIKE '%" & strCInfo & "%')"
        End If

        ' PX first records whether the third SELECT already has a WHERE clause, because the
        ' function source has none of its own. It is reused further down as the last row index.
        PX = 0
        ' Third SELECT (RID 2): settlement sums per order, name, item, trade time and cashier,
        ' read from dbo.TR_RoomSettllSum for the chain and the same window. IntoDate is the marker
        ' 1900-01-01 and Room_No is empty, and the loop depends on both values for these rows.
        sqlstr = sqlstr & " UNION Select 2 As RID,a.Order_No,a.Custom_Name,'' As Room_No,'' As Custom_Type,'1900-01-01' As IntoDate,0 AS Sited_Days,a.TradeTime,a.Item_Name,0 AS PayFor_Value,'' As PayFor_Type,Sum(a.SumRoomVal)As SRoomVal," '3
        sqlstr = sqlstr & "Sum(a.SumBarVal)As SBarVal,Sum(a.SumTelVal)As STelVal,Sum(a.SumOtherVal)As SOtherVal,'已结账汇总' As Remarks,a.TradeUser,'结账项目'As Item_Type,'' As Item_State,'' As Room_Type"
        sqlstr = sqlstr & " From dbo.TR_RoomSettllSum('" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "') a"
        If Trim(Me.ComboBox2.Text) <> "<所有>" Then
            sqlstr = sqlstr & " WHERE Custom_Type='" & Replace(Trim(Me.ComboBox2.Text), "'", "''") & "'"
            PX = 1
        End If
        ' Each later condition checks PX to choose between WHERE and AND, so any mix of the three
        ' filters starts with WHERE and joins the rest with AND.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            If PX = 0 Then
                sqlstr = sqlstr & " WHERE TradeUser='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
                PX = 1
            Else
                sqlstr = sqlstr & " AND TradeUser='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
                PX = 1
            End If
        End If
        strCInfo = Replace(Trim(Me.TextBox1.Text), "'", "''")
        ' RID 2 rows carry an empty room number, so only the order number and the name are
        ' searched here.
        If Len(strCInfo) > 0 Then
            If PX = 0 Then
                sqlstr = sqlstr & " WHERE (a.Order_No='" & strCInfo & "' OR a.Custom_Name LIKE '%" & strCInfo & "%')"
            Else
                sqlstr = sqlstr & " AND (a.Order_No='" & strCInfo & "' OR a.Custom_Name LIKE '%" & strCInfo & "%')"
            End If
        End If
        ' GROUP BY applies only to the third SELECT. UNION, not UNION ALL, also merges any two RID
        ' 1 rows that are the same in every selected column.
        sqlstr = sqlstr & " Group By a.Order_No,a.Custom_Name,a.Item_Name,a.TradeTime,a.TradeUser"
        ' The ORDER BY sorts the whole union. Within one order the RID 2 rows have an empty
        ' Room_No, which sorts after any non-empty room number under DESC. An order's payment
        ' lines therefore come before its settlement rows, and the loop depends on that order.
        sqlstr = sqlstr & " Order By a.Order_No ASC,a.Room_No DESC,a.TradeTime ASC"
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        ' Created before the loop so objListItemX is never Nothing when the first row is a RID 2
        ' row that reuses the current item.
        objListItemX = New ListViewItem
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' PX now holds the row count and then the last index for the For loop. An empty
                ' result skips both the loop and the totals row.
                PX = mds.Tables(0).Rows.Count
                If PX > 0 Then
                    PX = PX - 1
                    ' strOrderNoX holds the previous row's order number. RID 2 rows open a new
                    ' list row only when it changes.
                    strOrderNoX = ""
                    For i = 0 To PX
                        ' A NULL RID becomes 0, which takes the RID 2 path below.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("RID")) = False Then
                            intRID = mds.Tables(0).Rows(i).Item("RID")
                        Else
                            intRID = 0
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            strItemName = Trim(mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            strItemName = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
                            strOrderNo = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                        Else
                            strOrderNo = ""
                        End If
                        ' Each RID 1 row gets its own list row with 29 placeholder sub-items after
                        ' the order-number cell. That gives indexes 0 to 29, which the code below
                        ' addresses directly.
                        If intRID = 1 Then
                            objListItemX = New ListViewItem
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")  '10
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ") '20
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ") '27
                            objListItemX.SubItems.Add(" ")
                            objListItemX.SubItems.Add(" ")
                            ' Per-cell colours show only when UseItemStyleForSubItems is False.
                            ' Columns 7-13 are tinted WhiteSmoke, 14-21 Linen and 22-26 Cyan,
                            ' which marks the deposit, other-payment and settlement bands.
                            objListItemX.UseItemStyleForSubItems = False
                            objListItemX.SubItems(7).BackColor = Color.WhiteSmoke
                            objListItemX.SubItems(8).BackColor = Color.WhiteSmoke
                            objListItemX.SubItems(9).BackColor = Color.WhiteSmoke
                            objListItemX.SubItems(10).BackColor = Color.WhiteSmoke
                            objListItemX.SubItems(11).BackColor = Color.WhiteSmoke
                            objListItemX.SubItems(12).BackColor = Color.WhiteSmoke
                            objListItemX.SubItems(13).BackColor = Color.WhiteSmoke
                            objListItemX.SubItems(14).BackColor = Color.Linen
                            objListItemX.SubItems(15).BackColor = Color.Linen
                            objListItemX.SubItems(16).BackColor = Color.Linen
                            objListItemX.SubItems(17).BackColor = Color.Linen
                            objListItemX.SubItems(18).BackColor = Color.Linen
                            objListItemX.SubItems(19).BackColor = Color.Linen
                            objListItemX.SubItems(20).BackColor = Color.Linen
                            objListItemX.SubItems(21).BackColor = Color.Linen
                            objListItemX.SubItems(22).BackColor = Color.Cyan
                            objListItemX.SubItems(23).BackColor = Color.Cyan
                            objListItemX.SubItems(24).BackColor = Color.Cyan
                            objListItemX.SubItems(25).BackColor = Color.Cyan
                            objListItemX.SubItems(26).BackColor = Color.Cyan

                            ' The row is added before its cells are filled. The cells are the same
                            ' objects, so text set afterwards shows in the list.
                            Me.ListView1.Items.Add(objListItemX)
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
                                objListItemX.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                            Else
                                objListItemX.Text = ""
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                                objListItemX.SubItems(1).Text = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                            Else
                                objListItemX.SubItems(1).Text = " "
                            End If
                            ' Only RID 1 names go through main_ParamList.CreateGuestInformPSW with
                            ' a first argument of 0. RID 2 rows show the name as returned.
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) = False Then
                                strCInfo = Trim(mds.Tables(0).Rows(i).Item("Custom_Name"))
                                strCInfo = main_ParamList.CreateGuestInformPSW(0, strCInfo)
                                objListItemX.SubItems(2).Text = strCInfo
                            Else
                                objListItemX.SubItems(2).Text = " "
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) = False Then
                                objListItemX.SubItems(3).Text = Trim(mds.Tables(0).Rows(i).Item("Custom_Type"))
                            Else
                                objListItemX.SubItems(3).Text = " "
                            End If
                            ' A NULL date falls back to the current local time.
                            If IsDBNull(mds.Tables(0).Rows(i).Item("IntoDate")) = False Then
                                datMakeTime = mds.Tables(0).Rows(i).Item("IntoDate")
                            Else
                                datMakeTime = Now
                            End If
                            datInTime = datMakeTime
                            ' Mid from position 6 drops the four-digit year and its dash from
                            ' yyyy-MM-dd HH:mm. The dash swap then turns what is left into MM/dd
                            ' HH:mm.
                            strReMark = Mid(datMakeTime.ToString("yyyy-MM-dd HH:mm"), 6)
                            strReMark = Replace(strReMark, "-", "/")
                            ' The 1900-01-01 marker means there is no check-in date, so columns 4
                            ' and 5 are left blank instead of showing the marker.
                            If datMakeTime = CDate("1900-01-01") Then
                                objListItemX.SubItems(4).Text = " "
                                objListItemX.SubItems(5).Text = " "
                            Else
                                objListItemX.SubItems(4).Text = strReMark
                                If IsDBNull(mds.Tables(0).Rows(i).Item("Sited_Days")) = False Then
                                    objListItemX.SubItems(5).Text = Trim(mds.Tables(0).Rows(i).Item("Sited_Days").ToString)
                                Else
                                    objListItemX.SubItems(5).Text = " "
                                End If
                            End If
                            If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                                datMakeTime = mds.Tables(0).Rows(i).Item("TradeTime")
                            Else
                                datMakeTime = Now
                            End If
                            datTradeTime = datMakeTime
                            strReMark = Mid(datMakeTime.ToString("yyyy-MM-dd HH:mm"), 6)
                            strReMark = Replace(strReMark, "-", "/")
                            objListItemX.SubItems(6).Text = strReMark
                            ' The pay type and the amount are read only for payment rows. A NULL
                            ' amount counts as 0.
                            If intRID = 1 Then
                                If IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Type")) = False Then
                                    strPayType = Trim(mds.Tables(0).Rows(i).Item("PayFor_Type"))
                                Else
                                    strPayType = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i).Item("PayFor_Value")) = False Then
                                    ssXRoomVal = mds.Tables(0).Rows(i).Item("PayFor_Value")
                                Else
                                    ssXRoomVal = 0.0#
                                End If
                                ' Lines named 预订金 or 预付款 go to the deposit band, columns 7-13,
                                ' with one column per pay type in the order 现金, 信用卡, 会员卡, 微信, 支付宝,
                                ' 扫码支付, other. All other items go to columns 14-21. In either band
                                ' only the matching column gets the amount, the others are
                                ' blanked, and the amount is added to that column's running sum.
                                ' For example, a 预付款 of 500 paid by 微信 shows 500 in column 10 and
                                ' adds 500 to SumPayForWeChatVal.
                                If strItemName = "预订金" Or strItemName = "预付款" Then
                                    If strPayType = "现金" Then
                                        ' A zero amount shows as a blank but is still added to the
                                        ' sum, where it changes nothing.
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(7).Text = " "
                                        Else
                                            objListItemX.SubItems(7).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(8).Text = " "
                                        objListItemX.SubItems(9).Text = " "
                                        objListItemX.SubItems(10).Text = " "
                                        objListItemX.SubItems(11).Text = " "
                                        objListItemX.SubItems(12).Text = " "
                                        objListItemX.SubItems(13).Text = " "
                                        SumPayForCashVal = SumPayForCashVal + ssXRoomVal
                                    ElseIf strPayType = "信用卡" Then
                                        objListItemX.SubItems(7).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(8).Text = " "
                                        Else
                                            objListItemX.SubItems(8).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(9).Text = " "
                                        objListItemX.SubItems(10).Text = " "
                                        objListItemX.SubItems(11).Text = " "
                                        objListItemX.SubItems(12).Text = " "
                                        objListItemX.SubItems(13).Text = " "
                                        SumPayForCreditVal = SumPayForCreditVal + ssXRoomVal
                                    ElseIf strPayType = "会员卡" Then
                                        objListItemX.SubItems(7).Text = " "
                                        objListItemX.SubItems(8).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(9).Text = " "
                                        Else
                                            objListItemX.SubItems(9).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(10).Text = " "
                                        objListItemX.SubItems(11).Text = " "
                                        objListItemX.SubItems(12).Text = " "
                                        objListItemX.SubItems(13).Text = " "
                                        SumPayForVipCardVal = SumPayForVipCardVal + ssXRoomVal
                                    ElseIf strPayType = "微信" Then
                                        objListItemX.SubItems(7).Text = " "
                                        objListItemX.SubItems(8).Text = " "
                                        objListItemX.SubItems(9).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(10).Text = " "
                                        Else
                                            objListItemX.SubItems(10).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(11).Text = " "
                                        objListItemX.SubItems(12).Text = " "
                                        objListItemX.SubItems(13).Text = " "
                                        SumPayForWeChatVal = SumPayForWeChatVal + ssXRoomVal
                                    ElseIf strPayType = "支付宝" Then
                                        objListItemX.SubItems(7).Text = " "
                                        objListItemX.SubItems(8).Text = " "
                                        objListItemX.SubItems(9).Text = " "
                                        objListItemX.SubItems(10).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(11).Text = " "
                                        Else
                                            objListItemX.SubItems(11).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(12).Text = " "
                                        objListItemX.SubItems(13).Text = " "
                                        SumPayForAliPayVal = SumPayForAliPayVal + ssXRoomVal
                                    ElseIf strPayType = "扫码支付" Then
                                        objListItemX.SubItems(7).Text = " "
                                        objListItemX.SubItems(8).Text = " "
                                        objListItemX.SubItems(9).Text = " "
                                        objListItemX.SubItems(10).Text = " "
                                        objListItemX.SubItems(11).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(12).Text = " "
                                        Else
                                            objListItemX.SubItems(12).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(13).Text = " "
                                        SumPayForSaoMaVal = SumPayForSaoMaVal + ssXRoomVal
                                    Else
                                        objListItemX.SubItems(7).Text = " "
                                        objListItemX.SubItems(8).Text = " "
                                        objListItemX.SubItems(9).Text = " "
                                        objListItemX.SubItems(10).Text = " "
                                        objListItemX.SubItems(11).Text = " "
                                        objListItemX.SubItems(12).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(13).Text = " "
                                        Else
                                            objListItemX.SubItems(13).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        SumPayForOtherVal = SumPayForOtherVal + ssXRoomVal
                                    End If
                                    objListItemX.SubItems(14).Text = " "
                                    objListItemX.SubItems(15).Text = " "
                                    objListItemX.SubItems(16).Text = " "
                                    objListItemX.SubItems(17).Text = " "
                                    objListItemX.SubItems(18).Text = " "
                                    objListItemX.SubItems(19).Text = " "
                                    objListItemX.SubItems(20).Text = " "
                                    objListItemX.SubItems(21).Text = " "
                                Else
                                    objListItemX.SubItems(7).Text = " "
                                    objListItemX.SubItems(8).Text = " "
                                    objListItemX.SubItems(9).Text = " "
                                    objListItemX.SubItems(10).Text = " "
                                    objListItemX.SubItems(11).Text = " "
                                    objListItemX.SubItems(12).Text = " "
                                    objListItemX.SubItems(13).Text = " "
                                    If strPayType = "现金" Then
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(14).Text = " "
                                        Else
                                            objListItemX.SubItems(14).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(15).Text = " "
                                        objListItemX.SubItems(16).Text = " "
                                        objListItemX.SubItems(17).Text = " "
                                        objListItemX.SubItems(18).Text = " "
                                        objListItemX.SubItems(19).Text = " "
                                        objListItemX.SubItems(20).Text = " "
                                        objListItemX.SubItems(21).Text = " "
                                        SumOutCashVal = SumOutCashVal + ssXRoomVal
                                    ElseIf strPayType = "信用卡" Then
                                        objListItemX.SubItems(14).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(15).Text = " "
                                        Else
                                            objListItemX.SubItems(15).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(16).Text = " "
                                        objListItemX.SubItems(17).Text = " "
                                        objListItemX.SubItems(18).Text = " "
                                        objListItemX.SubItems(19).Text = " "
                                        objListItemX.SubItems(20).Text = " "
                                        objListItemX.SubItems(21).Text = " "
                                        SumOutCreditVal = SumOutCreditVal + ssXRoomVal
                                    ElseIf strPayType = "会员卡" Then
                                        objListItemX.SubItems(14).Text = " "
                                        objListItemX.SubItems(15).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(16).Text = " "
                                        Else
                                            objListItemX.SubItems(16).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(17).Text = " "
                                        objListItemX.SubItems(18).Text = " "
                                        objListItemX.SubItems(19).Text = " "
                                        objListItemX.SubItems(20).Text = " "
                                        objListItemX.SubItems(21).Text = " "
                                        SumOutVipCardVal = SumOutVipCardVal + ssXRoomVal
                                    ElseIf strPayType = "挂账" Then
                                        objListItemX.SubItems(14).Text = " "
                                        objListItemX.SubItems(15).Text = " "
                                        objListItemX.SubItems(16).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(17).Text = " "
                                        Else
                                            objListItemX.SubItems(17).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(18).Text = " "
                                        objListItemX.SubItems(19).Text = " "
                                        objListItemX.SubItems(20).Text = " "
                                        objListItemX.SubItems(21).Text = " "
                                        SumOutGuaZhang = SumOutGuaZhang + ssXRoomVal
                                    ElseIf strPayType = "微信" Then
                                        objListItemX.SubItems(14).Text = " "
                                        objListItemX.SubItems(15).Text = " "
                                        objListItemX.SubItems(16).Text = " "
                                        objListItemX.SubItems(17).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(18).Text = " "
                                        Else
                                            objListItemX.SubItems(18).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(19).Text = " "
                                        objListItemX.SubItems(20).Text = " "
                                        objListItemX.SubItems(21).Text = " "
                                        SumOutWeChatVal = SumOutWeChatVal + ssXRoomVal
                                    ElseIf strPayType = "支付宝" Then
                                        objListItemX.SubItems(14).Text = " "
                                        objListItemX.SubItems(15).Text = " "
                                        objListItemX.SubItems(16).Text = " "
                                        objListItemX.SubItems(17).Text = " "
                                        objListItemX.SubItems(18).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(19).Text = " "
                                        Else
                                            objListItemX.SubItems(19).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(20).Text = " "
                                        objListItemX.SubItems(21).Text = " "
                                        SumOutAliPayVal = SumOutAliPayVal + ssXRoomVal
                                    ElseIf strPayType = "扫码支付" Then
                                        objListItemX.SubItems(14).Text = " "
                                        objListItemX.SubItems(15).Text = " "
                                        objListItemX.SubItems(16).Text = " "
                                        objListItemX.SubItems(17).Text = " "
                                        objListItemX.SubItems(18).Text = " "
                                        objListItemX.SubItems(19).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(20).Text = " "
                                        Else
                                            objListItemX.SubItems(20).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        objListItemX.SubItems(21).Text = " "
                                        SumOutSaoMaVal = SumOutSaoMaVal + ssXRoomVal
                                    Else
                                        objListItemX.SubItems(14).Text = " "
                                        objListItemX.SubItems(15).Text = " "
                                        objListItemX.SubItems(16).Text = " "
                                        objListItemX.SubItems(17).Text = " "
                                        objListItemX.SubItems(18).Text = " "
                                        objListItemX.SubItems(19).Text = " "
                                        objListItemX.SubItems(20).Text = " "
                                        If ssXRoomVal = 0.0# Then
                                            objListItemX.SubItems(21).Text = " "
                                        Else
                                            objListItemX.SubItems(21).Text = Trim(ssXRoomVal.ToString)
                                        End If
                                        SumOutOtherVal = SumOutOtherVal + ssXRoomVal
                                    End If
                                End If
                            Else
                                objListItemX.SubItems(7).Text = " "
                                objListItemX.SubItems(8).Text = " "
                                objListItemX.SubItems(9).Text = " "
                                objListItemX.SubItems(10).Text = " "
                                objListItemX.SubItems(11).Text = " "
                                objListItemX.SubItems(12).Text = " "
                                objListItemX.SubItems(13).Text = " "
                                objListItemX.SubItems(14).Text = " "
                                objListItemX.SubItems(15).Text = " "
                                objListItemX.SubItems(16).Text = " "
                                objListItemX.SubItems(17).Text = " "
                                objListItemX.SubItems(18).Text = " "
                                objListItemX.SubItems(19).Text = " "
                                objListItemX.SubItems(20).Text = " "
                                objListItemX.SubItems(21).Text = " "
                            End If
                        Else
                            ' A RID 2 row opens a new list row only when its order number differs
                            ' from the previous row's. When the same order already has a row just
                            ' above, the settlement figures below are written onto that row
                            ' instead, replacing its columns 22-29.
                            If strOrderNo <> strOrderNoX Then
                                objListItemX = New ListViewItem
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ") '10
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ") '20
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ") '27
                                objListItemX.SubItems.Add(" ")
                                objListItemX.SubItems.Add(" ")
                                objListItemX.UseItemStyleForSubItems = False
                                objListItemX.SubItems(7).BackColor = Color.WhiteSmoke
                                objListItemX.SubItems(8).BackColor = Color.WhiteSmoke
                                objListItemX.SubItems(9).BackColor = Color.WhiteSmoke
                                objListItemX.SubItems(10).BackColor = Color.WhiteSmoke
                                objListItemX.SubItems(11).BackColor = Color.WhiteSmoke
                                objListItemX.SubItems(12).BackColor = Color.WhiteSmoke
                                objListItemX.SubItems(13).BackColor = Color.WhiteSmoke
                                objListItemX.SubItems(14).BackColor = Color.Linen
                                objListItemX.SubItems(15).BackColor = Color.Linen
                                objListItemX.SubItems(16).BackColor = Color.Linen
                                objListItemX.SubItems(17).BackColor = Color.Linen
                                objListItemX.SubItems(18).BackColor = Color.Linen
                                objListItemX.SubItems(19).BackColor = Color.Linen
                                objListItemX.SubItems(20).BackColor = Color.Linen
                                objListItemX.SubItems(21).BackColor = Color.Linen
                                objListItemX.SubItems(22).BackColor = Color.Cyan
                                objListItemX.SubItems(23).BackColor = Color.Cyan
                                objListItemX.SubItems(24).BackColor = Color.Cyan
                                objListItemX.SubItems(25).BackColor = Color.Cyan
                                objListItemX.SubItems(26).BackColor = Color.Cyan

                                Me.ListView1.Items.Add(objListItemX)
                                If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
                                    objListItemX.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
                                Else
                                    objListItemX.Text = ""
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) = False Then
                                    objListItemX.SubItems(1).Text = Trim(mds.Tables(0).Rows(i).Item("Room_No"))
                                Else
                                    objListItemX.SubItems(1).Text = " "
                                End If
                                ' Unlike RID 1 rows, the name is shown as returned, without
                                ' passing through CreateGuestInformPSW.
                                If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Name")) = False Then
                                    objListItemX.SubItems(2).Text = Trim(mds.Tables(0).Rows(i).Item("Custom_Name"))
                                Else
                                    objListItemX.SubItems(2).Text = " "
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i).Item("Custom_Type")) = False Then
                                    objListItemX.SubItems(3).Text = Trim(mds.Tables(0).Rows(i).Item("Custom_Type"))
                                Else
                                    objListItemX.SubItems(3).Text = " "
                                End If
                                If IsDBNull(mds.Tables(0).Rows(i).Item("IntoDate")) = False Then
                                    datMakeTime = mds.Tables(0).Rows(i).Item("IntoDate")
                                Else
                                    datMakeTime = Now
                                End If
                                datInTime = datMakeTime
                                strReMark = Mid(datMakeTime.ToString("yyyy-MM-dd HH:mm"), 6)
                                strReMark = Replace(strReMark, "-", "/")
                                ' The third SELECT always supplies 1900-01-01 as IntoDate, so RID
                                ' 2 rows take this branch. The check-in and stay columns stay
                                ' blank and only the trade time is shown.
                                If datMakeTime = CDate("1900-01-01") Then
                                    objListItemX.SubItems(4).Text = " "
                                    objListItemX.SubItems(5).Text = " "
                                    If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                                        datMakeTime = mds.Tables(0).Rows(i).Item("TradeTime")
                                    Else
                                        datMakeTime = Now
                                    End If
                                    datTradeTime = datMakeTime
                                    strReMark = Mid(datMakeTime.ToString("yyyy-MM-dd HH:mm"), 6)
                                    strReMark = Replace(strReMark, "-", "/")
                                    objListItemX.SubItems(6).Text = strReMark
                                Else
                                    objListItemX.SubItems(4).Text = strReMark
                                    objListItemX.SubItems.Add(" ")
                                    If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
                                        datMakeTime = mds.Tables(0).Rows(i).Item("TradeTime")
                                    Else
                                        datMakeTime = Now
                                    End If
                                    datTradeTime = datMakeTime
                                    strReMark = Mid(datMakeTime.ToString("yyyy-MM-dd HH:mm"), 6)
                                    strReMark = Replace(strReMark, "-", "/")
                                    objListItemX.SubItems(6).Text = strReMark
                                    ' If the trade time itself is in 1900, the check-in column
                                    ' copies the trade-time text and the stay shows as 0.
                                    If datMakeTime.Year <> 1900 Then
                                        ' Stay days count the calendar-day boundaries between
                                        ' check-in and trade time and are raised to at least 1.
                                        ' Check-in at 22:00 with a trade at 08:00 the next morning
                                        ' gives 1, and a same-day trade gives 0, which is shown as
                                        ' 1.
                                        intSited_Days = DateDiff(DateInterval.Day, datInTime, datTradeTime)
                                        If intSited_Days < 1 Then
                                            intSited_Days = 1
                                        End If
                                        objListItemX.SubItems(5).Text = Trim(intSited_Days.ToString)
                                    Else
                                        objListItemX.SubItems(4).Text = objListItemX.SubItems(6).Text
                                        objListItemX.SubItems(5).Text = "0"
                                    End If
                                End If
                                objListItemX.SubItems(7).Text = " "
                                objListItemX.SubItems(8).Text = " "
                                objListItemX.SubItems(9).Text = " "
                                objListItemX.SubItems(10).Text = " "
                                objListItemX.SubItems(11).Text = " "
                                objListItemX.SubItems(12).Text = " "
                                objListItemX.SubItems(13).Text = " "
                                objListItemX.SubItems(14).Text = " "
                                objListItemX.SubItems(15).Text = " "
                                objListItemX.SubItems(16).Text = " "
                                objListItemX.SubItems(17).Text = " "
                                objListItemX.SubItems(18).Text = " "
                                objListItemX.SubItems(19).Text = " "
                                objListItemX.SubItems(20).Text = " "
                                objListItemX.SubItems(21).Text = " "
                            End If
                        End If
                        ' Updated for every row, RID 1 included, so a settlement row that follows
                        ' payment lines of the same order joins their last list row.
                        strOrderNoX = strOrderNo
                        ' dbXRoomVal sums the four settlement values of this row only. SRoomVal
                        ' 300, SBarVal 20, STelVal 0 and SOtherVal 5 show 300, 20, a blank and 5
                        ' in columns 22-25, and 325 in column 26. RID 1 rows carry zeros here, so
                        ' their columns 22-26 stay blank.
                        dbXRoomVal = 0.0#
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SRoomVal")) = False Then
                            ssXRoomVal = mds.Tables(0).Rows(i).Item("SRoomVal")
                            If ssXRoomVal = 0.0# Then
                                objListItemX.SubItems(22).Text = " "
                            Else
                                objListItemX.SubItems(22).Text = Trim(ssXRoomVal.ToString)
                            End If
                            dbXRoomVal = dbXRoomVal + ssXRoomVal
                            SumRoomVal = SumRoomVal + ssXRoomVal
                        Else
                            objListItemX.SubItems(22).Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SBarVal")) = False Then
                            ssXRoomVal = mds.Tables(0).Rows(i).Item("SBarVal")
                            If ssXRoomVal = 0.0# Then
                                objListItemX.SubItems(23).Text = " "
                            Else
                                objListItemX.SubItems(23).Text = Trim(ssXRoomVal.ToString)
                            End If
                            dbXRoomVal = dbXRoomVal + ssXRoomVal
                            SumBarVal = SumBarVal + ssXRoomVal
                        Else
                            objListItemX.SubItems(23).Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("STelVal")) = False Then
                            ssXRoomVal = mds.Tables(0).Rows(i).Item("STelVal")
                            If ssXRoomVal = 0.0# Then
                                objListItemX.SubItems(24).Text = " "
                            Else
                                objListItemX.SubItems(24).Text = Trim(ssXRoomVal.ToString)
                            End If
                            dbXRoomVal = dbXRoomVal + ssXRoomVal
                            SumTelVal = SumTelVal + ssXRoomVal
                        Else
                            objListItemX.SubItems(24).Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SOtherVal")) = False Then
                            ssXRoomVal = mds.Tables(0).Rows(i).Item("SOtherVal")
                            If ssXRoomVal = 0.0# Then
                                objListItemX.SubItems(25).Text = " "
                            Else
                                objListItemX.SubItems(25).Text = Trim(ssXRoomVal.ToString)
                            End If
                            dbXRoomVal = dbXRoomVal + ssXRoomVal
                            SumOtherVal = SumOtherVal + ssXRoomVal
                        Else
                            objListItemX.SubItems(25).Text = " "
                        End If
                        ' Each non-zero row total also goes into SoutTotalVal, the grand total
                        ' printed under column 26.
                        If dbXRoomVal = 0.0# Then
                            objListItemX.SubItems(26).Text = " "
                        Else
                            SoutTotalVal = SoutTotalVal + dbXRoomVal
                            objListItemX.SubItems(26).Text = Trim(dbXRoomVal.ToString)
                        End If
                        ' Room type, cashier and remarks fill the last three columns, 27-29, for
                        ' every row type. A reused row takes the settlement row's values here.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) = False Then
                            objListItemX.SubItems(27).Text = Trim(mds.Tables(0).Rows(i).Item("Room_Type"))
                        Else
                            objListItemX.SubItems(27).Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("TradeUser")) = False Then
                            objListItemX.SubItems(28).Text = Trim(mds.Tables(0).Rows(i).Item("TradeUser"))
                        Else
                            objListItemX.SubItems(28).Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
                            strReMark = Trim(mds.Tables(0).Rows(i).Item("Remarks"))
                        Else
                            strReMark = ""
                        End If
                        ' A non-empty Item_State is appended after the remark with No in front, so
                        ' remark abc and state 12 give abcNo12.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_State")) = False Then
                            strItemState = Trim(mds.Tables(0).Rows(i).Item("Item_State"))
                            If strItemState.Length > 0 Then
                                strReMark = strReMark & "No" & Trim(mds.Tables(0).Rows(i).Item("Item_State"))
                            End If
                        End If
                        objListItemX.SubItems(29).Text = strReMark
                    Next
                    ' Totals row: the order-number cell reads 合计:, then six blanks for columns
                    ' 1-6. The sums follow in the same column order as the bands above: deposits
                    ' 7-13, other payments 14-21 with 挂账 at 17, settlement 22-25 and the grand
                    ' total at 26. Blanks fill 27-29. Sums are written even when they are zero.
                    objListItemX = New ListViewItem
                    objListItemX.Text = "合计:"
                    objListItemX.SubItems.Add(" ")
                    objListItemX.SubItems.Add(" ")
                    objListItemX.SubItems.Add(" ")
                    objListItemX.SubItems.Add(" ")
                    objListItemX.SubItems.Add(" ")
                    objListItemX.SubItems.Add(" ")
                    objListItemX.SubItems.Add(Trim(SumPayForCashVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumPayForCreditVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumPayForVipCardVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumPayForWeChatVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumPayForAliPayVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumPayForSaoMaVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumPayForOtherVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumOutCashVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumOutCreditVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumOutVipCardVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumOutGuaZhang.ToString))
                    objListItemX.SubItems.Add(Trim(SumOutWeChatVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumOutAliPayVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumOutSaoMaVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumOutOtherVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumRoomVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumBarVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumTelVal.ToString))
                    objListItemX.SubItems.Add(Trim(SumOtherVal.ToString))
                    objListItemX.SubItems.Add(Trim(SoutTotalVal.ToString))
                    objListItemX.SubItems.Add(" ")
                    objListItemX.SubItems.Add(" ")
                    objListItemX.SubItems.Add(" ")
                    objListItemX.BackColor = Color.MistyRose
                    ' With UseItemStyleForSubItems True, the MistyRose back colour covers the
                    ' whole row.
                    objListItemX.UseItemStyleForSubItems = True
                    Me.ListView1.Items.Add(objListItemX)
                End If
            End If
            ' Runs only when the query returned a data set. The shared mds is emptied once its
            ' rows are in the list.
            mds.Clear()
        End If
        ' Restores the remembered selection by index alone. An index past the new end of the list
        ' selects nothing.
        If (Me.ListView1.Items.Count > ItemCount) Then
            Me.ListView1.Items.Item(ItemCount).Selected = True
        End If
        Exit Sub
errH:
        ' Unlike the other handlers, a failed refresh is reported to the user with the error text
        ' before being cleared.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reruns the report with the current dates, filters and search text. RefreshItemList reports
    ''' its own errors.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click '查询
        On Error GoTo errH
        RefreshItemList()
        Exit Sub
errH:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click '退出
        Me.Close()
    End Sub

    ''' <summary>
    ''' Opens the print-setup dialog on the live ListView1 instance. The subtitle lists the window,
    ''' cashier, customer type, search text, current user and print time. When the dialog sets
    ''' m_blnSaveConfitFlag, the layout is read back onto the same list and header clickability is
    ''' recomputed, as ReSetListViewOrder does on load. The dialog is disposed here because a form
    ''' shown with ShowDialog is not disposed when it closes.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errH
        Dim aForm As frmListViewPrintSet
        aForm = New frmListViewPrintSet
        With aForm
            .m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 收银员:" & Trim(Me.ComboBox1.Text) & ",客源类型:" & Trim(Me.ComboBox2.Text) & ", 查询内容:" & Trim(Me.TextBox1.Text) & ",打印:" & Trim(main_ParamList.m_strUserName) & ",时间:" & Now.ToString("yyyy-MM-dd HH:mm")
            .m_strReportTitle = Me.Text
            .m_objListView = Me.ListView1
            .ShowDialog()
            If .m_blnSaveConfitFlag Then
                If ReadReportConfigSub(.m_objListView) Then
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
                Else
                    .m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
                End If
            End If
            .Dispose()
        End With
        aForm = Nothing
        Exit Sub
errH:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the consumption detail of the selected row's order through ShowOrderConsume. An empty
    ''' list, no selection, the 合计 totals row and a row with an empty order number are all ignored.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click '查看单据
        On Error GoTo errH
        Dim strOrderNo As String
        Dim strRoomNoX As String
        strOrderNo = ""
        strRoomNoX = "0"
        If Me.ListView1.Items.Count = 0 Then Exit Sub
        If Me.ListView1.SelectedItems.Count = 0 Then Exit Sub
        If Trim(Me.ListView1.SelectedItems.Item(0).Text) = "合计:" Then Exit Sub
        strOrderNo = Trim(Me.ListView1.SelectedItems.Item(0).Text)
        ' The room argument comes from the row's Tag. RefreshItemList sets no Tag, so converting
        ' Nothing gives an empty string here.
        strRoomNoX = Trim(Me.ListView1.SelectedItems.Item(0).Tag)
        If strOrderNo.Length > 0 Then
            ShowOrderConsume(strOrderNo, strRoomNoX, False, False, Nothing, False)
        End If
        Exit Sub
errH:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Double-clicking a row does the same as the view button.
    ''' </summary>
    Private Sub ListView1_DoubleClick(sender As Object, e As System.EventArgs) Handles ListView1.DoubleClick
        Call Button4_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Shared by both filter boxes. After setup, picking a value moves the focus to the search box
    ''' so Enter can run the query at once. The change itself does not refresh the list.
    ''' </summary>
    Private Sub ComboBox1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged, ComboBox2.SelectedIndexChanged
        On Error GoTo errH
        If Me.m_blnIsFristRefresh Then Exit Sub
        TextBox1.Focus()
        Exit Sub
errH:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Enter in the search box takes the same path as the Query button.
    ''' </summary>
    Private Sub TextBox1_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' When main_ParamList.m_blnReportFindLongDay is False, a start earlier than
    ''' main_ParamList.m_datReportServerDay is moved to that day and keeps the chosen time of day.
    ''' Only the start picker is checked here, and the end picker is left as set.
    ''' </summary>
    Private Sub DateTime1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errH
        If (main_ParamList.m_blnReportFindLongDay = False) Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
errH:
        Err.Clear()
    End Sub
End Class
