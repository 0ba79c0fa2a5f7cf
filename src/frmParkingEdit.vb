Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
''' <summary>
''' Issues and views parking vouchers for one booking room list. m_blnNewFlag picks the mode: new
''' mode saves a voucher through TR_RoomCarParkingNew and prints it, and view mode loads one voucher
''' by m_strCListNo so it can be marked used. All printing goes through the Crystal report kept in
''' CrystalReportViewer1.
''' </summary>
Public Class frmParkingEdit
    ''' <summary>
    ''' Set by the caller before the form loads. True means issue mode (Buttons 1, 4 and 5); False
    ''' means view mode, where only Button3 can act.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Load resets this to False. Only a successful mark-used in Button3 sets it True, so the
    ''' caller can read it after the form closes to know whether to reload.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Booking room-list key. It selects the room and guest in new mode, goes into the save
    ''' procedure call, and filters the voucher list.
    ''' </summary>
    Public m_strBListNo As String
    ''' <summary>
    ''' Voucher ListNo. "0" means no voucher is saved yet. SaveBreakFastInform replaces it with the
    ''' new ListNo, and the print counter and mark-used updates target it, unquoted.
    ''' </summary>
    Public m_strCListNo As String = "0"
    '--------------------------------------------------------------------------------------------
    Private m_strSelOrderNo As String
    ''' <summary>
    ''' These three, with m_strSelHotelDay, are filled by InitOrderInform and read only by
    ''' InitPrintData as report parameters.
    ''' </summary>
    Private m_strSelRoomNo As String
    Private m_strSelManName As String
    Private m_strSelHotelDay As String
    '--------------------------------------------------------------------------------------------
    Private m_intPrintTimes As Integer = 0
    ''' <summary>
    ''' Name read from UsedMan in view mode. It prints as the report's m_strCheckInUser parameter
    ''' and stays "" in new mode.
    ''' </summary>
    Private m_strUsedUser As String
    '--------------------------------------------------------------------------------------------
    Private m_strCarNo As String
    '--------------------------------------------------------------------------------------------
    '停车券编辑
    Private Sub frmParkingEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Any error in this handler is cleared with no message, like in most handlers of this
        ' form.
        On Error GoTo errProc
        If e.KeyCode = Keys.F1 Then
            ' F1 obeys the same enabled state as the button, so the rights check applies to the
            ' shortcut too.
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            ' Escape closes the form in either mode, with no check for unsaved parameter edits.
            Button2_Click(sender, e)
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    Private Sub frmParkingEdit_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errProc
        '初始化打印信息
        InitPrintData()
        ' This first InitPrintData runs before InitOrderInform, so its report carries empty order
        ' fields; the second call below rebuilds it with the loaded values.
        Me.Text = "电子停车券    " & Trim(main_ParamList.m_strCarParkingPrinter)
        '按钮设置
        If m_blnNewFlag = True Then
            Button1.Enabled = True
            Button3.Enabled = False  '清除使用标记
            Button4.Enabled = True
            Button5.Enabled = True
            '
            If GetUserLimits("men_bar551") = False Then
                Button1.Enabled = False
            End If
        Else
            Button1.Enabled = False
            Button3.Enabled = True  '清除使用标记
            Button4.Enabled = False
            Button5.Enabled = False
            '
            If GetUserLimits("men_bar553") = False Then
                Button3.Enabled = False
            End If
        End If
        '
        TextBoxX1.Text = main_ParamList.m_strCarParkingPrice
        TextBoxX2.Text = main_ParamList.m_strCarParkingAddress
        TextBoxX3.Text = main_ParamList.m_strCarParkingTelNo
        TextBoxX4.Text = main_ParamList.m_strCarParkingTime
        ' TextBoxX5 is cleared here and filled with the room type by InitOrderInform only when one
        ' is found.
        TextBoxX5.Text = ""
        TextBoxX6.Text = ""
        '初始化单据参数
        InitOrderInform()
        '初始化打印信息
        InitPrintData()
        '初始列表信息
        RefreshBreakFastList()
        ' Set after InitOrderInform, which fills m_strCarNo only in view mode; in new mode it is
        ' empty.
        TextBoxX6.Text = m_strCarNo
        Button6.Visible = False      '清除记录按钮
        ' Delete stays hidden unless this right is granted.
        If GetUserLimits("men_bar552") = True Then
            Button6.Visible = True
        End If
        '
        Timer1.Enabled = True
        '---------------------------------------------------------
        m_blnUpdateFlag = False
        Exit Sub
' An error stops the remaining setup steps with no message, for example leaving the list unloaded.
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Resets every voucher field, then fills them from the room list and hotel date in new mode,
    ''' or from the saved voucher in view mode. InitPrintData must run after this to print these
    ''' values.
    ''' </summary>
    Private Sub InitOrderInform()
        On Error GoTo errProc
        Dim datTemp As Date
        ' Default validity is tomorrow by the PC clock, used when TR_Night_Date has no usable row.
        DateTime1.Value = DateAdd(DateInterval.Day, 1, Now)
        m_strSelOrderNo = ""
        m_strSelRoomNo = ""
        m_strSelManName = ""
        ' Matches DateTime1 at first, so the validity text and the picker agree even if no later
        ' query succeeds.
        m_strSelHotelDay = DateTime1.Value.ToString("yyyy-MM-dd")
        m_intPrintTimes = 0
        m_strUsedUser = ""
        m_strCarNo = ""
        '初始化单号信息
        If m_blnNewFlag = True Then
            '查询单据信息
            sqlstr = "SELECT a.Order_No,b.Room_No,b.Man_Name,b.Room_Type FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Chain_No='"
            ' The chain number is quote-escaped, but m_strBListNo goes in unquoted and must be
            ' numeric.
            sqlstr = sqlstr & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND b.ListNo=" & Trim(m_strBListNo)
            ' mds and sqlstr are not declared in this class. Every query here clears the previous
            ' DataSet before replacing it.
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    ' Only the first row is read. With no rows, each field keeps the empty default
                    ' set at the top.
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("Order_No")) = False Then
                            m_strSelOrderNo = Trim(mds.Tables(0).Rows(0)("Order_No"))
                        Else
                            m_strSelOrderNo = ""
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("Room_No")) = False Then
                            m_strSelRoomNo = Trim(mds.Tables(0).Rows(0)("Room_No"))
                        Else
                            m_strSelRoomNo = ""
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("Man_Name")) = False Then
                            m_strSelManName = Trim(mds.Tables(0).Rows(0)("Man_Name"))
                        Else
                            m_strSelManName = ""
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("Room_Type")) = False Then
                            ' Room_Type is written only when present. Otherwise the box keeps the
                            ' "" that Load set.
                            TextBoxX5.Text = Trim(mds.Tables(0).Rows(0)("Room_Type"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
            '查询酒店日营业时间
            sqlstr = "SELECT SystemDate FROM TR_Night_Date WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'"
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("SystemDate")) = False Then
                            ' The trimmed text is converted implicitly to Date. A value that does
                            ' not convert jumps to errProc, which leaves the PC-based default and
                            ' skips the rest of this method.
                            datTemp = Trim(mds.Tables(0).Rows(0)("SystemDate"))
                            ' Validity is the day after the hotel's system date, for example
                            ' system day D gives D+1, not the PC date.
                            datTemp = DateAdd(DateInterval.Day, 1, datTemp)
                            DateTime1.Value = datTemp
                            m_strSelHotelDay = datTemp.ToString("yyyy-MM-dd")
                        End If
                    End If
                End If
                mds.Clear()
            End If
        Else  '查看编辑
            '查询单据信息
            sqlstr = "SELECT Order_No,Room_No,RoomManName,UsedMan,Meal_Date,PrintTimes,UsedFlag,CarNo FROM TR_Room_Parking_List WHERE ListNo=" & Trim(m_strCListNo)
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("Order_No")) = False Then
                            m_strSelOrderNo = Trim(mds.Tables(0).Rows(0)("Order_No"))
                        Else
                            m_strSelOrderNo = ""
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("Room_No")) = False Then
                            m_strSelRoomNo = Trim(mds.Tables(0).Rows(0)("Room_No"))
                        Else
                            m_strSelRoomNo = ""
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("CarNo")) = False Then
                            m_strCarNo = Trim(mds.Tables(0).Rows(0)("CarNo"))
                        Else
                            m_strCarNo = ""
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("RoomManName")) = False Then
                            m_strSelManName = Trim(mds.Tables(0).Rows(0)("RoomManName"))
                        Else
                            m_strSelManName = ""
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("UsedMan")) = False Then
                            m_strUsedUser = Trim(mds.Tables(0).Rows(0)("UsedMan"))
                        Else
                            m_strUsedUser = ""
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("Meal_Date")) = False Then
                            ' Meal_Date holds the validity day. Putting it in DateTime1 makes
                            ' InitPrintData print the stored date and not a new one.
                            datTemp = Trim(mds.Tables(0).Rows(0)("Meal_Date"))
                            DateTime1.Value = datTemp
                            m_strSelHotelDay = datTemp.ToString("yyyy-MM-dd")
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("PrintTimes")) = False Then
                            ' Feeds the "-n" suffix of the printed voucher number.
                            m_intPrintTimes = mds.Tables(0).Rows(0)("PrintTimes")
                        End If
                        '
                        If IsDBNull(mds.Tables(0).Rows(0)("UsedFlag")) = False Then
                            ' A used voucher cannot be marked used again, and the "已使用" label is
                            ' shown.
                            If mds.Tables(0).Rows(0)("UsedFlag") > 0 Then
                                Button3.Enabled = False
                                Label7.Visible = True
                            End If
                        End If
                    End If
                End If
                mds.Clear()
            End If
            ' The room type is looked up by room number, so m_strSelRoomNo must be read from the
            ' voucher first.
            sqlstr = "SELECT b.Room_Type FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(main_ParamList.m_strCurrentChainNo, "'", "''") & "' AND a.Room_No='" & Replace(m_strSelRoomNo, "'", "''") & "'"
            If Not (mds Is Nothing) Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not (mds Is Nothing) Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If IsDBNull(mds.Tables(0).Rows(0)("Room_Type")) = False Then
                            ' Fills the room type for view mode. If m_strSelRoomNo stayed "", the
                            ' lookup matches only a room whose number is empty.
                            TextBoxX5.Text = Trim(mds.Tables(0).Rows(0)("Room_Type"))
                        End If
                    End If
                End If
                mds.Clear()
            End If
        End If
        Exit Sub
' An error in any query abandons every later query. For example, a failure on the voucher read
' also skips the room-type lookup.
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds a fresh RPT停车券 from the .rpt under the application's Reports folder and sets each
    ''' named parameter from the form's fields and main_ParamList. It also sets the printer, then
    ''' swaps the report into the viewer. Load, Button5 and Button1 call it whenever the printed
    ''' values change.
    ''' </summary>
    Private Sub InitPrintData()
        On Error GoTo errProc
        ' When printing is off the viewer keeps its previous report source, and GetDefPrintName
        ' then reads that source.
        If main_ParamList.m_blnCarParkingPrintFlag = False Then Exit Sub
        Dim rpt As New RPT停车券
        Dim pdv As ParameterDiscreteValue
        Dim pvs As ParameterValues
        Dim strPrinterName As String
        ' Overwrites m_strSelHotelDay from DateTime1, so DateTime1 must be set before this is
        ' called.
        m_strSelHotelDay = DateTime1.Value.ToString("yyyy-MM-dd")
        ' If the file cannot load, the jump to errProc happens before the viewer is touched, so
        ' the previous report stays shown.
        rpt.FileName = main_ParamList.m_strAppPath & "Reports\RPT停车券.rpt"
        '
        pdv = New CrystalDecisions.Shared.ParameterDiscreteValue
        pvs = New CrystalDecisions.Shared.ParameterValues
        '
        pdv.Value = Trim(main_ParamList.m_strCurrentChainName)
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strHotelName").ApplyCurrentValues(pvs)
        '
        pdv.Value = Trim(main_ParamList.m_strCurrentChainTelNo)
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strHotelTel").ApplyCurrentValues(pvs)
        '
        If m_strCListNo = "0" Then
            pdv.Value = "No."
        Else
            ' Example: m_strCListNo "123" with 1 print gives "No.0000000123-1"; the list number is
            ' zero-padded to 10 digits.
            pdv.Value = "No." & m_strCListNo.PadLeft(10, "0"c) & "-" & Trim(m_intPrintTimes.ToString)
        End If
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strListNo").ApplyCurrentValues(pvs)
        '
        pdv.Value = m_strSelOrderNo
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strOrderNo").ApplyCurrentValues(pvs)
        '
        pdv.Value = m_strSelRoomNo
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strRoomNo").ApplyCurrentValues(pvs)
        '
        pdv.Value = m_strSelManName
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strManName").ApplyCurrentValues(pvs)
        '
        pdv.Value = "¥" & main_ParamList.m_strCarParkingPrice
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strPrice").ApplyCurrentValues(pvs)
        '
        pdv.Value = m_strSelHotelDay
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strValidDay").ApplyCurrentValues(pvs)
        '
        pdv.Value = main_ParamList.m_strCarParkingAddress
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strAddress").ApplyCurrentValues(pvs)
        '
        pdv.Value = main_ParamList.m_strCarParkingTime
        pvs.Clear()
        pvs.Add(pdv)
        ' Parameter names must match those defined in the .rpt. The parking time setting fills the
        ' one called m_strDiningTime, and the parking phone fills m_strRestaurantTel.
        rpt.DataDefinition.ParameterFields("m_strDiningTime").ApplyCurrentValues(pvs)
        '
        pdv.Value = main_ParamList.m_strCarParkingTelNo
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strRestaurantTel").ApplyCurrentValues(pvs)
        '
        pdv.Value = Trim(main_ParamList.m_strUserName)
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strUserName").ApplyCurrentValues(pvs)
        '
        pdv.Value = m_strUsedUser
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strCheckInUser").ApplyCurrentValues(pvs)
        '
        pdv.Value = m_strCarNo
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strCarNo").ApplyCurrentValues(pvs)
        '
        pdv.Value = Now.ToString("yyyy-MM-dd HH:mm")
        pvs.Clear()
        pvs.Add(pdv)
        rpt.DataDefinition.ParameterFields("m_strPrintTime").ApplyCurrentValues(pvs)
        strPrinterName = main_ParamList.m_strCarParkingPrinter
        rpt.PrintOptions.PrinterName = strPrinterName
        ' When this option is off, the paper size defined in the .rpt is kept.
        If main_ParamList.m_blnPrinterDefPagSize = True Then
            rpt.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' The old report is closed and disposed only after the viewer points at the new one, so
        ' the viewer never refers to a disposed document.
        Dim oldRpt As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
        CrystalReportViewer1.ReportSource = rpt
        If Not (oldRpt Is Nothing) Then
            oldRpt.Close()
            oldRpt.Dispose()
        End If
        Exit Sub
errProc:
        ' Errors here are cleared silently, so a failed rebuild leaves the earlier report and its
        ' values in place.
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Copies the four text boxes into main_ParamList, persists them together with the printer
    ''' chosen through Button4, and rebuilds the report so the preview shows the new values.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo errProc
        '重置参数
        main_ParamList.m_strCarParkingPrice = Trim(TextBoxX1.Text)
        main_ParamList.m_strCarParkingAddress = Trim(TextBoxX2.Text)
        main_ParamList.m_strCarParkingTelNo = Trim(TextBoxX3.Text)
        main_ParamList.m_strCarParkingTime = Trim(TextBoxX4.Text)
        '保存设置
        main_ParamList.SaveOnConfigItem("strCarParkingPrice", main_ParamList.m_strCarParkingPrice)
        main_ParamList.SaveOnConfigItem("strCarParkingAddress", main_ParamList.m_strCarParkingAddress)
        main_ParamList.SaveOnConfigItem("strCarParkingTelNo", main_ParamList.m_strCarParkingTelNo)
        main_ParamList.SaveOnConfigItem("strCarParkingTime", main_ParamList.m_strCarParkingTime)
        ' The printer chosen with Button4 is kept in memory only until this line writes it to
        ' config.
        main_ParamList.SaveOnConfigItem("strCarParkingPrinter", main_ParamList.m_strCarParkingPrinter)

        ShowTostMessage(Me, "保存参数成功！", 1000, True)
        '初始化打印信息
        InitPrintData()
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Also reached through the Escape key in KeyDown.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Lets the user pick the voucher printer, starting from the printer of the report currently
    ''' shown.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo errProc
        ' Puts the printer of the current report into the dialog before it opens.
        Dim strPrinterName As String = GetDefPrintName()
        SetDefPrinterName(strPrinterName)
        ' The current report is not rebuilt here. The new printer reaches a report on the next
        ' InitPrintData, which reads m_strCarParkingPrinter.
        If Me.PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            strPrinterName = Me.PrintDialog1.PrinterSettings.PrinterName
            SetDefPrinterName(strPrinterName)
            Me.Text = "电子停车券    " & strPrinterName
            ' Only the in-memory value changes here; Button5 persists it.
            main_ParamList.m_strCarParkingPrinter = strPrinterName
        End If
        Exit Sub
errProc:
        ' Unlike most handlers here, printer-dialog errors are shown to the user.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Reads the printer through late binding on the viewer's ReportSource, which InitPrintData
    ''' sets to a report document.
    ''' </summary>
    Private Function GetDefPrintName() As String
        On Error GoTo errProc
        GetDefPrintName = ""
        ' If ReportSource is Nothing the error is cleared and the "" set above is returned.
        Return CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
errProc:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Any exception from setting the name is swallowed, leaving the dialog's previous printer
    ''' selected.
    ''' </summary>
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo errProc
        PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    '保存记录打印票据信息
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Validates the plate, saves a new voucher, rebuilds the report with its number, prints
        ' when printing is enabled, then reloads the list.
        On Error GoTo errProc
        ' The plate is required and must be at least 5 characters after trimming; shorter input
        ' stops here with nothing saved.
        If Trim(TextBoxX6.Text).Length < 5 Then
            TextBoxX6.Focus()
            ShowTostMessage(Me, "请输入车牌号！", 1000, True)
            Exit Sub
        End If
        '
        If SaveBreakFastInform() = True Then
            ' Clearing the box does not blank the printed plate, because SaveBreakFastInform
            ' already copied it into m_strCarNo.
            TextBoxX6.Text = ""
            ' Rebuilt after the save so the report carries the new m_strCListNo and a print count
            ' of 1. For example, new ListNo 57 prints "No.0000000057-1".
            InitPrintData()
            ' With printing off, InitPrintData returned early, so the voucher is saved but nothing
            ' is printed.
            If main_ParamList.m_blnCarParkingPrintFlag = True Then  '打印票据
                PrintBreakFast()
            End If
            ' Reloads the list so the new voucher row appears, ordered by ListNo.
            RefreshBreakFastList()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Prints the report currently in the viewer, then raises the stored print count of voucher
    ''' m_strCListNo by one.
    ''' </summary>
    Private Sub PrintBreakFast()
        On Error GoTo errProc
        ' Prints one collated copy of pages 1 to 200.
        CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        '更新打印次数
        sqlstr = "UPDATE TR_Room_Parking_List SET PrintTimes=PrintTimes+1 WHERE ListNo=" & m_strCListNo
        RunCommSql(sqlstr, False, True, False)
        Exit Sub
errProc:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub
    ''---------------------------------------------------------------------------------------------
    Private Function SaveBreakFastInform() As Boolean
        On Error GoTo errProc
        Dim strTemp As String = "0"
        ' Stays False only when an error jumps to errProc; a normal run always returns True.
        SaveBreakFastInform = False
        ' Captured before Button1 clears the text box, so the rebuilt report still has the plate.
        m_strCarNo = Trim(TextBoxX6.Text)
        '专递服务单据信息
        sqlstr = "EXECUTE TR_RoomCarParkingNew '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'," & Trim(m_strBListNo) & ",'"
        ' The validity date is sent as a yyyy-MM-dd literal taken from DateTime1, which
        ' InitOrderInform set to the hotel day plus one.
        sqlstr = sqlstr & DateTime1.Value.ToString("yyyy-MM-dd") & "','"
        sqlstr = sqlstr & Replace(main_ParamList.m_strCarParkingPrice, "'", "''") & "','" & Replace(main_ParamList.m_strCarParkingAddress, "'", "''") & "','" & Replace(main_ParamList.m_strCarParkingTelNo, "'", "''") & "','"
        sqlstr = sqlstr & Replace(main_ParamList.m_strCarParkingTime, "'", "''") & "','" & Replace(main_ParamList.m_strUserName, "'", "''") & "','" & Replace(Trim(m_strCarNo), "'", "''") & "',0"
        If Not (mds Is Nothing) Then mds.Clear()
        ' The procedure is run through GetDateSet so its result set can be read back.
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0)("CListNo")) = False Then
                        strTemp = Trim(mds.Tables(0).Rows(0)("CListNo").ToString)
                    End If
                End If
            End If
            ' The DataSet is cleared whether or not a CListNo was found.
            mds.Clear()
        End If
        ' A newly saved voucher is treated as printed once, so its printed number ends in "-1".
        m_intPrintTimes = 1
        ' If the procedure returns no CListNo row, this falls back to "0", and the report then
        ' shows only "No.".
        m_strCListNo = strTemp
        Return True
errProc:
        Err.Clear()
        ' Returns the False set at the top, so Button1 skips printing and refreshing.
        Return SaveBreakFastInform
    End Function

    ''' <summary>
    ''' Reloads every voucher of m_strBListNo into ListView1. The row's text is TradeTime, then
    ''' subitems 1 to 8 are order, room, plate, validity date, print count, issuer, used mark and
    ''' used time, and Tag holds ListNo.
    ''' </summary>
    Private Sub RefreshBreakFastList()
        On Error GoTo errProc
        Dim i, k As Integer
        Dim strTemp As String
        Dim datTemp As Date
        Dim litItem As ListViewItem
        Dim intIndex As Integer = 0
        ' Keeps the selected row index across the reload. If the list shrinks below it, no row is
        ' selected.
        If ListView1.SelectedItems.Count > 0 Then
            intIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Only vouchers of this booking list are shown, oldest first by ListNo.
        sqlstr = "SELECT ListNo,TradeTime,Order_No,Room_No,Meal_Date,PrintTimes,UserName,UsedFlag,UsedTime,CarNo FROM TR_Room_Parking_List WHERE BListNo=" & Trim(m_strBListNo)
        sqlstr = sqlstr & " Order By ListNo ASC"
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                ' k becomes the last row index, so the loop covers rows 0 to k.
                k = mds.Tables(0).Rows.Count
                If k > 0 Then
                    k = k - 1
                    For i = 0 To k
                        litItem = New ListViewItem
                        If IsDBNull(mds.Tables(0).Rows(i)("TradeTime")) = False Then
                            datTemp = mds.Tables(0).Rows(i)("TradeTime")
                            litItem.Text = datTemp.ToString("yyyy-MM-dd HH:mm")
                        Else
                            ' A " " placeholder is added for each null so every row keeps the same
                            ' subitem positions, which Button6 reads by index.
                            litItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Order_No")) = False Then
                            litItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Order_No")))
                        Else
                            litItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Room_No")) = False Then
                            litItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Room_No")))
                        Else
                            litItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("CarNo")) = False Then
                            litItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("CarNo")))
                        Else
                            litItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Meal_Date")) = False Then
                            datTemp = mds.Tables(0).Rows(i)("Meal_Date")
                            litItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd"))
                        Else
                            litItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("PrintTimes")) = False Then
                            litItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("PrintTimes").ToString))
                        Else
                            litItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("UserName")) = False Then
                            litItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("UserName")))
                        Else
                            litItem.SubItems.Add(" ")
                        End If
                        '使用标记
                        strTemp = " "
                        If IsDBNull(mds.Tables(0).Rows(i)("UsedFlag")) = False Then
                            ' Any positive UsedFlag counts as used, matching the test in
                            ' InitOrderInform.
                            If mds.Tables(0).Rows(i)("UsedFlag") > 0 Then
                                strTemp = "使用"
                            End If
                        End If
                        litItem.SubItems.Add(strTemp)
                        If IsDBNull(mds.Tables(0).Rows(i)("UsedTime")) = False Then
                            datTemp = mds.Tables(0).Rows(i)("UsedTime")
                            ' Years before 2001 are shown blank, so such a value counts as "not
                            ' used".
                            If datTemp.Year < 2001 Then
                                litItem.SubItems.Add(" ")
                            Else
                                litItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            litItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("ListNo")) = False Then
                            ' The Tag holds the voucher ListNo that Button6 uses for the delete;
                            ' "0" when it is null.
                            litItem.Tag = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            litItem.Tag = "0"
                        End If
                        ListView1.Items.Add(litItem)
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' For example, a saved index 2 re-selects the third row when three or more rows reload,
        ' and selects nothing when only two do.
        If ListView1.Items.Count > intIndex Then
            ListView1.Items(intIndex).Selected = True
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Marks the current voucher used after confirmation, records who did it, logs the action and
    ''' closes the form.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo errProc
        If MsgBox("确实要使用完成该停车券吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
            ' The used time comes from the database server clock (GetDate()), not from the PC.
            sqlstr = "UPDATE TR_Room_Parking_List SET UsedFlag=1,UsedTime=GetDate(),UsedMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE ListNo=" & m_strCListNo
            ' Only a successful update logs, disables the button, sets the update flag and closes.
            ' On failure the form stays open unchanged.
            If RunCommSql(sqlstr, True, False, False) Then
                WriteUsedInform("停车券使用,房号:" & m_strSelRoomNo & ",流水号:" & m_strCListNo)
                Button3.Enabled = False  '清除使用标记
                m_blnUpdateFlag = True
                ' Closes right after marking, leaving m_blnUpdateFlag True on the closed form.
                Me.Close()
            End If
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Deletes the selected list row's voucher if it is not marked used, logs the delete and
    ''' reloads the list.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo errProc
        Dim strListNo, strBListNo, strRoomNo As String
        ' With no row selected, the click does nothing.
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                ' Column 7 is the "使用" column filled by RefreshBreakFastList; its subitem order
                ' must match the designer column order, or this check reads the wrong field.
                If Trim(ListView1.SelectedItems(0).SubItems(7).Text) = "使用" Then
                    ShowTostMessage(Me, "该停车券记录已使用,不能删除！", 1500, True)
                    Exit Sub
                End If
                '
                strListNo = Trim(ListView1.SelectedItems(0).Tag)
                ' SubItems(1) holds the order number from the list, not a BListNo; it only feeds
                ' the log text.
                strBListNo = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                strRoomNo = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
                If MsgBox("确实要删除选择的停车券记录吗？", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "提示") = MsgBoxResult.Yes Then
                    ' UsedFlag=0 is checked again in the DELETE, so a voucher marked used
                    ' elsewhere after the list was loaded is not removed.
                    sqlstr = "DELETE FROM TR_Room_Parking_List WHERE UsedFlag=0 AND ListNo=" & strListNo
                    ' The log entry is written only when the delete command reports success.
                    If RunCommSql(sqlstr, True, False, False) Then
                        WriteUsedInform("删除停车券,单号:" & strBListNo & ",房号:" & strRoomNo & ",流水号:" & strListNo)
                    End If
                    ' Refreshes even when the delete fails, so the list always shows the current
                    ' table state.
                    RefreshBreakFastList()
                End If
            End If
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Runs once after Load enables the timer, and only to move focus to the plate box.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error GoTo errProc
        ' Disabled first so the tick runs only once.
        Timer1.Enabled = False
        ' Skipped when the plate box is disabled.
        If TextBoxX6.Enabled = True Then
            ' Focus is set from this short timer after the form is shown, since focus does not
            ' take while the form is still loading.
            TextBoxX6.Focus()
        End If
        Exit Sub
errProc:
        Err.Clear()
    End Sub
End Class
