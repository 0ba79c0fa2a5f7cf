Imports DevComponents.DotNetBar

''' <summary>
''' Form for a set of unsettled consume rows (m_strCBListNos) that belong to order m_strOrderNo. The
''' caller fills the public fields, shows the form, and reads m_blnUpdateFlag, m_strNewOrderNo and
''' m_blnOnlyReckon after it closes. Button4 settles the rows on the same order, after first
''' inserting a payment row for the open balance. Button2 copies the order header into a new
''' temporary order and passes the rows to a stored procedure under that new number.
''' </summary>
Public Class frmOrderItemReckon
    '拆分账项目到新的临时账号表
    Public m_blnUpdateFlag As Boolean
    Public m_strOrderNo As String               '要拆分到新单号的账单号
    ''' <summary>
    ''' Comma-separated numeric ListNo values. Replacing each comma with " OR ListNo=" turns "12,15"
    ''' into the SQL filter "(ListNo=12 OR ListNo=15)". SavePayForConsume appends the new payment
    ''' row's ListNo here, so the later print and settle steps include it.
    ''' </summary>
    Public m_strCBListNos As String             '要拆分的账项清单列表
    ''' <summary>
    ''' Load fills this from GetNewOrderNo only for display. Button2 overwrites it with the order
    ''' number it reads back from the database after its insert.
    ''' </summary>
    Public m_strNewOrderNo As String            '返回新账单
    ''' <summary>
    ''' Set True only by Button4, after the rows are settled and the print dialog has been shown.
    ''' </summary>
    Public m_blnOnlyReckon As Boolean = False   '设置是否仅仅结账,不打印
    ''' <summary>
    ''' The four VIP fields below are used only to pass values on to the print form in Button3.
    ''' </summary>
    Public m_strVIPSubNo As String
    Public m_strVIPSubName As String
    Public m_fltVIPValue As Double
    Public m_fltVIPIntegral As Double
    ''' <summary>
    ''' Passed to the print form as the hang account number and name.
    ''' </summary>
    Public m_strCustomNo As String              '主单单单位编号
    Public m_strCustomName As String            '主单单位名称
    ''' <summary>
    ''' Refreshed before each write. The same formatted second links an inserted row to the query
    ''' that reads it back, so it must not change between the two.
    ''' </summary>
    Private m_datServerTime As Date             '服务器时间
    Private m_fltItemSumCount As Double         '账项数量合计
    Private m_fltScoreSumVal As Double          '消费金额合计
    Private m_fltPayForSumVal As Double         '付款金额合计
    ''' <summary>
    ''' Rounded to two places as consume total minus paid total. It is the amount Button4 collects
    ''' and later compares with the live database sum.
    ''' </summary>
    Private m_fltFactPayForVal As Double        '待结金额合计
    ''' <summary>
    ''' Reset to "0" on Load and replaced by the first room row GetOrderRoomNos finds. It goes
    ''' unquoted into the payment row's BListNo, so it must stay numeric.
    ''' </summary>
    Private m_strPayForRBListNo As String       '结账账项付款对应的客房房单序号
    ''' <summary>
    ''' Starts as "主单" on Load. It is replaced by the room number that supplies m_strPayForRBListNo,
    ''' and is used as the Room_No of the payment row.
    ''' </summary>
    Private m_strPayForRoomNo As String = ""    '结账账项付款对应的客房房号
    ''' <summary>
    ''' Room numbers joined by "/", for example "101/102", and shown in LabelT6.
    ''' </summary>
    Private m_strOrderRoomNos As String = ""    '该单下所有房号列表(房号1/房号2/...)
    ''' <summary>
    ''' Built as "room(name,name),room(name)" and contains one entry only for rooms that have at
    ''' least one guest name.
    ''' </summary>
    Private m_strRoomManNames As String = ""    '账单下的各个房间的客人信息      
    Private m_strRoomPrices As String = ""      '账单下的各个房间的房价信息
    ''' <summary>
    ''' Distinct room types joined by "/". While being built, each entry is wrapped in &lt;* *&gt;
    ''' markers.
    ''' </summary>
    Private m_strRoomTypes As String = ""       '账单下的房型信息   

#Region "八、关闭窗体和控件快捷键的设置处理"
    ''' <summary>
    ''' Closes without touching m_blnUpdateFlag, so the caller sees no change.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Routes Esc, F1 and F4 to the button handlers. F1 and F4 act only while their button is
    ''' enabled, so a key press cannot re-enter an operation that has disabled its own button.
    ''' </summary>
    Private Sub frmOrderItemReckon_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any runtime error in this handler is cleared and ignored.
        On Error GoTo err_frmOrderItemReckon_KeyDown    '设置错误处理
L0:     Select Case e.KeyCode   '捕获热键
            Case Keys.Escape    '取消
                Button1_Click(sender, e)
            Case Keys.F1        '部分结账
                If Button4.Enabled = True Then
                    Button4_Click(sender, e)
                End If
            Case Keys.F4        '拆分账单
                If Button2.Enabled = True Then
                    Button2_Click(sender, e)
                End If
        End Select
        Exit Sub
err_frmOrderItemReckon_KeyDown:
        Err.Clear()
    End Sub
#End Region

#Region "二、窗体初始化处理"
    '@功能:窗体初始化处理
    '@日期:20080711
    Private Sub frmOrderItemReckon_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Order matters here. The ListNo list is normalised first, then the payment combo box and
        ' the new number are prepared, then the list and totals are loaded. GetOrderRoomNos comes
        ' last and relies on m_strPayForRBListNo having just been reset to "0".
        On Error GoTo err_frmOrderAddItem_Load '设置错误处理
L0:     LabelT1.Text = Trim(m_strOrderNo)
        LabelT2.Text = ""
        LabelT3.Text = ""
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        ' GetOrderRoomNos only picks a payment room while this is still "0", so it has to be reset
        ' before that call.
        m_strPayForRBListNo = "0"
        m_strPayForRoomNo = "主单"
        ' A leading comma would turn into a dangling " OR ListNo=" at the front of every generated
        ' filter. For example, ",12" would give "(ListNo= OR ListNo=12)".
        If Mid(m_strCBListNos, 1, 1) = "," Then m_strCBListNos = Mid(m_strCBListNos, 2)
        Call InitBasicItem()    '初始化基础项目
        m_strNewOrderNo = GetNewOrderNo()
        LabelT2.Text = Trim(m_strNewOrderNo)
        m_datServerTime = GetServerDate()
        Call RefreshConsumeList()
        '获取单号的房间列表信息
        Call GetOrderRoomNos()
        LabelT6.Text = m_strOrderRoomNos
        ' Cleared last, so a failure part way through Load still leaves the caller seeing no
        ' update.
        m_blnUpdateFlag = False
        Exit Sub
err_frmOrderAddItem_Load:
        Err.Clear()
    End Sub
    '@功能:初始化基础项目
    Private Sub InitBasicItem()
        ' Fills ComboBox1 with payment methods. An error anywhere leaves the list partly filled.
        On Error GoTo err_InitBasicItem
' The blank first entry lets the user leave the payment type unset, which Button4 accepts only
' when the balance is zero.
L0:     ComboBox1.Items.Add("")
        ' Takes payment-method items for the current chain plus those with an empty chain. It
        ' leaves out member card, on-account, company on-account, e-voucher and scan-pay, sorted
        ' by type, then order number, then name.
        sqlstr = "SELECT Item_Type,Item_Name,OrderNo FROM TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo)
        sqlstr = sqlstr & "' Or Chain_No='') AND Item_Type='付款方式' AND Item_Name<>'会员卡' AND Item_Name<>'挂账' And Item_Name<>'单位挂账' AND Item_Name<>'电子券' AND Item_Name<>'扫码支付'"
        sqlstr = sqlstr & " ORDER BY Item_Type ASC,OrderNo ASC,Item_Name ASC"
        ' mds is a shared dataset reused by every query in this form, so it is cleared before
        ' being replaced.
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                Dim Total As Integer = mds.Tables(0).Rows.Count
                Dim y As Integer
                Dim K_Name, K_Type As String
                If Total > 0 Then
                    For y = 0 To Total - 1
                        If IsDBNull(mds.Tables(0).Rows(y)("Item_Type")) = False Then
                            K_Type = Trim(mds.Tables(0).Rows(y)("Item_Type"))
                        Else
                            K_Type = ""
                        End If
                        ' A DBNull name is added as an empty entry rather than skipped.
                        If IsDBNull(mds.Tables(0).Rows(y)("Item_Name")) = False Then
                            K_Name = Trim(mds.Tables(0).Rows(y)("Item_Name"))
                        Else
                            K_Name = ""
                        End If
                        ComboBox1.Items.Add(K_Name)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Company on-account is always added last, even when the query fails. SavePayForConsume
        ' treats it specially, with a customer picker and a password check.
        ComboBox1.Items.Add("单位挂账")
        ComboBox1.Text = ""
        Exit Sub
err_InitBasicItem:
        Err.Clear()
    End Sub
    '@功能:获取单号的所有房间列表信息
    Private Sub GetOrderRoomNos()
        ' Collects the rooms, prices, types and guest names for the selected rows. It also picks
        ' the room and room-bill ListNo that the payment row will be booked against.
        On Error GoTo err_GetOrderRoomNos
L0:     m_strOrderRoomNos = ""
        m_strRoomManNames = ""
        m_strRoomPrices = ""
        m_strRoomTypes = ""
        Dim strTempManNmaeA As String
        Dim strTempManNmaeB As String
        ' This first holds the ListNo filter, for example "12 OR c.ListNo=15". After the query it
        ' is reused as scratch text for the room type and then the guest names of each row.
        Dim PayForListNos As String = m_strCBListNos.Replace(",", " OR c.ListNo=")
        ' Joins the order's rooms to the selected unsettled consume rows by room number. It is
        ' limited to orders in state 0, 1 or 3 and rooms in bill state 2 or 3. GROUP BY collapses
        ' the repeat rows a room would get once per matching consume row.
        sqlstr = "SELECT a.ListNo,a.Room_No,a.RoomPrice,a.Room_Type,a.Man_Name,a.Man_NameA,a.Man_NameB,Count(a.Room_No)AS RCount FROM TR_Order_Room_List a,TR_Order_Inform b,TR_Consume_List c"
        sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1 OR b.Order_State=3) And a.Room_No=c.Room_No And (c.ListNo=" & PayForListNos & ") And c.CheckOk<>1"
        sqlstr = sqlstr & " AND (a.Room_BillState=2 OR a.Room_BillState=3) AND b.Order_No='" & Trim(m_strOrderNo) & "' GROUP BY a.ListNo,a.Room_No,a.RoomPrice,a.Room_Type,a.Man_Name,a.Man_NameA,a.Man_NameB ORDER BY a.Room_No ASC"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim Total As Integer = mds.Tables(0).Rows.Count
                    Dim i As Integer
                    Dim strCurOrderRNo As String
                    Dim strRoomPrice As String  '当前房间的房价信息
                    For i = 0 To Total - 1
                        '获取房号列表
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_No")) Then
                            strCurOrderRNo = Trim(mds.Tables(0).Rows(i)("Room_No"))
                            ' Each room number and price is prefixed with "/". The leading slash
                            ' is removed after the loop, so "/101/102" becomes "101/102".
                            m_strOrderRoomNos = m_strOrderRoomNos & "/" & strCurOrderRNo
                            If Not IsDBNull(mds.Tables(0).Rows(i)("RoomPrice")) Then
                                strRoomPrice = mds.Tables(0).Rows(i)("RoomPrice")
                                m_strRoomPrices = m_strRoomPrices & "/" & Trim(strRoomPrice.ToString)
                            End If
                        Else
                            strCurOrderRNo = ""
                        End If
                        'ListNo
                        If m_strPayForRBListNo = "0" AndAlso strCurOrderRNo <> "主单" AndAlso Not IsDBNull(mds.Tables(0).Rows(i)("ListNo")) Then
                            m_strPayForRBListNo = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                            m_strPayForRoomNo = strCurOrderRNo
                        End If
                        '房型
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_Type")) Then
                            PayForListNos = Trim(mds.Tables(0).Rows(i)("Room_Type"))
                        Else
                            PayForListNos = ""
                        End If
                        ' The <* *> markers make the InStr test match whole entries only. With
                        ' "<*AB*>" already stored, type "A" searches for "<*A*>", finds nothing
                        ' and is still added.
                        If PayForListNos.Length > 0 AndAlso InStr(m_strRoomTypes, "<*" & PayForListNos & "*>") < 1 Then
                            m_strRoomTypes = m_strRoomTypes & "<*" & PayForListNos & "*>" & "/"
                        End If
                        ' The three name columns are joined with commas, skipping empty ones. For
                        ' example, Man_Name "x" and Man_NameB "y" give "x,y".
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_Name")) Then
                            PayForListNos = Trim(mds.Tables(0).Rows(i)("Man_Name"))
                        Else
                            PayForListNos = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_NameA")) Then
                            strTempManNmaeA = Trim(mds.Tables(0).Rows(i)("Man_NameA"))
                            If strTempManNmaeA.Length > 0 Then
                                If PayForListNos.Length > 0 Then
                                    PayForListNos = PayForListNos & "," & strTempManNmaeA
                                Else
                                    PayForListNos = strTempManNmaeA
                                End If
                            End If
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Man_NameB")) Then
                            strTempManNmaeB = Trim(mds.Tables(0).Rows(i)("Man_NameB"))
                            If strTempManNmaeB.Length > 0 Then
                                If PayForListNos.Length > 0 Then
                                    PayForListNos = PayForListNos & "," & strTempManNmaeB
                                Else
                                    PayForListNos = strTempManNmaeB
                                End If
                            End If
                        End If
                        ' A room appears here only when both its number and at least one name are
                        ' present.
                        If strCurOrderRNo.Length > 0 And PayForListNos.Length > 0 Then
                            If m_strRoomManNames.Length > 0 Then
                                m_strRoomManNames = m_strRoomManNames & "," & strCurOrderRNo & "(" & PayForListNos & ")"
                            Else
                                m_strRoomManNames = strCurOrderRNo & "(" & PayForListNos & ")"
                            End If
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' Strips the markers, then the trailing slash. For example, "<*A*>/<*B*>/" becomes "A/B/"
        ' and then "A/B".
        If m_strRoomTypes.Length > 1 Then
            m_strRoomTypes = Replace(m_strRoomTypes, "<*", "")
            m_strRoomTypes = Replace(m_strRoomTypes, "*>", "")
        End If
        If m_strRoomTypes.Length > 0 AndAlso Mid(m_strRoomTypes, m_strRoomTypes.Length, 1) = "/" Then m_strRoomTypes = Mid(m_strRoomTypes, 1, m_strRoomTypes.Length - 1)
        ' Removes the leading "/" added before the first room and the first price.
        If m_strOrderRoomNos.Length > 0 Then
            m_strOrderRoomNos = Mid(m_strOrderRoomNos, 2)
        End If
        If m_strRoomPrices.Length > 0 Then
            m_strRoomPrices = Mid(m_strRoomPrices, 2)
        End If
        Exit Sub
err_GetOrderRoomNos:
        Err.Clear()
    End Sub
#End Region

#Region "三、显示当前账单的账项信息"
    '@功能:刷新账目清单
    Private Sub RefreshConsumeList()
        ' Rebuilds ListView1 from the database and recomputes the item count, consume and paid
        ' totals, and the balance shown in the labels and kept in the members.
        On Error GoTo err_RefreshConsumeList    '设置错误处理
L0:     Dim x As DateTime
        Dim Total As Integer
        Dim ListViewItemX As System.Windows.Forms.ListViewItem
        Dim ItemSumCount As Double = 0
        Dim ScoreSumVal As Double = 0
        Dim PayForSumVal As Double = 0
        ' The members are zeroed before the query. If the ListNo list is empty, the early exit
        ' below leaves them at zero while the labels keep their old text.
        m_fltItemSumCount = ItemSumCount
        m_fltScoreSumVal = ScoreSumVal
        m_fltPayForSumVal = PayForSumVal
        m_fltFactPayForVal = 0
        '记忆当前记录
        Dim intNowSelRow As Integer = 0
        ' The selected index is remembered because the list is cleared. It is selected again at
        ' the end if that index still exists.
        If ListView1.SelectedItems.Count > 0 Then intNowSelRow = ListView1.SelectedItems(0).Index
        ListView1.Items.Clear()
        Dim strTempCBListNos As String = Trim(m_strCBListNos)
        If Mid(strTempCBListNos, 1, 1) = "," Then strTempCBListNos = Mid(strTempCBListNos, 2)
        strTempCBListNos = Replace(strTempCBListNos, ",", " OR ListNo=")
        If strTempCBListNos.Length < 1 Then Exit Sub
        sqlstr = "SELECT ListNo,TradeTime,TradeUser,Item_Name,Item_Value,PayFor_Value,PayFor_Type,Item_State,Room_No,Remarks,VIP_Flag,CheckOk,Item_Type"
        ' Filters to this order and to unsettled rows (CheckOk<>1). Listed numbers that belong to
        ' another order or are already settled simply do not appear.
        sqlstr = sqlstr & ",StrikeListNo FROM TR_Consume_List WHERE Order_No='" & m_strOrderNo & "' AND (ListNo =" & strTempCBListNos & ") And CheckOk<>1"
        ' Sorting by StrikeListNo first groups reversal rows together before time order applies.
        sqlstr = sqlstr & " ORDER BY StrikeListNo,TradeTime ASC"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                Total = mds.Tables(0).Rows.Count
                If Total > 0 Then
                    Total = Total - 1
                    Dim i As Integer
                    Dim szTempValue As Double
                    Dim strStrikeListNo As String
                    For i = 0 To Total
                        ListViewItemX = New System.Windows.Forms.ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TradeTime")) Then
                            x = mds.Tables(0).Rows(i)("TradeTime")
                            ListViewItemX.Text = x.ToString("yyyy-MM-dd HH:mm:ss")
                        Else
                            ListViewItemX.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_No")) Then
                            ListViewItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Room_No")))
                        Else
                            ListViewItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            ListViewItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))
                        Else
                            ListViewItemX.SubItems.Add(" ")
                        End If
                        ' A DBNull value is shown as a blank cell and adds nothing to the sum.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Value")) Then
                            szTempValue = mds.Tables(0).Rows(i)("Item_Value")
                            ScoreSumVal = ScoreSumVal + szTempValue
                            ListViewItemX.SubItems.Add(Trim(szTempValue.ToString))
                        Else
                            ListViewItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayFor_Value")) Then
                            szTempValue = mds.Tables(0).Rows(i)("PayFor_Value")
                            PayForSumVal = PayForSumVal + szTempValue
                            ListViewItemX.SubItems.Add(Trim(szTempValue.ToString))
                        Else
                            ListViewItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("PayFor_Type")) Then
                            ListViewItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("PayFor_Type")))
                        Else
                            ListViewItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_State")) Then
                            ListViewItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Item_State")))
                        Else
                            ListViewItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TradeUser")) Then
                            ListViewItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("TradeUser")))
                        Else
                            ListViewItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Remarks")) Then
                            ListViewItemX.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Remarks")))
                        Else
                            ListViewItemX.SubItems.Add(" ")
                        End If
                        ' The row stores its ListNo in Tag, its item type in SubItems(1).Tag and
                        ' its reversal link in SubItems(2).Tag. A missing ListNo becomes "0".
                        If Not IsDBNull(mds.Tables(0).Rows(i)("ListNo")) Then
                            ListViewItemX.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            ListViewItemX.Tag = "0"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Type")) Then
                            ListViewItemX.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i)("Item_Type"))
                        Else
                            ListViewItemX.SubItems(1).Tag = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("StrikeListNo")) = False Then
                            strStrikeListNo = Trim(mds.Tables(0).Rows(i)("StrikeListNo").ToString)
                        Else
                            strStrikeListNo = ""
                        End If
                        ListViewItemX.SubItems(2).Tag = strStrikeListNo
                        ' A StrikeListNo longer than one character marks a reversal row, which is
                        ' coloured as a whole. An empty value or a one-digit value such as "0"
                        ' counts as a normal row, and only its consume and paid cells are
                        ' highlighted.
                        If Trim(ListViewItemX.SubItems(2).Tag).Length > 1 Then    '冲销项目
                            ListViewItemX.BackColor = Color.DarkKhaki
                            ListViewItemX.UseItemStyleForSubItems = True
                        Else
                            ListViewItemX.SubItems(3).BackColor = Color.Cyan
                            ListViewItemX.SubItems(4).BackColor = Color.Cyan
                            ListViewItemX.UseItemStyleForSubItems = False
                        End If
                        ItemSumCount = ItemSumCount + 1
                        ListView1.Items.Add(ListViewItemX)
                    Next
                    ' The totals row is always the last list item. Button2 relies on this and
                    ' stops its loop one row early.
                    If ListView1.Items.Count > 0 Then
                        '显示合计
                        ListViewItemX = New System.Windows.Forms.ListViewItem
                        ListViewItemX.Text = "合计: " & Trim(ItemSumCount.ToString) & "条"
                        ListViewItemX.SubItems.Add(" ")
                        ListViewItemX.SubItems.Add(" ")
                        ListViewItemX.SubItems.Add(Trim(ScoreSumVal.ToString))
                        ListViewItemX.SubItems.Add(Trim(PayForSumVal.ToString))
                        ListViewItemX.SubItems.Add(" ")
                        ListViewItemX.SubItems.Add(" ")
                        ListViewItemX.SubItems.Add(" ")
                        ListViewItemX.SubItems.Add(" ")
                        ListViewItemX.BackColor = Color.Cyan
                        ListViewItemX.UseItemStyleForSubItems = True
                        ListView1.Items.Add(ListViewItemX)
                    End If
                End If
            End If
        End If
        m_fltItemSumCount = ItemSumCount
        m_fltScoreSumVal = ScoreSumVal
        m_fltPayForSumVal = PayForSumVal
        LabelT3.Text = Trim(ScoreSumVal.ToString)
        LabelT4.Text = Trim(PayForSumVal.ToString)
        ' The balance is consume minus paid, rounded to two places. For example, 500 consumed and
        ' 200 paid gives 300. It goes negative when payments exceed consumption.
        m_fltFactPayForVal = Math.Round(m_fltScoreSumVal - m_fltPayForSumVal, 2)
        LabelT5.Text = Trim(m_fltFactPayForVal.ToString)
        If ListView1.Items.Count > intNowSelRow Then ListView1.Items(intNowSelRow).Selected = True
        Exit Sub
err_RefreshConsumeList:
        Err.Clear()
    End Sub

    '@功能:获取当前部分结账的钱总额
    '@参数:空
    '@返回:该部分结账实际的总计金额
    Private Function GetNowSelItemSum() As Double
        ' Re-reads the same rows' sums straight from the database when the user clicks. It returns
        ' 0 when the list is empty, when no unsettled row matches (the sums come back DBNull) or
        ' when an error occurs.
        On Error GoTo err_GetNowSelItemSum
        Dim rtnValue As Double = 0
        Dim strTempCBListNos As String = Trim(m_strCBListNos)
        If Mid(strTempCBListNos, 1, 1) = "," Then strTempCBListNos = Mid(strTempCBListNos, 2)
        strTempCBListNos = Replace(strTempCBListNos, ",", " OR ListNo=")
        If strTempCBListNos.Length < 1 Then Exit Function
        sqlstr = "SELECT Sum(Item_Value)AS SumVal,Sum(PayFor_Value)AS SumPayVal FROM TR_Consume_List WHERE Order_No='" & m_strOrderNo & "' AND (ListNo =" & strTempCBListNos & ") And CheckOk<>1"
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then
                Dim dblSumVal, dblPayForVal As Double
                dblSumVal = 0
                dblPayForVal = 0
                If IsDBNull(mds.Tables(0).Rows(0)("SumVal")) = False Then dblSumVal = mds.Tables(0).Rows(0)("SumVal")
                If IsDBNull(mds.Tables(0).Rows(0)("SumPayVal")) = False Then dblPayForVal = mds.Tables(0).Rows(0)("SumPayVal")
                ' Rounded the same way as m_fltFactPayForVal, so that Button4 can compare the two
                ' with an exact equality test.
                rtnValue = Math.Round(dblSumVal - dblPayForVal, 2)
            End If
            mds.Clear()
        End If
        ' This return sits before the error label, so the normal path never runs the handler.
        Return rtnValue
err_GetNowSelItemSum:
        Err.Clear()
        Return rtnValue
    End Function
#End Region

#Region "六、拆分账单到临时账号处理"
    ''' <summary>
    ''' Splits the listed rows into a new temporary order. It inserts the header, reads the new
    ''' number back, then calls the stored procedure.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_Button2_Click '设置错误处理
        ' The button is disabled at once to block double clicks and F4 re-entry. Every exit path
        ' turns it back on except success, which closes the form.
        If Button2.Enabled = False Then Exit Sub
        Button2.Enabled = False
L0:     Dim blnSuccess As Boolean = True    '处理是否成功的标识
        Dim ListViewCount As Integer = ListView1.Items.Count
        If ListViewCount < 1 Then Button2.Enabled = True : Exit Sub
        If MsgBox("确实要拆分当前列表中的账目信息到临时账号吗？一旦拆分不能恢复！", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "部分结账——提示") <> MsgBoxResult.Yes Then
            Button2.Enabled = True : Exit Sub
        End If
        Dim K As Integer
        Dim strTempRoomNos As String = ""
        Dim strTempNewOrderNo As String = ""
        ' Stops at Count-2 so the totals row is skipped. It gathers the room numbers into a comma
        ' list using a substring test.
        For K = 0 To ListViewCount - 2
            Dim strTempRoomNo As String = Trim(ListView1.Items(K).SubItems(1).Text) '房号
            If InStr(strTempRoomNos, strTempRoomNo) < 1 Then
                If strTempRoomNos.Length > 0 Then
                    strTempRoomNos = strTempRoomNos & "," & strTempRoomNo
                Else
                    strTempRoomNos = strTempRoomNo
                End If
            End If
        Next
        ' The room list is capped at 100 characters before it is embedded in the Remarks text.
        If strTempRoomNos.Length > 100 Then strTempRoomNos = Mid(strTempRoomNos, 1, 100)
        m_datServerTime = GetServerDate()
        strTempNewOrderNo = "" '设置临时变量
        '1.插入临时账号信息
        sqlstr = "INSERT INTO TR_Order_Inform(Order_No,Chain_No,MadeTime,MadeMan,TempFlag,Order_State,SelRoomState,CheckInTime,CheckOutTime,Custom_Type,Book_Type,"
        sqlstr = sqlstr & "Custom_No,Vip_SubNo,Custom_Name,Custom_Company,Man_Count,Lady_Count,Book_LinkMan,Book_LinkTel,Remarks,ReckonTime,ReckonMan,PayForTypeTemp,"
        sqlstr = sqlstr & "ReckListNo,RoomNoTemp,PrintTimes,InvoiceFlg,PayOtherListNo,PayUpListNo) SELECT dbo.TR_GetNewOrderNo('" & Trim(main_ParamList.m_strCurrentChainNo) & "',GetDate()),"
        sqlstr = sqlstr & "Chain_No,'" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Trim(main_ParamList.m_strUserName) & "',1 AS TempFlag,1 AS Order_State,2 AS SelRoomState,'"
        sqlstr = sqlstr & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss") & "','" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss") & "',Custom_Type,Book_Type,Custom_No,Vip_SubNo,Custom_Name,Custom_Company,"
        sqlstr = sqlstr & "Man_Count,Lady_Count,Book_LinkMan,Book_LinkTel,'账单:" & Trim(m_strOrderNo) & "部分账项结账,房号:" & strTempRoomNos & "' AS Remarks,ReckonTime,'" & m_strOrderNo & "' AS ReckonMan,'',0,'',0,0,0,0 FROM TR_Order_Inform WHERE Order_No='" & Trim(m_strOrderNo) & "'"
        If RunCommSql(sqlstr, True, False, False) = True Then
            ' The insert returns no key, so the new row is found again by matching those three
            ' timestamps and ReckonMan. This is why m_datServerTime must not change in between.
            sqlstr = "SELECT Order_No FROM TR_Order_Inform WHERE MadeTime='" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND CheckInTime='" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
            sqlstr = sqlstr & "' AND CheckOutTime='" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND ReckonMan='" & Trim(m_strOrderNo) & "'"
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False) '取得临时账号的Order_No
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("Order_No")) = False Then
                            strTempNewOrderNo = Trim(mds.Tables(0).Rows(0)("Order_No"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' A number shorter than 10 characters, including the empty default, is treated as a
        ' failure to create the order. In that case nothing else is written.
        If strTempNewOrderNo.Length < 10 Then
            Button2.Enabled = True
            Exit Sub        '临时账号生成失败
        End If
        Dim strTempCBListNos As String = Trim(m_strCBListNos)
        If Mid(strTempCBListNos, 1, 1) = "," Then strTempCBListNos = Mid(strTempCBListNos, 2)
        m_strNewOrderNo = strTempNewOrderNo
        '2.分解消费账单到新账号处理
        sqlstr = "EXECUTE TR_OrderItemReckon '" & strTempNewOrderNo & "','" & strTempCBListNos & "'"
        blnSuccess = RunCommSql(sqlstr, True, False, False)
        If blnSuccess = True Then
            WriteUsedInform("部分账结账:由单号" & m_strOrderNo & ",拆分到临时账单" & strTempNewOrderNo & "中")
            '3.返回新单号给主窗口
            m_blnUpdateFlag = True
            Me.Close()
        Else
            Button2.Enabled = True
            Exit Sub
        End If
        Exit Sub
err_Button2_Click:
        Button2.Enabled = True
        Err.Clear()
    End Sub
    '打印账单
    Private Sub Button3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_Button3_Click '设置错误处理
L0:     Dim objObj As New frmConsumePrint
        objObj.m_strOrderNo = Trim(m_strOrderNo)
        objObj.m_strBListNo = "0"
        objObj.m_blnNoAllItemFlag = True
        objObj.m_strNoAllCListNo = Trim(m_strCBListNos)
        objObj.m_strHangNo = Trim(m_strCustomNo)
        objObj.m_strHangName = Trim(m_strCustomName)
        objObj.m_strVIPSubNo = Trim(m_strVIPSubNo)
        objObj.m_strVIPSubName = Trim(m_strVIPSubName)
        objObj.m_fltVIPValue = m_fltVIPValue
        objObj.m_fltVIPIntegral = m_fltVIPIntegral
        objObj.m_blnShowHadReckonFlag = True
        objObj.ShowDialog()
        objObj.Dispose()
        objObj = Nothing
        Exit Sub
err_Button3_Click:
        Err.Clear()
    End Sub
    '部分结账
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_Button4_Click '设置错误处理
        If Button4.Enabled = False Then Exit Sub
        Button4.Enabled = False
L0:     Dim blnSuccess As Boolean = True    '处理是否成功的标识
        Dim ListViewCount As Integer = ListView1.Items.Count
        If ListViewCount < 1 Then Button4.Enabled = True : Exit Sub
        Dim strPayForType As String = Trim(ComboBox1.Text)
        '检测
        If m_fltFactPayForVal <> 0 AndAlso strPayForType.Length < 1 Then
            ShowTostMessage(Me, "请选择收款方式！", 1000, True)
            Button4.Enabled = True
            ComboBox1.Focus() : Exit Sub
        End If
        If MsgBox("确定要部分结账如下账目吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "部分结账——提示") <> MsgBoxResult.Yes Then
            Button4.Enabled = True
            Exit Sub
        End If
        ' Stops if another user changed the rows after the list was loaded. For example, if 300 is
        ' displayed but the database now gives 250 because a row was settled elsewhere, the
        ' settlement is refused.
        Dim dblNowSelCostVal As Double = GetNowSelItemSum()
        If m_fltFactPayForVal <> dblNowSelCostVal Then
            MsgBox("当前部分结账的项目中有账目已结或删除，请重新关闭账务处理界面，再操作部分结账！", MsgBoxStyle.Exclamation, "提示")
            Button4.Enabled = True
            Exit Sub
        End If
        ' Taken once, so the payment row's TradeTime and the MBillNo below come from the same
        ' second.
        m_datServerTime = GetServerDate()
        '在操作结账前用户可以设置收款方式
        If SavePayForConsume(strPayForType, m_fltFactPayForVal) = True Then
            Dim strTempCBListNos As String = Trim(m_strCBListNos)
            If Mid(strTempCBListNos, 1, 1) = "," Then strTempCBListNos = Mid(strTempCBListNos, 2)
            strTempCBListNos = Replace(strTempCBListNos, ",", " OR ListNo=")
            If strTempCBListNos.Length < 1 Then Exit Sub        '付款方式,结账修改项目处理
            Dim strMBillNo As String    '总账做为结账凭据号
            ' The settlement voucher number is the server time with its separators removed.
            ' "yyyy-MM-dd HH:mm:ss" becomes the 14 digits yyyyMMddHHmmss.
            strMBillNo = m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
            strMBillNo = strMBillNo.Replace("-", "")
            strMBillNo = strMBillNo.Replace(" ", "")
            strMBillNo = strMBillNo.Replace(":", "")
            sqlstr = "UPDATE TR_Consume_List SET Item_State='已结',CheckOk=1,MBillNo='" & strMBillNo & "' WHERE (ListNo=" & strTempCBListNos & ")"
            blnSuccess = RunCommSql(sqlstr, True, False, False)
            If blnSuccess = True Then
                WriteUsedInform("部分账结账:消费金额:" & Trim(LabelT3.Text) & ",付款金额:" & Trim(LabelT4.Text) & ",本次收款:" & Trim(LabelT5.Text) & ",收款方式:" & strPayForType)
            Else
                Button4.Enabled = True
                Exit Sub
            End If
        Else
            Button4.Enabled = True
            Exit Sub
        End If
        '打印
        Button3_Click(sender, e)
        m_blnOnlyReckon = True
        m_blnUpdateFlag = True
        Me.Close()
        Exit Sub
err_Button4_Click:
        Button4.Enabled = True
        Err.Clear()
    End Sub
    '返回 True 为处理成功,否则失败
    Private Function SavePayForConsume(ByVal p_strPayForType As String, ByVal p_fltPayForVal As Double) As Boolean
        On Error GoTo err_SavePayForConsume
        Dim rtnValue As Boolean = False
        ' A zero amount inserts nothing and returns True, so Button4 goes on to settle a balanced
        ' set of rows.
        If p_fltPayForVal = 0 Then Return True '如果付款金额=0不相等,则直接返回
        Dim blnCanIncome As Boolean = False     '可以入账的标识
        Dim strCInSqlstr As String = ""         '单位挂账账目插入处理语句
        Dim strPayForType As String = p_strPayForType
        Dim strTempRoomNo As String = "部分结账"
        ' The company on-account path checks that the amount is positive, lets the user pick a
        ' customer, then runs the password form. It continues only if that form sets its update
        ' flag.
        If strPayForType = "单位挂账" Then    '单位挂账的话，要输入密码才能入账处理
            Dim dblHangVal As Double
            Dim blnChoiceOk As Boolean = False  '设置弹出选择对话框返回的处理标识
            Dim strCustomNo, strCustomName, strListNo As String
            strCustomNo = "" '单位编码
            strCustomName = ""  '单位挂账的名称
            strListNo = "" '单位的CustomMX的ListNo
            '检测该单位当前的挂账额度
            If p_fltPayForVal > 0 Then
                dblHangVal = p_fltPayForVal
            Else
                MsgBox("挂账金额必须大于0才可以继续！", MsgBoxStyle.Exclamation, "提示")
                Return rtnValue
            End If
            Dim objSels As New frmCustomSelList
            objSels.m_strDefText = ""
            objSels.ShowDialog()
            If objSels.m_blnUpdateFlag = True Then
                strCustomNo = Trim(objSels.m_strSelCustomNo)
                strListNo = Trim(objSels.m_strSelListNo)
                strCustomName = Trim(objSels.m_strSelCustomName)
                '输入密码处理
                Dim objObj As New frmCustomPswdCheck
                objObj.m_blnIsCheckInFlag = False
                objObj.m_fltDoWithValue = dblHangVal    '挂账金额
                ' The picker's credit data is handed to the password form, which receives the
                ' amount, the limit and the totals already charged.
                objObj.m_blnSelCanHangFlag = objSels.m_blnSelCanHangFlag    '是否允许挂账
                objObj.m_fltSelLimitValue = objSels.m_fltSelLimitValue     '取得的挂账总金额
                objObj.m_fltSelSumHangVal = objSels.m_fltSelSumHangVal     '已经挂账总金额
                objObj.m_fltSelSumScoreVal = objSels.m_fltSelSumScoreVal    '已经积分总额
                objObj.m_strSelCustomNo = objSels.m_strSelCustomNo          '当前单位编号
                objObj.m_strSelCustomName = objSels.m_strSelCustomName      '当前单位名称
                objObj.m_strSelCustomPswd = objSels.m_strSelCustomPswd        '挂账密码
                objObj.m_strSelCustomType = objSels.m_strSelCustomType        '单位类别
                objObj.m_strSelRemarks = objSels.m_strSelRemarks          '备注说明信息
                objObj.ShowDialog()
                If objObj.m_blnUpdateFlag = True Then blnChoiceOk = True    '当前密码检测成功
                objObj.Dispose()
                objObj = Nothing
            End If
            objSels.Dispose()
            objSels = Nothing
            If blnChoiceOk = False Then Return rtnValue '未成功则直接返回
            ' Posting needs a customer number and a ListNo other than "0". Without them,
            ' blnCanIncome stays False and the function returns False without a message.
            If strCustomNo.Length > 0 And strListNo.Length > 0 And strListNo <> "0" Then   '挂账
                ' The payment row records the type "挂账" rather than the combo text "单位挂账".
                strPayForType = "挂账"
                '生成挂账的SQL语句,在付款方式入账时一起处理
                strCInSqlstr = "EXECUTE TR_SaveHangPayFor '" & Trim(main_ParamList.m_strCurrentChainNo) & "','" & Trim(m_strOrderNo) & "',**+**," & Trim(dblHangVal.ToString)
                strCInSqlstr = strCInSqlstr & ",'" & Trim(main_ParamList.m_strUserName) & "'," & strListNo & ",'" & strTempRoomNo & "','" & m_strPayForRoomNo & "'"
                blnCanIncome = True
            End If
        Else
            blnCanIncome = True     '可以入账的标识
        End If
        If blnCanIncome = False Then Return rtnValue
        '生成付款入账项目 PayFor_Value
        sqlstr = "INSERT INTO TR_Consume_List(Order_No,BListNo,OrigBListNo,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Spell,"
        sqlstr = sqlstr & "Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,"
        sqlstr = sqlstr & "Credit_Flag,StrikeListNo,HavePrintTimes,Stock_Flag,VIP_Flag,CheckOk,PayOtherListNo,PayUpListNo,VBListNo,MBillNo,RoomBar,SBillNo) VALUES('" & Trim(m_strOrderNo)
        sqlstr = sqlstr & "'," & m_strPayForRBListNo & "," & m_strPayForRBListNo & ",'" & Trim(m_strPayForRoomNo) & "','" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss")
        sqlstr = sqlstr & "','" & Trim(main_ParamList.m_strUserName) & "','X0001','预付款','YFK'"
        sqlstr = sqlstr & ",'系统','份',0,1,0,'已结','" & strPayForType & "'," & Trim(p_fltPayForVal.ToString) & ",'" & strTempRoomNo & "'"
        sqlstr = sqlstr & ",0,0,0,0,0,1,0,0,0,'',0,'')"
        If RunCommSql(sqlstr, True, False, False) = True Then
            rtnValue = True
            ShowTostMessage(Me, "保存付款押金成功！", 1500, True)
        Else
            MsgBox("预付款入账保存失败！", MsgBoxStyle.Information, "提示")
        End If
        If rtnValue = True Then
            Dim strListNos As String = "" '取得本次当前操作受影响到的最后一个ListNO列表
            ' The new row's ListNo is recovered by taking the MAX over rows that match every value
            ' just written, including the shared TradeTime second.
            sqlstr = "SELECT MAX(ListNo)AS MaxListNo FROM TR_Consume_List WHERE Order_No='" & Trim(m_strOrderNo) & "' AND BListNo=" & m_strPayForRBListNo
            sqlstr = sqlstr & " AND Room_No='" & m_strPayForRoomNo & "' AND TradeTime='" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeUser='"
            sqlstr = sqlstr & Trim(main_ParamList.m_strUserName) & "' AND Item_No='X0001' AND Item_Name='预付款'"
            sqlstr = sqlstr & " And PayFor_Type='" & strPayForType & "' AND PayFor_Value=" & Trim(p_fltPayForVal.ToString)
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("MaxListNo")) = False Then strListNos = Trim(mds.Tables(0).Rows(0)("MaxListNo").ToString)
                    End If
                End If
                mds.Clear()
            End If
            ' If the first read finds nothing, it waits 100 ms and tries the same query once more.
            If strListNos.Length < 1 Then
                System.Threading.Thread.Sleep(100)
                sqlstr = "SELECT MAX(ListNo)AS MaxListNo FROM TR_Consume_List WHERE Order_No='" & Trim(m_strOrderNo) & "' AND BListNo=" & m_strPayForRBListNo
                sqlstr = sqlstr & " AND Room_No='" & m_strPayForRoomNo & "' AND TradeTime='" & m_datServerTime.ToString("yyyy-MM-dd HH:mm:ss") & "' AND TradeUser='"
                sqlstr = sqlstr & Trim(main_ParamList.m_strUserName) & "' AND Item_No='X0001' AND Item_Name='预付款'"
                sqlstr = sqlstr & " And PayFor_Type='" & strPayForType & "' AND PayFor_Value=" & Trim(p_fltPayForVal.ToString)
                If Not (mds Is Nothing) Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not (mds Is Nothing) Then
                    If mds.Tables.Count > 0 Then
                        If mds.Tables(0).Rows.Count > 0 Then
                            If IsDBNull(mds.Tables(0).Rows(0)("MaxListNo")) = False Then strListNos = Trim(mds.Tables(0).Rows(0)("MaxListNo").ToString)
                        End If
                    End If
                    mds.Clear()
                End If
            End If
            ' Only a ListNo that was actually found is appended, so the print and the settle
            ' UPDATE include the payment row.
            If strListNos.Length > 0 Then m_strCBListNos = m_strCBListNos & "," & strListNos
            WriteUsedInform("客房付款入账:单号" & m_strOrderNo & ",房号:" & strTempRoomNo)
            ' The hang statement is built only in the company on-account path. The length test
            ' separates it from the empty default.
            If strCInSqlstr.Length > 10 Then
                strCInSqlstr = strCInSqlstr.Replace("**+**", strListNos)
                ' A failed hang post is retried once after three seconds. If it still fails, the
                ' user is told to enter it by hand. The function still returns True because the
                ' payment row exists.
                If RunCommSql(strCInSqlstr, True, False, False) = False Then
                    ShowTostMessage(Me, "网络卡顿,请稍后...", 500, True)
                    System.Threading.Thread.Sleep(3000)
                    If RunCommSql(strCInSqlstr, True, False, False) = False Then
                        MsgBox("挂账入账保存失败,请手工补录挂账！", MsgBoxStyle.Exclamation, "提示")
                    End If
                End If
            End If
            Return True
        End If
        Return rtnValue
err_SavePayForConsume:
        Err.Clear()
        Return rtnValue
    End Function
#End Region

End Class
