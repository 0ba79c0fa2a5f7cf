''' <summary>
''' Shows a stock-in bill as a report and lets the user preview, print, export, zoom it and pick a
''' printer. The caller sets m_strSBillNo before the form loads. Load then calls InitPrintData,
''' which reads the bill header from TR_Stock_Bill into report parameters, binds the
''' TR_Stock_Bill_Item rows as the report's data, and hands the report to CrystalReportViewer1.
''' Every later button works through the viewer's ReportSource, and FormClosed detaches and disposes
''' that report. The shared main_ParamList supplies the user, the chain details and the printer
''' name, and the module-level sqlstr and mds carry each query and its result.
''' </summary>
Public Class frmStockOrderInPrint
    ''' <summary>
    ''' Bill number whose header and item rows are printed. It must be assigned before the form is
    ''' shown, because Load reads it at once; it is trimmed there, and its single quotes are doubled
    ''' when it is put into SQL.
    ''' </summary>
    Public m_strSBillNo As String

    ''' <summary>
    ''' Shortcuts go through the button click handlers and only while the button is enabled, so
    ''' disabling a button also blocks its key: Escape closes and F1 prints and closes.
    ''' </summary>
    Private Sub frmStockOrderInPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then Button1_Click(sender, e)
        End If
    End Sub
    Private Sub frmStockOrderInPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Any error here is dropped silently and the form stays open; InitPrintData has its own
        ' handler, so its failures never reach this one.
        On Error GoTo ErrorHandler

        m_strSBillNo = Trim(m_strSBillNo)
        Call InitPrintData()
        ' The title is set after InitPrintData, so it shows the configured printer name even when
        ' no report could be built.
        Me.Text = "入库单打印   " & Trim(main_ParamList.m_strStockInPrinterName)

        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub frmStockOrderInPrint_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo ErrorHandler
        ' Keeps the viewer filling the form with fixed right and bottom margins; for a form 800
        ' wide with the viewer at Left 10, the width becomes 800 - 10 - 7 = 783.
        CrystalReportViewer1.Width = Me.Width - CrystalReportViewer1.Left - 7
        CrystalReportViewer1.Height = Me.Height - CrystalReportViewer1.Top - 26
        ItemPanel1.Width = Me.Width - ItemPanel1.Left - 7
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' Builds the report in two queries: the header row supplies single values for the parameters,
    ''' and the item rows become the report's table. If the header row is missing, every header
    ''' parameter keeps its default of an empty string or zero, and the report is still shown.
    ''' </summary>
    Private Sub InitPrintData()
        On Error GoTo ErrorHandler
        Dim strUser As String = Trim(main_ParamList.m_strUserName)
        ' Print time is taken once, to the minute, and passed as the strPrintTime parameter.
        Dim dtmSys As Date = Now
        Dim strSysTime As String = dtmSys.ToString("yyyy-MM-dd HH:mm")
        Dim strChainNo As String = Trim(main_ParamList.m_strCurrentChainNo)
        Dim strChainName As String = Trim(main_ParamList.m_strCurrentChainName)
        Dim strChainTelNo As String = Trim(main_ParamList.m_strCurrentChainTelNo)
        Dim strChainAddress As String = Trim(main_ParamList.m_strCurrentChainAddres)
        Dim blnReadOK As Boolean = False
        Dim MyReports As New RPT入库单
        ' The report file is loaded from the Reports folder under the application path, so the
        ' path in m_strAppPath must end with a separator.
        MyReports.FileName = main_ParamList.m_strAppPath & "Reports\RPT入库单.rpt"
        Dim strBillNo As String = Trim(m_strSBillNo)
        Dim strBillDate As String = ""
        Dim strTradeTime As String = ""
        Dim strCompany As String = ""
        Dim strStockName As String = ""
        Dim strBuyer As String = ""
        Dim strOrderNo As String = ""
        Dim strRemarks As String = ""
        Dim dSumCount As Double = 0
        Dim dSumValue As Double = 0
        Dim strTradeMan As String = ""

        Dim dtmTemp As Date
        Dim strDepartNo As String

        ' Doubling single quotes keeps the bill number inside the SQL literal; for example A'1 is
        ' sent as 'A''1'. Only the first returned row is read.
        sqlstr = "SELECT BillDate,TradeTime,TradeMan,InCompNo,InCompName,StockName,InBuyer,OrderNo,Remarks,ItemCount,ItemValue FROM TR_Stock_Bill WHERE Bill_No='" & Replace(Trim(m_strSBillNo), "'", "''") & "'"
        ' Clears the previous result before mds is replaced by the new query.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("BillDate")) Then
                        dtmTemp = mds.Tables(0).Rows(0)("BillDate")
                        strBillDate = dtmTemp.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeTime")) Then
                        dtmTemp = mds.Tables(0).Rows(0)("TradeTime")
                        strTradeTime = dtmTemp.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) Then
                        strTradeMan = Trim(mds.Tables(0).Rows(0)("TradeMan"))
                    End If
                    ' The company text joins number and name with a bar: InCompNo D01 and
                    ' InCompName Main give D01|Main; a null name gives D01, and a null number with
                    ' name Main gives |Main.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("InCompNo")) Then
                        strDepartNo = Trim(mds.Tables(0).Rows(0)("InCompNo"))
                    Else
                        strDepartNo = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("InCompName")) Then
                        strDepartNo = strDepartNo & "|" & Trim(mds.Tables(0).Rows(0)("InCompName"))
                    End If
                    strCompany = strDepartNo
                    If Not IsDBNull(mds.Tables(0).Rows(0)("StockName")) Then
                        strStockName = Trim(mds.Tables(0).Rows(0)("StockName"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("InBuyer")) Then
                        strBuyer = Trim(mds.Tables(0).Rows(0)("InBuyer"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("OrderNo")) Then
                        strOrderNo = Trim(mds.Tables(0).Rows(0)("OrderNo"))
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then
                        strRemarks = Trim(mds.Tables(0).Rows(0)("Remarks"))
                    End If
                    ' Totals come from the header's stored ItemCount and ItemValue, not from
                    ' summing the item rows, so the two can differ if the tables disagree.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemCount")) Then
                        dSumCount = mds.Tables(0).Rows(0)("ItemCount")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("ItemValue")) Then
                        dSumValue = mds.Tables(0).Rows(0)("ItemValue")
                    End If
                End If
            End If
            ' The header values are already copied into locals, so mds can be cleared before it is
            ' reused for the items.
            mds.Clear()
        End If
        sqlstr = "SELECT TradeTime,Item_No,Item_Name,Item_Unite,Item_Price,Item_Type,Item_Spec,Item_CountIn,Item_ValueIn,Remarks"
        ' Ordering by Item_No fixes the line order the report receives.
        sqlstr = sqlstr & " FROM TR_Stock_Bill_Item WHERE Bill_No='" & Replace(Trim(m_strSBillNo), "'", "''") & "' ORDER BY Item_No ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Success only needs a table to come back; a bill with no item rows still yields a
                ' report with no lines.
                blnReadOK = True
            End If
        End If
        ' If the items could not be read, the report is released and the viewer is left empty
        ' without any message.
        If blnReadOK = False Then
            MyReports.Close()
            MyReports.Dispose()
            Exit Sub
        End If

        ' The data source is bound before the parameters are applied, on the same report object.
        MyReports.SetDataSource(mds.Tables(0))
        Dim ParameterFieldInfo As New CrystalDecisions.Shared.ParameterDiscreteValue()
        Dim CurrentParameterValues As New CrystalDecisions.Shared.ParameterValues
        ParameterFieldInfo.Value = Trim(strBillNo)
        CurrentParameterValues.Add(ParameterFieldInfo)
        ' The same value object and collection are reused for every parameter, so the collection is
        ' emptied and each value set before its ApplyCurrentValues call. Each name must exist in the
        ' report, or the error handler shows a message and the viewer gets no report.
        MyReports.DataDefinition.ParameterFields("strBillNo").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strBillDate)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strBillDate").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strTradeTime)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strTradeTime").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strCompany)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strCompany").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strStockName)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strStockName").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strBuyer)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strBuyer").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strOrderNo)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strOrderNo").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strRemarks)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strRemarks").ApplyCurrentValues(CurrentParameterValues)

        ' The two totals are passed as Double values, unlike the other parameters, which are
        ' trimmed strings.
        ParameterFieldInfo.Value = dSumCount
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("fltSumCount").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = dSumValue
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("fltSumValue").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strSysTime)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strPrintTime").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strUser)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strPrintMan").ApplyCurrentValues(CurrentParameterValues)

        ' strChainNo was already trimmed when it was declared.
        ParameterFieldInfo.Value = strChainNo
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strChainNo").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strChainName)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strChainName").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strChainTelNo)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strChainTelNo").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strChainAddress)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strChainAddress").ApplyCurrentValues(CurrentParameterValues)

        ParameterFieldInfo.Value = Trim(strTradeMan)
        CurrentParameterValues.Clear()
        CurrentParameterValues.Add(ParameterFieldInfo)
        MyReports.DataDefinition.ParameterFields("strTradeMan").ApplyCurrentValues(CurrentParameterValues)

        ' A printer is set only when one is configured; otherwise the report keeps the printer
        ' stored with it.
        Dim strPrinterName As String = main_ParamList.m_strStockInPrinterName
        If strPrinterName.Length > 0 Then
            MyReports.PrintOptions.PrinterName = strPrinterName
        End If
        ' Once the viewer holds the report, FormClosed disposes it, not this method.
        CrystalReportViewer1.ReportSource = MyReports
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        ' On failure the report is released only if the viewer does not already show it, so the
        ' viewer never holds a disposed report.
        If Not MyReports Is Nothing And Not MyReports Is CrystalReportViewer1.ReportSource Then
            MyReports.Close()
            MyReports.Dispose()
        End If
        Exit Sub
    End Sub
    Private Sub frmStockOrderInPrint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' The report is detached from the viewer before it is closed and disposed, so the viewer
        ' does not keep a disposed document.
        Dim objReport As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        CrystalReportViewer1.ReportSource = Nothing
        If Not objReport Is Nothing Then
            objReport.Close()
            objReport.Dispose()
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrorHandler

        ' Prints one collated copy of pages 1 to 200 on the report's current printer, then closes
        ' the form. If there is no report, the error is shown and the form stays open.
        Me.CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Me.Close()
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        Exit Sub

    End Sub
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Uses the viewer's own print dialog, and the form stays open afterwards.
        Me.CrystalReportViewer1.PrintReport()
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.CrystalReportViewer1.ExportReport()
    End Sub
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        ' Applies the zoom written on ButtonX3 itself: text 150% is stripped to 150, parsed, and
        ' passed to Zoom. Bad text or an empty viewer is ignored.
        On Error GoTo ErrorHandler
        Dim strZoom As String
        Dim lngZoom As Integer
        strZoom = ButtonX3.Text
        strZoom = Replace(strZoom, "%", "")
        lngZoom = main_ParamList.StringToLong(strZoom)
        Me.CrystalReportViewer1.Zoom(lngZoom)
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo ErrorHandler
        ' Each preset sets the viewer zoom and writes the same value into ButtonX3, so clicking
        ' ButtonX3 later reapplies it.
        Me.CrystalReportViewer1.Zoom(400)
        ButtonX3.Text = "400%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo ErrorHandler
        Me.CrystalReportViewer1.Zoom(300)
        ButtonX3.Text = "300%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo ErrorHandler
        Me.CrystalReportViewer1.Zoom(200)
        ButtonX3.Text = "200%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo ErrorHandler
        Me.CrystalReportViewer1.Zoom(150)
        ButtonX3.Text = "150%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo ErrorHandler
        Me.CrystalReportViewer1.Zoom(120)
        ButtonX3.Text = "120%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo ErrorHandler
        Me.CrystalReportViewer1.Zoom(100)
        ButtonX3.Text = "100%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo ErrorHandler
        Me.CrystalReportViewer1.Zoom(75)
        ButtonX3.Text = "75%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo ErrorHandler
        Me.CrystalReportViewer1.Zoom(50)
        ButtonX3.Text = "50%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo ErrorHandler
        Me.CrystalReportViewer1.Zoom(25)
        ButtonX3.Text = "25%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo ErrorHandler
        ' This passes zoom value 1 but shows 100% on ButtonX3, so a later click on ButtonX3
        ' applies 100 rather than 1.
        Me.CrystalReportViewer1.Zoom(1)
        ButtonX3.Text = "100%"
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo ErrorHandler
        ' The dialog is first set to the report's current printer, so it opens on that printer; if
        ' there is no report, an empty name is passed.
        Dim strPrint As String = GetDefPrintName()
        SetDefPrinterName(strPrint)
        ' Only a confirmed choice is kept; on Cancel the title, the setting and the report all
        ' stay unchanged.
        If PrintDialog1.ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
            strPrint = PrintDialog1.PrinterSettings.PrinterName
            SetDefPrinterName(strPrint)
            Me.Text = "入库单打印    " & strPrint
            ' Storing the choice in main_ParamList makes stock-in print forms loaded later in the
            ' session use the same printer.
            main_ParamList.m_strStockInPrinterName = strPrint
            If Not CrystalReportViewer1.ReportSource Is Nothing Then
                CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = strPrint
            End If
        End If
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
        Exit Sub
    End Sub
    ''' <summary>
    ''' The result is set to an empty string before the report is accessed, so an error, such as
    ''' having no report, returns that empty string.
    ''' </summary>
    Private Function GetDefPrintName() As String
        On Error GoTo ErrorHandler
        GetDefPrintName = ""
        Return CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
ErrorHandler:
        Err.Clear()
        Exit Function
    End Function
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo ErrorHandler
        ' An invalid printer name or any other error while setting it is ignored.
        PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
ErrorHandler:
        Err.Clear()
        Exit Sub
    End Sub
End Class
