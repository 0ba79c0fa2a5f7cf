''' <summary>
''' Builds and prints the deposit receipt for a booking or room bill in a Crystal Reports viewer.
''' Load restores the saved print options from main_ParamList, gathers the booked room numbers and
''' per-day price changes into text fields, and then InitPrintData queries the receipt row, binds it
''' to the report and fills the report parameters. InitPrintData depends on those two text fields
''' being ready, and the three query methods share the sqlstr and mds variables in turn. Printing
''' sends the chosen number of copies, bumps the print counter for consumption receipts and may
''' close the form, and FormClosing writes the options back to main_ParamList.
''' </summary>
Public Class frmPrepayPrint
    ''' <summary>
    ''' ListNo of the receipt row: it is looked up in TR_RoomCreditPre_List when m_blnIsCreditFlag
    ''' is set and in TR_Consume_List otherwise; an empty value becomes "0" in Load.
    ''' </summary>
    Public m_strItemListNo As String    '消费清单行号
    ''' <summary>
    ''' Amount turned into the mpPayValDX text by NumToDaXie; it is taken from this field, not from
    ''' the PayFor_Value column the query returns.
    ''' </summary>
    Public m_fltPayForValue As Double   '付款金额
    ''' <summary>
    ''' Order number used only by GetOrderRoomNos.
    ''' </summary>
    Public m_strOrderNo As String   '预定单号
    ''' <summary>
    ''' Room bill number; an empty value is turned into "0" in Load, and "0" makes InitPrintData use
    ''' the order-level queries that leave the guest and room columns blank.
    ''' </summary>
    Public m_strBListNo As String   '包房清单号
    ''' <summary>
    ''' Selects the pre-authorisation table in InitPrintData and stops Button1_Click from updating
    ''' the print counter.
    ''' </summary>
    Public m_blnIsCreditFlag As Boolean '预授权标志
    ''' <summary>
    ''' Auto-printing happens only when both this flag and the stored auto-print option for this
    ''' printer slot are set.
    ''' </summary>
    Public m_blnAutoPrintFlag As Boolean = False    '自动打印标志
    ''' <summary>
    ''' IDs 1, 2 and 3 each pick their own payment label in InitPrintData; any other value,
    ''' including the default 0, keeps the first label.
    ''' </summary>
    Public m_intCreditTypeID As Integer = 0 '刷卡类型
    ''' <summary>
    ''' Comma-separated booked room numbers, built by GetOrderRoomNos and passed as mpRoomNos.
    ''' </summary>
    Private m_strOrderRoomNos As String '预定单的预定房号
    ''' <summary>
    ''' Comma-separated price adjustments per day, built by GetOrderRoomPriceCTXT and passed as
    ''' mpRoomPriceTXT.
    ''' </summary>
    Private m_strRoomPriceTXT As String  '房价调整情况
    ''' <summary>
    ''' Holds the Custom_No of the first receipt row, then becomes "number|name" when a name is
    ''' found for it.
    ''' </summary>
    Private m_strCustomName As String   '客史名称

    ''' <summary>
    ''' Writes the four option controls back into main_ParamList, so the next Load of this form
    ''' shows the same choices; any error while doing so is cleared and the form still closes.
    ''' </summary>
    Private Sub frmPrepayPrint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_Renamed

        If CheckBox2.Checked = True Then
            main_ParamList.m_blnPrepayAutoShowFlag = True
        Else
            main_ParamList.m_blnPrepayAutoShowFlag = False
        End If
        ' PageCount holds a Decimal; it was loaded from this value after being kept within 1 to
        ' 10.
        main_ParamList.m_intPrintCountYFK = CType(PageCount.Value, Integer)
        If CheckBoxA1.Checked = True Then
            main_ParamList.m_blnPrinterAutoPrint(1) = True
        Else
            main_ParamList.m_blnPrinterAutoPrint(1) = False
        End If
        '2008-12-02,类中新增的“打印后关闭”,用于控制消费单、预付款、退房单打印后，界面是否自动关闭
        If (CheckBoxA2.Checked = True) Then
            main_ParamList.m_blnPayForPrintAutoClose = True
        Else
            main_ParamList.m_blnPayForPrintAutoClose = False
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmPrepayPrint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo err_Renamed

        ' Releases the report currently bound to the viewer once the form is gone.
        Call CloseReport(CrystalReportViewer1.ReportSource)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub CloseReport(ByVal p_oReport As Object)
        ' TryCast yields Nothing for anything other than a ReportDocument, so only report
        ' documents are closed and disposed.
        Dim l_oRpt As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(p_oReport, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If Not (l_oRpt Is Nothing) Then
            l_oRpt.Close()
            l_oRpt.Dispose()
        End If
    End Sub

    Private Sub frmPrepayPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Esc closes and F1 prints, each only while the matching button is enabled.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
            Exit Sub
        End If

        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
            Exit Sub
        End If
    End Sub

    Private Sub frmPrepayPrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_Renamed

        ' Must run before InitPrintData, which tests for exactly "0" to choose the order-level
        ' query.
        If Trim(m_strBListNo) = "" Then
            m_strBListNo = "0"
        End If

        If main_ParamList.m_blnPrepayAutoShowFlag = True Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If
        If main_ParamList.m_blnPayForPrintAutoClose = True Then
            CheckBoxA2.Checked = True
        Else
            CheckBoxA2.Checked = False
        End If

        ' Keeps the stored copy count within 1 to 10 before it is given to PageCount; for example
        ' a stored 0 becomes 1 and a stored 15 becomes 10.
        If main_ParamList.m_intPrintCountYFK < 1 Then
            main_ParamList.m_intPrintCountYFK = 1
        End If
        If main_ParamList.m_intPrintCountYFK > 10 Then
            main_ParamList.m_intPrintCountYFK = 10
        End If
        PageCount.Value = CType(main_ParamList.m_intPrintCountYFK, Decimal)

        ' An empty list number becomes "0", so the Val calls in the queries get a number.
        If Trim(m_strItemListNo) = "" Then
            m_strItemListNo = "0"
        End If
        ' These two fill m_strOrderRoomNos and m_strRoomPriceTXT, which InitPrintData reads as
        ' report parameters, so they have to run first.
        Call GetOrderRoomNos()
        Call GetOrderRoomPriceCTXT()
        Call InitPrintData()
        Me.Text = "预付款凭证打印   " & Trim(main_ParamList.m_strPrepayPrinterName)

        ' The timer starts only after InitPrintData has bound the report, so its tick prints the
        ' finished receipt.
        If main_ParamList.m_blnPrinterAutoPrint(1) = True Then
            CheckBoxA1.Checked = True
            If m_blnAutoPrintFlag = True Then
                TimerA1.Enabled = True
            End If
        Else
            CheckBoxA1.Checked = False
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub TimerA1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerA1.Tick
        ' Disabled before printing so the tick fires once per start, even though Button1_Click may
        ' close the form.
        TimerA1.Enabled = False
        Call Button1_Click(sender, e)
    End Sub

    Private Sub frmPrepayPrint_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo err_Renamed

        ' The viewer and the panel fill the form, less fixed margins of 7 on the right and 26 at
        ' the bottom for the viewer.
        CrystalReportViewer1.Width = Me.Width - CrystalReportViewer1.Left - 7
        CrystalReportViewer1.Height = Me.Height - CrystalReportViewer1.Top - 26
        ItemPanel1.Width = Me.Width - ItemPanel1.Left - 7
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub GetOrderRoomNos()
        On Error GoTo err_Renamed

        Dim iLoopCount As Integer

        ' Reset first, so an error or an empty result leaves an empty list and not the rooms of an
        ' earlier order.
        m_strOrderRoomNos = ""
        ' Takes the rooms of the order whose state is 0 or 1 and whose Room_BillState is 2, in
        ' ascending room number order.
        sqlstr = "SELECT a.Room_No FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1)"
        sqlstr = sqlstr & " AND a.Room_BillState=2 AND b.Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' ORDER BY a.Room_No ASC"
        ' sqlstr and mds are shared with the other query methods; mds is cleared before it is
        ' replaced and again once its rows are read.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For iLoopCount = 0 To mds.Tables(0).Rows.Count - 1
                        ' Null room numbers are skipped, so they leave no empty entry in the list.
                        If Not IsDBNull(mds.Tables(0).Rows(iLoopCount).Item("Room_No")) Then
                            m_strOrderRoomNos = m_strOrderRoomNos & "," & Trim(CStr(mds.Tables(0).Rows(iLoopCount).Item("Room_No")))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Each room was added with a leading comma; dropping the first character turns ",101,102"
        ' into "101,102".
        If m_strOrderRoomNos.Length > 0 Then
            m_strOrderRoomNos = Mid(m_strOrderRoomNos, 2)
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub GetOrderRoomPriceCTXT()
        On Error GoTo err_Renamed

        Dim iLoopCount As Integer    '循环计数
        Dim ldtmHotelDay As Date    '入住日期
        Dim lfltRoomPrice As Double   '调整后的包房单价

        ' Reset first, so a failed or empty query yields an empty parameter.
        m_strRoomPriceTXT = ""
        ' Val turns a non-numeric bill number into 0, so the query still runs.
        sqlstr = "SELECT HotelDay,RoomPrice FROM TR_Order_RoomPrice_List WHERE BListNo=" & Val(m_strBListNo)
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    For iLoopCount = 0 To mds.Tables(0).Rows.Count - 1
                        ' Rows without a day are skipped; a row with a day but no price shows a
                        ' price of 0.
                        If Not IsDBNull(mds.Tables(0).Rows(iLoopCount).Item("HotelDay")) Then
                            ldtmHotelDay = CDate(mds.Tables(0).Rows(iLoopCount).Item("HotelDay"))
                            If Not IsDBNull(mds.Tables(0).Rows(iLoopCount).Item("RoomPrice")) Then
                                lfltRoomPrice = CDbl(mds.Tables(0).Rows(iLoopCount).Item("RoomPrice"))
                            Else
                                lfltRoomPrice = 0
                            End If
                            ' Each entry is the day as yyyy-MM-dd, the literal 调价为 and the price,
                            ' so prices of 288 and 300 give two entries ending in 288 and 300,
                            ' joined by commas once the leading comma is removed below.
                            m_strRoomPriceTXT = m_strRoomPriceTXT & "," & ldtmHotelDay.ToString("yyyy-MM-dd") & "调价为" & Trim(lfltRoomPrice.ToString())
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If

        If m_strRoomPriceTXT.Length > 0 Then
            m_strRoomPriceTXT = Mid(m_strRoomPriceTXT, 2)
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub addOneRow(ByVal tbl As DataTable, ByVal c1 As String)
        Dim str As New System.IO.FileStream(c1, System.IO.FileMode.Open)
        Dim binary As New System.IO.BinaryReader(str)
        Dim HRow As DataRow = tbl.NewRow
        HRow(0) = binary.ReadBytes(CInt(binary.BaseStream.Length))
        tbl.Rows.Add(HRow)
        binary = Nothing
        str = Nothing
    End Sub

    Private Sub InitPrintData()
        On Error GoTo err_Renamed

        ' The typed report is created, then its FileName is pointed at the .rpt file under the
        ' application path.
        Dim rpt As New RPT预付款

        ' CheckBox1 picks the B layout; ticking or clearing it runs this method again through
        ' CheckBox1_CheckedChanged.
        If CheckBox1.Checked = True Then
            rpt.FileName = main_ParamList.m_strAppPath & "Reports\RPT预付款B.rpt"
        Else
            rpt.FileName = main_ParamList.m_strAppPath & "Reports\RPT预付款.rpt"
        End If

        '查询打印报表所需数据
        Dim l_dvParam As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim l_pvParam As CrystalDecisions.Shared.ParameterValues
        Dim l_strPrinterName, l_strDollarDX, l_strCustomName As String, l_strCreditType As String

        l_strCreditType = "信用卡"
        If (m_intCreditTypeID = 1) Then
            l_strCreditType = "扫码支付"
        End If
        If (m_intCreditTypeID = 2) Then
            l_strCreditType = "微信"
        End If
        If (m_intCreditTypeID = 3) Then
            l_strCreditType = "支付宝"
        End If

        m_strCustomName = ""
        ' Four queries cover credit versus consumption and room bill versus whole order; all four
        ' return the same column names, so either report layout binds to any of them.
        If m_blnIsCreditFlag = True Then
            If Trim(m_strBListNo) = "0" Then
                ' With no room bill, order-level fields stand in for the guest ones and the guest
                ' and room columns are filled with constant placeholders.
                sqlstr = "SELECT a.Order_No,a.Custom_Name AS Man_Name,'' AS Man_Sex,(a.Man_Count+a.Lady_Count)AS Man_Count,'' AS Man_Nation,'' AS Man_Nationality,'' AS Man_IDType,'' AS Man_IDNo,'1900-01-01' AS Man_Borth,'' AS Man_Area,'' AS Room_Type,"
                sqlstr = sqlstr & "'' AS Man_Address,a.Custom_Company AS Man_Company,'' AS Man_Reason,'' AS Man_From,'' AS Man_To,a.Book_LinkMan AS Man_TelNo,a.CheckInTime AS SelectRoomTime,a.CheckOutTime AS Cancel_Date,'' AS Room_No,0 AS RoomPrice,"
                sqlstr = sqlstr & "a.Vip_SubNo,a.Custom_No,'' AS Man_NameA,'' AS Man_SexA,'' AS Man_NationA,'' AS Man_IDTypeA,'' AS Man_IDNoA,'' AS Man_AddressA,'' AS Man_NameB,'' AS Man_SexB,'' AS Man_NationB,'' AS Man_IDTypeB,'' AS Man_IDNoB,'' AS Man_AddressB,"
                ' Pre-authorisation rows have no item, state or print counter of their own, so
                ' these columns are built here: the payment label, the card number and the remarks
                ' are joined into Remarks, the list number is put in Item_State and HavePrintTimes
                ' is fixed at 1.
                sqlstr = sqlstr & "c.TradeTime,c.TradeMan AS TradeUser,'预付款' AS Item_Name,'预授权' AS PayFor_Type,c.CreditVal AS PayFor_Value,('" & l_strCreditType & ",预授权,'+c.CreditNo+','+c.Remarks)AS Remarks,1 AS Credit_Flag,'" & Replace(Trim(m_strItemListNo), "'", "''") & "'AS Item_State,1 AS HavePrintTimes,a.Custom_Type"
                sqlstr = sqlstr & " From TR_Order_Inform a,TR_RoomCreditPre_List c WHERE a.Order_No=c.OrderNo AND c.ListNo=" & Val(m_strItemListNo)
            Else
                sqlstr = "SELECT 1 AS MYID, a.Order_No,a.Man_Name,a.Man_Sex,a.Man_Count,a.Man_Nation,a.Man_Nationality,a.Man_IDType,a.Man_IDNo,a.Man_Borth,a.Man_Area,a.Room_Type,"
                sqlstr = sqlstr & "a.Man_Address,a.Man_Company,a.Man_Reason,a.Man_From,a.Man_To,a.Man_TelNo,a.SelectRoomTime,a.Cancel_Date,a.Room_No,a.RoomPrice,"
                sqlstr = sqlstr & "b.Vip_SubNo,b.Custom_No,a.Man_NameA,a.Man_SexA,a.Man_NationA,a.Man_IDTypeA,a.Man_IDNoA,a.Man_AddressA,a.Man_NameB,a.Man_SexB,a.Man_NationB,a.Man_IDTypeB,a.Man_IDNoB,a.Man_AddressB,"
                sqlstr = sqlstr & "c.TradeTime,c.TradeMan AS TradeUser,'预付款' AS Item_Name,'预授权' AS PayFor_Type,c.CreditVal AS PayFor_Value,('" & l_strCreditType & ",预授权,'+c.CreditNo+','+c.Remarks)AS Remarks,1 AS Credit_Flag,'" & Replace(Trim(m_strItemListNo), "'", "''") & "' AS Item_State,1 AS HavePrintTimes,b.Custom_Type"
                sqlstr = sqlstr & " From TR_Order_Room_List a,TR_Order_Inform b,TR_RoomCreditPre_List c WHERE a.Order_No=b.Order_No AND b.Order_No=c.OrderNo AND c.BListNo=a.ListNo AND c.ListNo=" & Val(m_strItemListNo)
            End If
        Else
            If Trim(m_strBListNo) = "0" Then
                sqlstr = "SELECT a.Order_No,a.Custom_Name AS Man_Name,'' AS Man_Sex,(a.Man_Count+a.Lady_Count)AS Man_Count,'' AS Man_Nation,'' AS Man_Nationality,'' AS Man_IDType,'' AS Man_IDNo,'1900-01-01' AS Man_Borth,'' AS Man_Area,'' AS Room_Type,"
                sqlstr = sqlstr & "'' AS Man_Address,a.Custom_Company AS Man_Company,'' AS Man_Reason,'' AS Man_From,'' AS Man_To,a.Book_LinkMan AS Man_TelNo,a.CheckInTime AS SelectRoomTime,a.CheckOutTime AS Cancel_Date,'' AS Room_No,0 AS RoomPrice,"
                sqlstr = sqlstr & "a.Vip_SubNo,a.Custom_No,'' AS Man_NameA,'' AS Man_SexA,'' AS Man_NationA,'' AS Man_IDTypeA,'' AS Man_IDNoA,'' AS Man_AddressA,'' AS Man_NameB,'' AS Man_SexB,'' AS Man_NationB,'' AS Man_IDTypeB,'' AS Man_IDNoB,'' AS Man_AddressB,"
                ' HavePrintTimes is shown one higher than stored, matching the count that
                ' Button1_Click writes once it prints a consumption receipt.
                sqlstr = sqlstr & "c.TradeTime,c.TradeUser,c.Item_Name,c.PayFor_Type,c.PayFor_Value,c.Remarks,c.Credit_Flag,c.Item_State,(c.HavePrintTimes +1)AS HavePrintTimes,a.Custom_Type"
                sqlstr = sqlstr & " From TR_Order_Inform a,TR_Consume_List c WHERE a.Order_No=c.Order_No AND c.ListNo=" & Val(m_strItemListNo)
            Else
                sqlstr = "SELECT a.Order_No,a.Man_Name,a.Man_Sex,a.Man_Count,a.Man_Nation,a.Man_Nationality,a.Man_IDType,a.Man_IDNo,a.Man_Borth,a.Man_Area,a.Room_Type,"
                sqlstr = sqlstr & "a.Man_Address,a.Man_Company,a.Man_Reason,a.Man_From,a.Man_To,a.Man_TelNo,a.SelectRoomTime,a.Cancel_Date,a.Room_No,a.RoomPrice,"
                sqlstr = sqlstr & "b.Vip_SubNo,b.Custom_No,a.Man_NameA,a.Man_SexA,a.Man_NationA,a.Man_IDTypeA,a.Man_IDNoA,a.Man_AddressA,a.Man_NameB,a.Man_SexB,a.Man_NationB,a.Man_IDTypeB,a.Man_IDNoB,a.Man_AddressB,"
                sqlstr = sqlstr & "c.TradeTime,c.TradeUser,c.Item_Name,c.PayFor_Type,c.PayFor_Value,c.Remarks,c.Credit_Flag,c.Item_State,(c.HavePrintTimes +1)AS HavePrintTimes,b.Custom_Type"
                sqlstr = sqlstr & " From TR_Order_Room_List a,TR_Order_Inform b,TR_Consume_List c WHERE a.Order_No=b.Order_No AND b.Order_No=c.Order_No AND c.BListNo=a.ListNo AND c.ListNo=" & Val(m_strItemListNo)
            End If
        End If
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Only the first row is read for the customer number.
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Custom_No")) Then
                        m_strCustomName = Trim(CStr(mds.Tables(0).Rows(0).Item("Custom_No")))
                    End If
                End If
            End If
        End If

        rpt.SetDataSource(mds.Tables(0))
        ' For example, a customer number 8 with a name N found for it gives the parameter "8|N";
        ' with no name found it stays "8".
        If m_strCustomName.Length > 0 Then
            l_strCustomName = GetCustomNameFromCustomNo(m_strCustomName)
            If l_strCustomName.Length > 0 Then
                m_strCustomName = m_strCustomName & "|" & l_strCustomName
            End If
        End If

        ' The same value and collection objects serve every parameter: the value is set, the
        ' collection cleared and refilled, and it is applied to the report before the next value
        ' is set.
        l_dvParam = New CrystalDecisions.Shared.ParameterDiscreteValue
        l_pvParam = New CrystalDecisions.Shared.ParameterValues
        l_dvParam.Value = Trim(main_ParamList.m_strCurrentChainName)
        l_pvParam.Add(l_dvParam)
        ' The six parameters applied directly must exist in the report; a missing one sends
        ' control to the handler below, which shows the message and leaves the old report in the
        ' viewer.
        rpt.DataDefinition.ParameterFields("mpHotelName").ApplyCurrentValues(l_pvParam)

        l_dvParam.Value = Trim(main_ParamList.m_strCurrentChainTelNo)
        l_pvParam.Clear()
        l_pvParam.Add(l_dvParam)
        rpt.DataDefinition.ParameterFields("mpHotelTel").ApplyCurrentValues(l_pvParam)

        l_dvParam.Value = Trim(main_ParamList.m_strCurrentChainAddres)
        l_pvParam.Clear()
        l_pvParam.Add(l_dvParam)
        rpt.DataDefinition.ParameterFields("mpHotelAddress").ApplyCurrentValues(l_pvParam)

        l_dvParam.Value = m_strOrderRoomNos
        l_pvParam.Clear()
        l_pvParam.Add(l_dvParam)
        rpt.DataDefinition.ParameterFields("mpRoomNos").ApplyCurrentValues(l_pvParam)

        l_dvParam.Value = Trim(main_ParamList.m_strUserName)
        l_pvParam.Clear()
        l_pvParam.Add(l_dvParam)
        rpt.DataDefinition.ParameterFields("mpUserName").ApplyCurrentValues(l_pvParam)

        ' The amount in words is built from m_fltPayForValue.
        l_strDollarDX = NumToDaXie(m_fltPayForValue)
        l_dvParam.Value = l_strDollarDX
        l_pvParam.Clear()
        l_pvParam.Add(l_dvParam)
        rpt.DataDefinition.ParameterFields("mpPayValDX").ApplyCurrentValues(l_pvParam)

        l_dvParam.Value = Trim(m_strRoomPriceTXT)
        l_pvParam.Clear()
        l_pvParam.Add(l_dvParam)
        ' Applied through AddNewReportParamet, which clears its own errors, so a layout without
        ' mpRoomPriceTXT or mpCustomName still loads.
        Call AddNewReportParamet(rpt, l_pvParam, "mpRoomPriceTXT")

        l_dvParam.Value = Trim(m_strCustomName)
        l_pvParam.Clear()
        l_pvParam.Add(l_dvParam)
        Call AddNewReportParamet(rpt, l_pvParam, "mpCustomName")

        ' The stored receipt printer is set on the report, and ButtonX4_Click changes the same
        ' setting later.
        l_strPrinterName = main_ParamList.m_strPrepayPrinterName
        rpt.PrintOptions.PrinterName = l_strPrinterName

        If main_ParamList.m_blnPrinterDefPagSize = True Then
            rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If

        ' The new report is bound before the previous one is closed, so the viewer never holds a
        ' closed report.
        Dim l_oOldReport As Object = CrystalReportViewer1.ReportSource
        CrystalReportViewer1.ReportSource = rpt
        Call CloseReport(l_oOldReport)

        Exit Sub
err_Renamed:
        ' Errors from the query, binding or parameters are shown to the user; the viewer is only
        ' changed at the end, so it keeps whatever report it held before.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub AddNewReportParamet(ByVal p_oRpt As RPT预付款, ByVal p_spParam As CrystalDecisions.Shared.ParameterValues, ByVal p_strParameteName As String)
        On Error GoTo err_Renamed

        ' Any error, such as the named parameter being absent from the layout, is cleared and the
        ' caller goes on.
        p_oRpt.DataDefinition.ParameterFields(p_strParameteName).ApplyCurrentValues(p_spParam)

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Each click on a consumption receipt counts one print in TR_Consume_List, however many copies go out.
        On Error GoTo err_Renamed

        Dim li As Integer
        ' Each pass sends one collated copy of pages 1 to 200, so the number of copies equals
        ' PageCount.
        Dim liPageCount As Integer = CInt(PageCount.Value)
        For li = 1 To liPageCount
            CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Next

        ' Pre-authorisation receipts come from TR_RoomCreditPre_List and show a fixed count of 1,
        ' so no counter is updated for them.
        If m_blnIsCreditFlag = False Then
            sqlstr = "UPDATE TR_Consume_List SET HavePrintTimes=HavePrintTimes+1 WHERE ListNo=" & Val(m_strItemListNo)
            RunCommSql(sqlstr, True, False, False)
        End If

        ' Auto-close follows CheckBoxA2 as it is now.
        If CheckBoxA2.Checked = True Then
            Me.Close()
        End If
        Exit Sub
err_Renamed:
        ' A print or update error is shown, and the form then stays open whatever CheckBoxA2 says.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        CrystalReportViewer1.PrintReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        CrystalReportViewer1.ExportReport()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo err_Renamed

        Dim l_strzoom As String
        Dim l_intZoom As Integer
        ' The button text holds the current zoom, such as "75%"; removing the sign gives "75",
        ' which StringToLong converts to 75.
        l_strzoom = ButtonX3.Text
        l_strzoom = Replace(l_strzoom, "%", "")
        l_intZoom = CType(main_ParamList.StringToLong(l_strzoom), Integer)

        CrystalReportViewer1.Zoom(l_intZoom)

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo err_Renamed

        ' Each preset zooms the viewer and writes the same percentage into ButtonX3, so clicking
        ' ButtonX3 later applies that zoom again.
        CrystalReportViewer1.Zoom(400)
        ButtonX3.Text = "400%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo err_Renamed

        CrystalReportViewer1.Zoom(300)
        ButtonX3.Text = "300%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo err_Renamed

        CrystalReportViewer1.Zoom(200)
        ButtonX3.Text = "200%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo err_Renamed

        CrystalReportViewer1.Zoom(150)
        ButtonX3.Text = "150%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo err_Renamed

        CrystalReportViewer1.Zoom(120)
        ButtonX3.Text = "120%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo err_Renamed

        CrystalReportViewer1.Zoom(100)
        ButtonX3.Text = "100%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo err_Renamed

        CrystalReportViewer1.Zoom(75)
        ButtonX3.Text = "75%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo err_Renamed

        CrystalReportViewer1.Zoom(50)
        ButtonX3.Text = "50%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo err_Renamed

        CrystalReportViewer1.Zoom(25)
        ButtonX3.Text = "25%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo err_Renamed

        ' The whole-page item fits the page; the button text shows 100%.
        CrystalReportViewer1.Zoom(1)
        ButtonX3.Text = "100%"

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo err_Renamed

        Dim l_strOldPrinterName, l_strNewPrinterName As String

        ' The dialog is first set to the printer of the report now shown, so it opens with that
        ' printer selected.
        l_strOldPrinterName = GetDefPrintName()
        Call SetDefPrinterName(l_strOldPrinterName)

        ' Cancelling leaves the report, the stored name and the title unchanged.
        If PrintDialog1.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub

        l_strNewPrinterName = PrintDialog1.PrinterSettings.PrinterName
        SetDefPrinterName(l_strNewPrinterName)
        Me.Text = "预付款凭证打印    " & l_strNewPrinterName
        ' The stored name is also applied to the report already shown. InitPrintData reads the
        ' stored name when the report is next built.
        main_ParamList.m_strPrepayPrinterName = l_strNewPrinterName
        CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = l_strNewPrinterName

        Exit Sub
err_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function GetDefPrintName() As String
        On Error GoTo err_Renamed

        ' Starts as an empty string, so if reading the report's printer fails the caller gets "".
        GetDefPrintName = ""
        GetDefPrintName = CrystalReportViewer1.ReportSource.PrintOptions.PrinterName

        Exit Function
err_Renamed:
        Err.Clear()
    End Function

    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo err_Renamed

        ' Errors are cleared here, so ButtonX4_Click still shows the dialog.
        PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName

        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo err_Renamed

        ' Rebuilding picks up the other layout; InitPrintData closes the report it replaces.
        Call InitPrintData()
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub
End Class
