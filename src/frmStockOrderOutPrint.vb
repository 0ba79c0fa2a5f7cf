' Shows one stock-out bill in a Crystal Reports viewer and lets the user zoom, export, pick a
' printer and print it. The caller sets m_strSBillNo before the form loads. Load trims it and
' calls InitPrintData, which reads the bill header and its item lines from the database. The item
' lines become the report's data, and the header values, store details and current user become
' report parameters before the report is handed to the viewer. Every later action works on the
' viewer's ReportSource, and the printer chosen here is written back to
' main_ParamList.m_strStockOutPrinterName, which the title and InitPrintData read.
Imports DevComponents.DotNetBar
Imports CrystalDecisions.Shared

Public Class frmStockOrderOutPrint
    ''' <summary>
    ''' Bill number of the bill to print; it must be set before Load runs, because Load trims it and
    ''' both queries in InitPrintData filter on it.
    ''' </summary>
    Public m_strSBillNo As String

    ''' <summary>
    ''' Keyboard shortcuts mirror the two buttons: Escape runs the close button and F1 runs
    ''' print-and-close, each only while that button is enabled, so a disabled button cannot be
    ''' triggered from the keyboard.
    ''' </summary>
    Private Sub frmStockOrderOutPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.Button2.Enabled = True Then
                Me.Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Me.Button1_Click(sender, e)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The viewer is detached from the report before the report is closed and disposed, so the
    ''' viewer is never left pointing at a disposed document. If no report was loaded (InitPrintData
    ''' exited early or failed), the TryCast yields Nothing and nothing is released.
    ''' </summary>
    Private Sub frmStockOrderOutPrint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim rptOld As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(Me.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If rptOld IsNot Nothing Then
            Me.CrystalReportViewer1.ReportSource = Nothing
            rptOld.Close()
            rptOld.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Errors in this handler are cleared silently. InitPrintData has its own handler that shows a
    ''' message box, so a failed query or report load surfaces there and the form still opens, with
    ''' an empty viewer.
    ''' </summary>
    Private Sub frmStockOrderOutPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L0
        Me.m_strSBillNo = Trim(Me.m_strSBillNo)
        Me.InitPrintData()
        ' The title shows the configured stock-out printer name; it is blank when no printer is
        ' configured.
        Me.Text = "出库单打印   " & Trim(main_ParamList.m_strStockOutPrinterName)

        Exit Sub
L0:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The viewer and the top panel are stretched to the form's right edge, and the viewer also to
    ''' its bottom edge, keeping fixed margins. For example, a form 800 wide with the viewer at Left
    ''' 10 gives a viewer width of 800 - 10 - 7 = 783.
    ''' </summary>
    Private Sub frmStockOrderOutPrint_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo L0

        Me.CrystalReportViewer1.Width = Me.Width - Me.CrystalReportViewer1.Left - 7
        Me.CrystalReportViewer1.Height = Me.Height - Me.CrystalReportViewer1.Top - 26
        Me.ItemPanel1.Width = Me.Width - Me.ItemPanel1.Left - 7
        Exit Sub
L0:
        Err.Clear()
    End Sub

    '初始化打印信息
    Private Sub InitPrintData()
        On Error GoTo L0

        Dim mrpt As RPT出库单
        Dim mblnOK As Boolean
        Dim mdtmP As Date
        Dim mdtmValue As ParameterDiscreteValue
        Dim mdtmParamValues As ParameterValues
        Dim mstrUserName, mstrSBillNo, mstrSBillDate, mstrTradeTime As String, mstrDepartName As String, mstrStockName As String, mstrReciveMan As String, mstrOrderNo As String, mstrRemarks As String
        Dim mstrTime, mstrChainNo, mstrChainName, mstrChainTelNo, mstrChainAddres As String, mFltCount, mFltValue As Double, mstrTradeMan As String

        ' Store details and the current user are captured once, when the report is built, so they
        ' reflect the values at load time, not at print time.
        mstrUserName = Trim(main_ParamList.m_strUserName)
        mstrTime = Now.ToString("yyyy-MM-dd HH:mm")
        mstrChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        mstrChainName = Trim(main_ParamList.m_strCurrentChainName)
        mstrChainTelNo = Trim(main_ParamList.m_strCurrentChainTelNo)
        mstrChainAddres = Trim(main_ParamList.m_strCurrentChainAddres)

        mblnOK = False
        mrpt = New RPT出库单
        Dim mstrPrinterName As String
        ' The report layout is loaded from the Reports folder under the application path, so that
        ' file must sit beside the program.
        mrpt.FileName = main_ParamList.m_strAppPath & "Reports\RPT出库单.rpt"
        mstrSBillNo = Trim(Me.m_strSBillNo)
        ' Every header value starts empty or zero, so a missing header row or a NULL column still
        ' leaves a valid value for each report parameter.
        mstrSBillDate = ""
        mstrTradeTime = ""
        mstrDepartName = ""
        mstrStockName = ""
        mstrReciveMan = ""
        mstrOrderNo = ""
        mstrRemarks = ""
        mFltCount = 0
        mFltValue = 0
        mstrTradeMan = ""

        ''''''汇总信息
        sqlstr = "SELECT BillDate,TradeTime,TradeMan,OutDepartName,StockName,OutReciveMan,OrderNo,Remarks,ItemCount,ItemValue FROM TR_Stock_Bill WHERE Bill_No='" & Replace(Trim(Me.m_strSBillNo), "'", "''") & "'"
        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                ' Only the first row is read; when no header row matches, the defaults set above
                ' are passed to the report unchanged.
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BillDate")) Then
                        ' Dates are rendered as year-month-day and 24-hour hours:minutes; seconds
                        ' are dropped.
                        mdtmP = mds.Tables(0).Rows(0)("BillDate")
                        mstrSBillDate = mdtmP.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) Then
                        mdtmP = mds.Tables(0).Rows(0)("TradeTime")
                        mstrTradeTime = mdtmP.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) Then mstrTradeMan = Trim(mds.Tables(0).Rows(0)("TradeMan"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("OutDepartName")) Then mstrDepartName = Trim(mds.Tables(0).Rows(0)("OutDepartName"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("StockName")) Then mstrStockName = Trim(mds.Tables(0).Rows(0)("StockName"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("OutReciveMan")) Then mstrReciveMan = Trim(mds.Tables(0).Rows(0)("OutReciveMan"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("OrderNo")) Then mstrOrderNo = Trim(mds.Tables(0).Rows(0)("OrderNo"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then mstrRemarks = Trim(mds.Tables(0).Rows(0)("Remarks"))
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemCount")) Then mFltCount = mds.Tables(0).Rows(0)("ItemCount")
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemValue")) Then mFltValue = mds.Tables(0).Rows(0)("ItemValue")
                End If
            End If
            ' The header dataset is emptied here because mds is reused for the item query next.
            mds.Clear()
        End If
        ''''''出库明细单
        sqlstr = "SELECT TradeTime,Item_No,Item_Name,Item_Unite,Item_Price,Item_Type,Item_Spec,Item_CountOut,Item_ValueOut,Remarks"
        ' Item lines are ordered by Item_No so the printed rows follow the item numbers.
        sqlstr = sqlstr & " FROM TR_Stock_Bill_Item WHERE Bill_No='" & Replace(Trim(Me.m_strSBillNo), "'", "''") & "' ORDER BY Item_No ASC"
        If (Not mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If (Not mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                ' Success only requires that the item query returned a table. A bill with zero
                ' item lines still produces a report showing the header and no rows.
                mblnOK = True
            End If
        End If

        ' On failure the report object is released and the viewer keeps no ReportSource, so the
        ' print and printer buttons later fail into their own error handlers.
        If Not mblnOK Then
            mrpt.Close()
            mrpt.Dispose()
            Exit Sub
        End If

        mrpt.SetDataSource(mds.Tables(0))
        ' One discrete value and one value collection are reused for every parameter. Each block
        ' clears the collection and adds the value, so each field receives a single value.
        mdtmValue = New ParameterDiscreteValue
        mdtmParamValues = New ParameterValues

        mdtmValue.Value = Trim(mstrSBillNo)
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strBillNo").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = Trim(mstrSBillDate)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strBillDate").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = Trim(mstrTradeTime)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strTradeTime").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = Trim(mstrDepartName)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strDepartName").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = Trim(mstrStockName)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strStockName").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = Trim(mstrReciveMan)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strReciveMan").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = Trim(mstrOrderNo)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strOrderNo").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = Trim(mstrRemarks)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strRemarks").ApplyCurrentValues(mdtmParamValues)
        ' The two totals are passed as numbers, not trimmed strings, and default to 0 when the
        ' header row lacks them.
        mdtmValue.Value = mFltCount
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("fltSumCount").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = mFltValue
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("fltSumValue").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = Trim(mstrTime)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strPrintTime").ApplyCurrentValues(mdtmParamValues)
        mdtmValue.Value = Trim(mstrUserName)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strPrintMan").ApplyCurrentValues(mdtmParamValues)
        ' Unlike the other text parameters, the store number is passed without a second trim; it
        ' was already trimmed when read from main_ParamList.
        mdtmValue.Value = mstrChainNo
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strChainNo").ApplyCurrentValues(mdtmParamValues)

        mdtmValue.Value = Trim(mstrChainName)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strChainName").ApplyCurrentValues(mdtmParamValues)

        mdtmValue.Value = Trim(mstrChainTelNo)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strChainTelNo").ApplyCurrentValues(mdtmParamValues)

        mdtmValue.Value = Trim(mstrChainAddres)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strChainAddress").ApplyCurrentValues(mdtmParamValues)

        mdtmValue.Value = Trim(mstrTradeMan)
        mdtmParamValues.Clear()
        mdtmParamValues.Add(mdtmValue)
        mrpt.DataDefinition.ParameterFields("strTradeMan").ApplyCurrentValues(mdtmParamValues)

        ' A configured stock-out printer overrides the printer stored in the report. An empty name
        ' leaves the report's own setting in place.
        mstrPrinterName = main_ParamList.m_strStockOutPrinterName
        If mstrPrinterName.Length > 0 Then
            mrpt.PrintOptions.PrinterName = mstrPrinterName
        End If

        ' Assigning the source last means the viewer only ever shows a fully parameterised report.
        Me.CrystalReportViewer1.ReportSource = mrpt

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo L0
        ' Prints one collated copy of pages 1 through 200 on the report's current printer and then
        ' closes the form. With no report loaded, the late-bound call fails and the error is shown
        ' instead.
        Me.CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Me.Close()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' These two buttons hand printing and exporting to the viewer's own built-in dialogs.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Me.CrystalReportViewer1.PrintReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.CrystalReportViewer1.ExportReport()
    End Sub

    '缩放
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo L0

        Dim fltPercent As Integer, mstr As String

        mstr = Me.ButtonX3.Text
        mstr = Replace(mstr, "%", "")
        fltPercent = main_ParamList.StringToLong(mstr)
        Me.CrystalReportViewer1.Zoom(fltPercent)
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Each preset menu item zooms the viewer and writes the same percentage into the zoom box, so
    ''' the box always matches the last preset chosen.
    ''' </summary>
    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(400)
        Me.ButtonX3.Text = "400%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(300)
        Me.ButtonX3.Text = "300%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(200)
        Me.ButtonX3.Text = "200%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(150)
        Me.ButtonX3.Text = "150%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(120)
        Me.ButtonX3.Text = "120%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(100)
        Me.ButtonX3.Text = "100%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(75)
        Me.ButtonX3.Text = "75%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(50)
        Me.ButtonX3.Text = "50%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(25)
        Me.ButtonX3.Text = "25%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' This item passes 1 to Zoom rather than a percentage and sets the zoom box text to "100%".
    ''' </summary>
    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo L0

        Me.CrystalReportViewer1.Zoom(1)
        Me.ButtonX3.Text = "100%"
        Exit Sub
L0:
        Err.Clear()
    End Sub
    '打印机选择
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo L0

        Dim mstrPrinterName As String

        mstrPrinterName = GetDefPrintName()
        SetDefPrinterName(mstrPrinterName)

        If Me.PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            mstrPrinterName = Me.PrintDialog1.PrinterSettings.PrinterName
            SetDefPrinterName(mstrPrinterName)
            If Not Me.CrystalReportViewer1.ReportSource Is Nothing Then
                ' The late-bound PrintOptions is only touched when a report is loaded, so
                ' cancelling or having no report leaves everything unchanged.
                Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = mstrPrinterName
            End If

            Me.Text = "出库单打印    " & mstrPrinterName
            ' The chosen printer is stored in the shared parameter list, shown in the title bar
            ' and applied to the report shown.
            main_ParamList.m_strStockOutPrinterName = mstrPrinterName
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '获得当前报表的打印机名称
    Private Function GetDefPrintName() As String
        On Error GoTo L0
        Dim mobjOB As Object

        GetDefPrintName = ""
        mobjOB = Me.CrystalReportViewer1.ReportSource
        GetDefPrintName = mobjOB.PrintOptions.PrinterName

        Exit Function
L0:
        Err.Clear()
    End Function

    '设置默认打印机
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo L0

        Me.PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName

        Exit Sub
L0:
        Err.Clear()
    End Sub

End Class
