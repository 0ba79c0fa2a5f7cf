''' <summary>
''' Lets the user add an invoice record against an order, or against one room line of it, or view
''' and edit an existing invoice record. The caller sets the public fields, and Load normalises them
''' before InitControl fills the screen. For a new record, InitControl reads the order or room
''' header and prefills the uninvoiced balance; for an existing one, it loads the saved record by
''' list number. The three amount boxes feed each other through TextChanged handlers: the sum and
''' actual amounts give the extra amount, and that gives the tax value. Saving inserts or updates
''' one TR_RoomInvoice_List row, and a new record also updates the order's invoice state.
''' </summary>
Public Class frmInvoiceEdit

    Public m_blnIsNewFlag As Boolean                            '新增标志,兼顾账单开票改为true
    ''' <summary>
    ''' "0" or blank selects no saved record; Load turns blank into "0" because CLng is later
    ''' applied to this text when building SQL.
    ''' </summary>
    Public m_strListNo As String                                '序列号,0为新增
    ''' <summary>
    ''' Reset to False on load and set True only after SaveInvoiceInform succeeds, so it tells
    ''' whether this form saved anything.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean                           '修改标志 
    Public m_strOrderNo As String                               '订单号 
    ''' <summary>
    ''' "0" means the whole order; any other value is the room-line ListNo that narrows the header
    ''' query and the balance sums.
    ''' </summary>
    Public m_strBListNo As String                               '内部序号 
    Public m_blnCanShowOrder As Boolean                         '允许账务资料 


    '内部变量
    Dim m_datServerTime As Date             '服务器时间
    ''' <summary>
    ''' Filled only on the new-record path. The insert writes the name and times from these fields,
    ''' while the room number comes from LabelT4.
    ''' </summary>
    Dim m_strSelRoomNo As String            '主单房号
    Dim m_strSelManName As String           '主单宾客姓名
    ''' <summary>
    ''' Starts at the 1900-01-01 sentinel; labels skip any date whose year is 1900, so an unknown
    ''' time shows blank.
    ''' </summary>
    Dim m_datCheckInTime As Date            '主单入住时间
    Dim m_datCheckOutTime As Date           '主单离店时间
    ''' <summary>
    ''' Stays True while InitControl fills the boxes, so the TextChanged handlers do not
    ''' recalculate. Load clears it afterwards, and from then on edits recalculate.
    ''' </summary>
    Dim m_blnIsFristRef As Boolean = True   '第一次刷新标志


    Private Sub frmInvoiceEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Any error in this handler is cleared and ignored, as in most handlers here.
        On Error GoTo err_Renamed

        If e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            ' F1 follows the same rule as the button. When the permission check disabled Button1,
            ' the shortcut does nothing.
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If

        Exit Sub

err_Renamed:
        Err.Clear()
    End Sub


    Private Sub frmInvoiceEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Both numbers must be numeric before InitControl runs, because it passes them to CLng
        ' while building SQL.
        If Trim(m_strListNo) = "" Then m_strListNo = "0"
        If Trim(m_strBListNo) = "" Then m_strBListNo = "0"
        m_datServerTime = GetServerDate()

        ' InitControl runs while m_blnIsFristRef is still True, so its writes to TextBoxX3 and
        ' TextBoxX4 do not set off the amount calculations.
        Call InitControl()
        If m_blnCanShowOrder Then
            Button3.Visible = True
        Else
            Button3.Visible = False
        End If

        m_blnIsFristRef = False
        m_blnUpdateFlag = False
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrExit
        Dim blnIsInvoice As Boolean

        ' The new-record flag is captured before saving. Only a new record causes
        ' SetOrderInvoiceState to run for the order after a successful save.
        blnIsInvoice = m_blnIsNewFlag

        ' The form closes only when the save returns True. After a validation failure or a failed
        ' command it stays open with the focus on the bad field.
        If SaveInvoiceInform() = True Then
            m_blnUpdateFlag = True
            If blnIsInvoice = True Then
                Call SetOrderInvoiceState(m_strOrderNo)
            End If

            Me.Close()
        End If

        Exit Sub

ErrExit:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Fills every control in one of two modes. When m_blnIsNewFlag is set it prefills from the
    ''' order and exits early. Otherwise it shows the record whose ListNo is m_strListNo. Any error
    ''' leaves the controls half filled and is cleared.
    ''' </summary>
    Private Sub InitControl()
        On Error GoTo ErrExit

        TextBoxX1.Text = ""
        TextBoxX2.Text = ""
        TextBoxX3.Text = ""
        TextBoxX4.Text = ""
        TextBoxX5.Text = ""
        ' The tax rate box starts from the global rate on both paths. An existing record later
        ' overwrites it with its saved Inv_Rate.
        TextBoxX6.Text = Trim(main_ParamList.m_fltInvoiceRate.ToString)
        TextBoxX7.Text = ""
        TextBoxX8.Text = ""
        TextBoxX9.Text = ""

        LabelT1.Text = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
        LabelT2.Text = Trim(main_ParamList.m_strUserName)
        LabelT3.Text = Trim(m_strOrderNo)
        LabelT4.Text = ""
        LabelT5.Text = ""
        LabelT6.Text = ""
        LabelT7.Text = ""

        Dim blnIsOrderState As Integer
        Dim strCusCompany As String

        blnIsOrderState = 0
        strCusCompany = ""
        m_strSelRoomNo = ""
        m_strSelManName = ""
        ' Seeds the sentinel for both times, so a missing or null column still fails the year-1900
        ' label checks.
        m_datCheckInTime = CDate("1900-01-01")
        m_datCheckOutTime = m_datCheckInTime

        '按钮访问控制=============================================================================
        If m_blnIsNewFlag = True Then
            Button1.Enabled = True                      '账单开票都可开票
        Else
            If GetUserLimits("men_bar497") = True Then       '订单操作->操作开票
                Button1.Enabled = True
            Else
                Button1.Enabled = False
            End If
        End If


        '本次开票,全枉上次开票的,以及已经开掉的所有消费
        If m_blnIsNewFlag = True Then
            '显示单据资料======================================================================================================================
            If m_strBListNo = "0" Then
                ' Order-level query: it reads only the order header and returns a fixed room
                ' label, literal 1900 dates and Room_BillState 1. The dates therefore stay at the
                ' sentinel, and the room-state test below never fires.
                sqlstr = "SELECT '主单' AS Room_No,'' AS Man_Name,'1900-01-01' AS SelectRoomTime,'1900-01-01' AS Cancel_Date,Custom_Name,Custom_Company,1 AS Room_BillState,Order_State" & _
                         " FROM TR_Order_Inform WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
            Else
                ' Room-line query: it joins the room row (ListNo = m_strBListNo) to its order
                ' header and gives the real room number, guest, check-in and cancel times.
                sqlstr = "SELECT a.Room_No,a.Man_Name,a.SelectRoomTime,a.Cancel_Date,b.Custom_Name,b.Custom_Company,a.Room_BillState,b.Order_State" & _
                         " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND a.Order_No='" & _
                         Replace(Trim(m_strOrderNo), "'", "''") & "' AND a.ListNo=" & CLng(m_strBListNo).ToString
            End If


            ' mds is a shared data set that this form reuses for each query. It is cleared before
            ' each reload and again after reading.
            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)

            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then

                        If Not IsDBNull(mds.Tables(0).Rows(0)("Room_No")) Then m_strSelRoomNo = Trim(mds.Tables(0).Rows(0)("Room_No"))
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Name")) Then m_strSelManName = Trim(mds.Tables(0).Rows(0)("Man_Name"))
                        If Not IsDBNull(mds.Tables(0).Rows(0)("SelectRoomTime")) Then m_datCheckInTime = mds.Tables(0).Rows(0)("SelectRoomTime")
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Cancel_Date")) Then m_datCheckOutTime = mds.Tables(0).Rows(0)("Cancel_Date")
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Custom_Company")) Then strCusCompany = Trim(mds.Tables(0).Rows(0)("Custom_Company"))
                        ' The invoice title falls back in order: company, then customer name, then
                        ' guest name. The first non-empty value wins.
                        If strCusCompany.Length = 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0)("Custom_Name")) Then strCusCompany = Trim(mds.Tables(0).Rows(0)("Custom_Name"))
                        End If
                        If strCusCompany.Length = 0 Then
                            If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Name")) Then strCusCompany = Trim(mds.Tables(0).Rows(0)("Man_Name"))
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Order_State")) Then
                            ' The two state checks run in sequence, and the room check comes
                            ' second. With Order_State 3 and Room_BillState 3 the result is 1, and
                            ' Option2 is selected, not Option3.
                            If mds.Tables(0).Rows(0)("Order_State") = 3 Then blnIsOrderState = 2
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0)("Room_BillState")) Then
                            If mds.Tables(0).Rows(0)("Room_BillState") = 3 Then blnIsOrderState = 1
                        End If

                        LabelT4.Text = Trim(m_strSelRoomNo)
                        LabelT5.Text = Trim(m_strSelManName)
                        If m_datCheckInTime.Year <> 1900 Then LabelT6.Text = m_datCheckInTime.ToString("yyyy-MM-dd HH:mm")
                        If m_datCheckOutTime.Year <> 1900 Then LabelT7.Text = m_datCheckOutTime.ToString("yyyy-MM-dd HH:mm")

                        TextBoxX1.Text = Trim(strCusCompany)
                        ' The same 2/1/0 to Option3/Option2/Option1 mapping is used when an
                        ' Inv_Type is loaded and when intInvType is derived on save.
                        If blnIsOrderState = 2 Then
                            Option3.Checked = True
                        ElseIf blnIsOrderState = 1 Then
                            Option2.Checked = True
                        Else
                            Option1.Checked = True
                        End If
                    End If
                End If

                mds.Clear()
            End If


            '显示未开票金额======================================================================================================================
            '获取订单消费总额======================================================================================================================
            Dim fltsumInvoice As Double = 0      '已经开票的总额
            Dim fltsumItemValue As Double = 0    '消费总额

            ' The sums cover the whole order when no room line is chosen or when state 2 was set.
            ' Otherwise both consumption and past invoices are filtered by BListNo.
            If m_strBListNo = "0" Or blnIsOrderState = 2 Then
                ' Each branch of the UNION supplies one of the two totals and a zero for the
                ' other. The outer SUM then folds the two rows into a single row.
                sqlstr = "SELECT SUM(SumValue)AS SumValue,SUM(SumInvo)AS SumInvo FROM (SELECT SUM(Item_Value)AS SumValue,0 AS SumInvo FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'" & _
                         " UNION SELECT 0 AS SumValue,SUM(Inv_SumVal)AS SumInvo FROM TR_RoomInvoice_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "') t"
            Else
                sqlstr = "SELECT SUM(SumValue)AS SumValue,SUM(SumInvo)AS SumInvo FROM (SELECT SUM(Item_Value)AS SumValue,0 AS SumInvo FROM TR_Consume_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND BListNo=" & CLng(m_strBListNo).ToString & _
                         " UNION SELECT 0 AS SumValue,SUM(Inv_SumVal)AS SumInvo FROM TR_RoomInvoice_List WHERE OrderNo='" & Replace(Trim(m_strOrderNo), "'", "''") & "' AND BListNo=" & CLng(m_strBListNo).ToString & " AND Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "') t"
            End If

            If mds IsNot Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)

            If mds IsNot Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0)("SumValue")) Then fltsumItemValue = mds.Tables(0).Rows(0)("SumValue")
                        If Not IsDBNull(mds.Tables(0).Rows(0)("SumInvo")) Then fltsumInvoice = mds.Tables(0).Rows(0)("SumInvo")
                    End If
                End If

                mds.Clear()
            End If


            '计算未开票的金额
            TextBoxX9.Text = "消费总额:" & Trim(fltsumItemValue.ToString) & ", 已开票金额:" & Trim(fltsumInvoice.ToString)
            ' Uninvoiced balance, e.g. consumption 1200.5 with 800 already invoiced gives 400.5.
            ' Zero or negative leaves TextBoxX3 blank.
            fltsumItemValue = Math.Round(fltsumItemValue - fltsumInvoice, 2)
            If fltsumItemValue > 0 Then
                TextBoxX3.Text = Trim(fltsumItemValue.ToString)
            End If

            ' The actual amount starts equal to the balance. Because m_blnIsFristRef is still
            ' True, the extra and tax boxes stay blank until the user edits an amount.
            TextBoxX4.Text = TextBoxX3.Text

            ' Returns here so that the history branch below runs only when editing an existing
            ' record.
            Exit Sub
        End If

        '显示历史开票资料======================================================================================================================

        Dim datCurr_Date As Date
        Dim fltDoubleValue As Double

        ' Loads one saved invoice by its ListNo. Every shown field, including the header labels,
        ' is taken from that row rather than from the order.
        sqlstr = "SELECT * FROM TR_RoomInvoice_List WHERE ListNo=" & CLng(m_strListNo).ToString

        If mds IsNot Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    '单据信息
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) Then
                        datCurr_Date = mds.Tables(0).Rows(0)("TradeTime")
                        LabelT1.Text = datCurr_Date.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) Then LabelT2.Text = Trim(mds.Tables(0).Rows(0)("TradeMan"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("OrderNo")) Then LabelT3.Text = Trim(mds.Tables(0).Rows(0)("OrderNo"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RoomNo")) Then LabelT4.Text = Trim(mds.Tables(0).Rows(0)("RoomNo"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ManName")) Then LabelT5.Text = Trim(mds.Tables(0).Rows(0)("ManName"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CheckInTime")) Then
                        datCurr_Date = mds.Tables(0).Rows(0)("CheckInTime")
                        LabelT6.Text = datCurr_Date.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("CheckOutTime")) Then
                        datCurr_Date = mds.Tables(0).Rows(0)("CheckOutTime")
                        LabelT7.Text = datCurr_Date.ToString("yyyy-MM-dd HH:mm")
                    End If


                    'Inv_Type	smallint,
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Inv_Type")) Then
                        ' Inv_Type 2 selects Option3 and 1 selects Option2. Any other non-null
                        ' value selects Option1.
                        If mds.Tables(0).Rows(0)("Inv_Type") = 2 Then
                            Option3.Checked = True
                        ElseIf mds.Tables(0).Rows(0)("Inv_Type") = 1 Then
                            Option2.Checked = True
                        Else
                            Option1.Checked = True
                        End If
                    End If
                    'Inv_Name	nvarchar(100),
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Inv_Name")) Then
                        TextBoxX1.Text = Trim(mds.Tables(0).Rows(0)("Inv_Name"))
                    End If
                    'Inv_No	varchar(20),
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Inv_No")) Then
                        TextBoxX2.Text = Trim(mds.Tables(0).Rows(0)("Inv_No"))
                    End If
                    'Inv_SumVal	decimal(18, 2),
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Inv_SumVal")) Then
                        fltDoubleValue = mds.Tables(0).Rows(0)("Inv_SumVal")
                        TextBoxX3.Text = Trim(fltDoubleValue.ToString)
                    End If
                    'Inv_FactVal	decimal(18, 2),
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Inv_FactVal")) Then
                        fltDoubleValue = mds.Tables(0).Rows(0)("Inv_FactVal")
                        TextBoxX4.Text = Trim(fltDoubleValue.ToString)
                    End If
                    'Inv_AddVal	decimal(18, 2),
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Inv_AddVal")) Then
                        fltDoubleValue = mds.Tables(0).Rows(0)("Inv_AddVal")
                        TextBoxX5.Text = Trim(fltDoubleValue.ToString)
                    End If
                    'Inv_Rate	decimal(18, 2),
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Inv_Rate")) Then
                        fltDoubleValue = mds.Tables(0).Rows(0)("Inv_Rate")
                        TextBoxX6.Text = Trim(fltDoubleValue.ToString)
                    End If
                    'Inv_RateVal	decimal(18, 2),
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Inv_RateVal")) Then
                        fltDoubleValue = mds.Tables(0).Rows(0)("Inv_RateVal")
                        TextBoxX7.Text = Trim(fltDoubleValue.ToString)
                    End If
                    'Remarks	nvarchar(500),
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then
                        TextBoxX8.Text = Trim(mds.Tables(0).Rows(0)("Remarks"))
                    End If

                End If
            End If

            mds.Clear()
        End If

        Exit Sub

ErrExit:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Checks the input and writes one row, returning True only when RunCommSql reports success.
    ''' Every early exit and every error path leaves the result at False.
    ''' </summary>
    Private Function SaveInvoiceInform() As Boolean
        On Error GoTo ErrExit

        Dim fltSumVal As Double
        Dim fltFactVal As Double
        Dim fltAddVal As Double
        Dim fltRate As Double
        Dim fltRateVal As Double
        Dim intInvType As Integer

        SaveInvoiceInform = False

        ' The title and the invoice number are required. The first empty one shows a two-second
        ' message and takes the focus.
        If Trim(TextBoxX1.Text).Length = 0 Then
            ShowTostMessage(Me, "开票单位不能为空！", 2000, True)
            TextBoxX1.Focus()
            Exit Function
        End If

        If Trim(TextBoxX2.Text).Length = 0 Then
            ShowTostMessage(Me, "发票号码不能为空！", 2000, True)
            TextBoxX2.Focus()
            Exit Function
        End If


        If Option3.Checked = True Then
            intInvType = 2
        ElseIf Option2.Checked = True Then
            intInvType = 1
        Else
            intInvType = 0
        End If

        ' All five amounts are read back from the text boxes, so the saved values are whatever the
        ' user or the TextChanged chain last left there.
        fltSumVal = main_ParamList.StringToDouble(TextBoxX3.Text)
        fltFactVal = main_ParamList.StringToDouble(TextBoxX4.Text)
        fltAddVal = main_ParamList.StringToDouble(TextBoxX5.Text)
        fltRate = main_ParamList.StringToDouble(TextBoxX6.Text)
        fltRateVal = main_ParamList.StringToDouble(TextBoxX7.Text)

        ' The actual amount must be strictly positive; zero is rejected as well, despite what the
        ' message says.
        If fltFactVal <= 0 Then
            ShowTostMessage(Me, "实开发票金额不能小于零！", 3000, True)
            TextBoxX4.Focus()
            Exit Function
        End If


        ' An insert stamps TradeTime with the database's GETDATE(), not the server time shown in
        ' LabelT1. Chain, user, order and room-line numbers come from the session and the form
        ' fields.
        If m_blnIsNewFlag = True Then
            '插入新的资料
            sqlstr = "INSERT INTO TR_RoomInvoice_List(Chain_No,TradeTime,TradeMan,OrderNo,RoomNo,BListNo,ManName,Inv_Type,Inv_Name,Inv_No,Inv_SumVal,Inv_FactVal,Inv_AddVal,Inv_Rate,Inv_RateVal,Remarks,CheckInTime,CheckOutTime)" & _
                     " VALUES('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "',GETDATE(),'" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "','" & Replace(Trim(m_strOrderNo), "'", "''") & "','" & _
                      Replace(Trim(LabelT4.Text), "'", "''") & "'," & CLng(m_strBListNo).ToString & ",'" & Replace(Trim(m_strSelManName), "'", "''")
            sqlstr = sqlstr & "'," & Trim(intInvType.ToString) & ",'" & Replace(Trim(TextBoxX1.Text), "'", "''") & "','" & Replace(Trim(TextBoxX2.Text), "'", "''") & "'," & Trim(fltSumVal.ToString) & "," & Trim(fltFactVal.ToString)
            sqlstr = sqlstr & "," & Trim(fltAddVal.ToString) & "," & Trim(fltRate.ToString) & "," & Trim(fltRateVal.ToString) & ",'" & Replace(Trim(TextBoxX8.Text), "'", "''") & "','" & m_datCheckInTime.ToString("yyyy-MM-dd HH:mm")

            ' Check-in is formatted to the minute and check-out to the second. A sentinel time is
            ' written as 1900-01-01 00:00.
            sqlstr = sqlstr & "','" & m_datCheckOutTime.ToString("yyyy-MM-dd HH:mm:ss") & "')"

            ' The usage log entry is written only after the command succeeds, so a failed insert
            ' leaves no log line.
            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("开票资料:添加开票记录,单号:" & Trim(m_strOrderNo) & ",房号:" & Trim(LabelT4.Text) & ",发票号:" & Trim(TextBoxX2.Text) & ",实开金额:" & Trim(fltFactVal.ToString))
                SaveInvoiceInform = True
            End If
        Else
            '更新旧的资料
            sqlstr = "UPDATE TR_RoomInvoice_List SET Inv_Type=" & Trim(intInvType.ToString) & ",Inv_Name='" & Replace(Trim(TextBoxX1.Text), "'", "''") & "',Inv_No='" & Replace(Trim(TextBoxX2.Text), "'", "''") & "',Inv_SumVal=" & _
                Trim(fltSumVal.ToString)
            sqlstr = sqlstr & ",Inv_FactVal=" & Trim(fltFactVal.ToString) & ",Inv_AddVal=" & Trim(fltAddVal.ToString) & ",Inv_Rate=" & Trim(fltRate.ToString) & ",Inv_RateVal=" & Trim(fltRateVal.ToString)
            sqlstr = sqlstr & ",Remarks='" & Replace(Trim(TextBoxX8.Text), "'", "''") & "' WHERE ListNo=" & CLng(m_strListNo).ToString

            If RunCommSql(sqlstr, True, False, False) = True Then
                WriteUsedInform("开票资料:修改开票记录,单号:" & Trim(m_strOrderNo) & ",房号:" & Trim(LabelT4.Text) & ",发票号:" & Trim(TextBoxX2.Text) & ",实开金额:" & Trim(fltFactVal.ToString))
                SaveInvoiceInform = True
            End If
        End If

        Exit Function

ErrExit:
        Err.Clear()
    End Function

    Private Sub TextBoxX1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX1.KeyDown
        ' Enter moves the focus through X1, X2, X3, X4, X5, then X8, skipping any disabled box.
        ' The rate and tax boxes are never reached this way.
        If e.KeyCode = Keys.Enter Then
            If TextBoxX2.Enabled = True Then
                TextBoxX2.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxX2_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX2.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxX3.Enabled = True Then
                TextBoxX3.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxX3_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX3.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxX4.Enabled = True Then
                TextBoxX4.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxX4_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX4.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxX5.Enabled = True Then
                TextBoxX5.Focus()
            End If
        End If
    End Sub

    Private Sub TextBoxX5_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxX5.KeyDown
        If e.KeyCode = Keys.Enter Then
            If TextBoxX8.Enabled = True Then
                TextBoxX8.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Extra amount = actual minus sum when actual is larger, e.g. sum 400.5 and actual 500 give
    ''' 99.5. Otherwise it is "0". Writing TextBoxX5 then sets off the tax calculation.
    ''' </summary>
    Private Sub TextBoxX3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxX3.TextChanged
        On Error GoTo ErrExit

        If m_blnIsFristRef = True Then Exit Sub

        Dim fltSumVal As Double
        Dim fltFactVal As Double

        fltSumVal = main_ParamList.StringToDouble(TextBoxX3.Text)
        fltFactVal = main_ParamList.StringToDouble(TextBoxX4.Text)

        ' The same formula runs in TextBoxX4_TextChanged, so editing either amount gives the same
        ' extra value.
        If fltFactVal > fltSumVal Then
            fltSumVal = Math.Round(fltFactVal - fltSumVal, 2)
            TextBoxX5.Text = Trim(fltSumVal.ToString)
        Else
            TextBoxX5.Text = "0"
        End If

        Exit Sub

ErrExit:
        Err.Clear()
    End Sub

    Private Sub TextBoxX4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxX4.TextChanged
        On Error GoTo ErrExit

        If m_blnIsFristRef = True Then Exit Sub

        Dim fltSumVal As Double
        Dim fltFactVal As Double

        fltSumVal = main_ParamList.StringToDouble(TextBoxX3.Text)
        fltFactVal = main_ParamList.StringToDouble(TextBoxX4.Text)

        If fltFactVal > fltSumVal Then
            fltSumVal = Math.Round(fltFactVal - fltSumVal, 2)
            TextBoxX5.Text = Trim(fltSumVal.ToString)
        Else
            TextBoxX5.Text = "0"
        End If

        Exit Sub

ErrExit:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Tax value = extra amount × rate / 100, rounded to 2 places. With extra 99.5 and rate 6: 99.5
    ''' × 0.01 × 6 = 5.97. The rate box has no handler, so changing only the rate leaves the tax
    ''' value unchanged until an amount changes.
    ''' </summary>
    Private Sub TextBoxX5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBoxX5.TextChanged
        On Error GoTo ErrExit

        If m_blnIsFristRef = True Then Exit Sub

        Dim fltSumVal As Double
        Dim fltRate As Double
        Dim fltRateVal As Double

        fltSumVal = main_ParamList.StringToDouble(TextBoxX5.Text)
        fltRate = main_ParamList.StringToDouble(TextBoxX6.Text)

        fltRateVal = fltSumVal * 0.01 * fltRate
        fltRateVal = Math.Round(fltRateVal, 2)

        TextBoxX7.Text = Trim(fltRateVal.ToString)

        Exit Sub

ErrExit:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' The button is shown only when m_blnCanShowOrder was set. It opens the order's consumption
    ''' view for the same order and room line.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo ErrExit

        Call ShowOrderConsume(m_strOrderNo, m_strBListNo, False, False, Nothing, False)

        Exit Sub

ErrExit:
        Err.Clear()
    End Sub
End Class
