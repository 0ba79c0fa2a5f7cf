' Shows and prints a member top-up receipt through a Crystal Reports viewer. The caller fills the
' public m_ fields, then the form loads and InitPrintData reads the top-up's Remarks row by list
' number. It builds the report from those fields and the shared main_ParamList settings, then
' hands it to CrystalReportViewer1. The print, export, zoom and printer buttons all act on that
' viewer's ReportSource, and FormClosed closes and disposes it. Most handlers clear errors
' silently; only report building, Button1 printing and printer choice show a message box.
Imports CrystalDecisions.Shared
Public Class frmVIPPayForPrint
    ''' <summary>
    ''' The caller must set all these fields before the form loads, because InitPrintData reads them
    ''' once; later changes never reach the report. The three amounts stay strings here and are
    ''' converted to Double only when passed to the report.
    ''' </summary>
    Public m_strPayType As String   '充值类型
    Public m_strPayFor As String    '实缴金额
    Public m_strPayFree As String   '赠送金额
    Public m_strVIPLeave As String  '会员余额
    Public m_strVIPNo As String
    Public m_strVIPName As String
    Public m_strVIPSubNo As String
    Public m_strVIPSubName As String
    Public m_strVIPChainNo As String
    Public m_strVIPChainName As String
    Public m_strVIPType As String
    Public m_strSalerName As String
    ''' <summary>
    ''' Printed as the transaction time; the separate print time is taken from Now when the report
    ''' is built.
    ''' </summary>
    Public m_datPayForDate As Date
    ''' <summary>
    ''' Serves twice: as the key for the Remarks lookup and as the printed receipt number when no
    ''' usable PayID is found.
    ''' </summary>
    Public m_strListNo As String

    Private m_strDefPrinterName As String

    Private Sub frmVIPPayForPrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape and F1 reuse the button handlers, so a disabled button also blocks its shortcut.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then
            If Button2.Enabled Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = System.Windows.Forms.Keys.F1 Then
            If Button1.Enabled Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmVIPPayForPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo Err_Handle
        ' InitPrintData reports its own errors; a failure here, such as reading main_ParamList, is
        ' cleared and the form still opens, possibly with an empty viewer.
        Call InitPrintData()
        Me.Text = "会员充值凭证   " + Trim(main_ParamList.m_strVIPInputPayForPrinter)
        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub
    Private Sub frmVIPPayForPrint_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo Err_Handle
        ' Keeps the viewer's right and bottom edges 7 and 26 pixels inside the form's outer size,
        ' and stretches the toolbar panel to the same right margin.
        CrystalReportViewer1.Width = Me.Width - CrystalReportViewer1.Left - 7
        CrystalReportViewer1.Height = Me.Height - CrystalReportViewer1.Top - 26
        ItemPanel1.Width = Me.Width - ItemPanel1.Left - 7
        Exit Sub

Err_Handle:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Builds the receipt report and binds it to the viewer. Any failure jumps to Err_Handle, which
    ''' skips all later parameters, the printer setup and the ReportSource assignment.
    ''' </summary>
    Private Sub InitPrintData()
        Dim oRpt As New RPT会员充值
        Dim bplicValue As ParameterDiscreteValue
        Dim spvParameteValues As ParameterValues
        Dim strLinkMan As String
        Dim strHotelNo As String
        Dim strHotelAddress As String
        Dim strHotelTelNo As String
        Dim strSaleMan As String
        Dim strOperatorName As String
        Dim strPrinterName As String
        Dim strPrintTime As String
        Dim strPayID As String = ""
        Dim strNO As String = ""
        Dim lngPoint As Integer

        On Error GoTo Err_Handle
        ' Doubling quotes keeps the literal intact: a list number A'1 becomes 'A''1'. sqlstr and
        ' mds are not declared in this file and are shared with other code.
        sqlstr = "SELECT Remarks FROM VIP_Consume_List WHERE List_No='" & Replace(m_strListNo, "'", "''") & "'"
        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
                        strPayID = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    End If
                End If
            End If
            ' Empties the shared dataset after reading so it does not keep this result.
            mds.Clear()
        End If
        If strPayID.Length > 0 Then
            ' InStr and Mid are 1-based, so adding 6 skips the six-character marker. Example:
            ' Remarks "WX PayID:420000123" gives lngPoint 4, and Mid from 10 yields "420000123".
            ' Without the marker strNO stays empty.
            lngPoint = InStr(strPayID, "PayID:")
            If lngPoint > 0 Then
                strNO = Mid(strPayID, lngPoint + 6)
            End If
        End If
        strOperatorName = Trim(main_ParamList.m_strUserName)
        '交易时间
        strPrintTime = Now.ToString("yyyy-MM-dd HH:mm")
        ' These locals are fed to the report parameters below, where the parameter name, not the
        ' local's name, decides the field each value fills.
        strHotelNo = Trim(main_ParamList.m_strCurrentChainNo)
        strHotelAddress = Trim(main_ParamList.m_strCurrentChainName)
        strLinkMan = Trim(main_ParamList.m_strCurrentChainTelNo)
        strHotelTelNo = Trim(main_ParamList.m_strCurrentChainAddres)
        '给报表增加参数
        oRpt.FileName = (main_ParamList.m_strAppPath & "Reports\RPT会员充值.rpt")

        ' This one value object and one collection are reused for every parameter. The collection
        ' is cleared before each value, so each ApplyCurrentValues call receives that value alone.
        bplicValue = New ParameterDiscreteValue
        spvParameteValues = New ParameterValues
        '1
        bplicValue.Value = Trim(strHotelAddress)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        ' Looking up a parameter name that the .rpt file does not define raises an error that
        ' lands in Err_Handle and aborts the whole build.
        oRpt.DataDefinition.ParameterFields("strHotelName").ApplyCurrentValues(spvParameteValues)
        '2 strHotelTelNo
        bplicValue.Value = Trim(strLinkMan)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strHotelTelNo").ApplyCurrentValues(spvParameteValues)

        '3
        bplicValue.Value = Trim(strHotelTelNo)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strHotelAddress").ApplyCurrentValues(spvParameteValues)
        '4
        bplicValue.Value = Trim(strOperatorName)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strUserName").ApplyCurrentValues(spvParameteValues)
        '5
        bplicValue.Value = Trim(m_strVIPNo)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strVIPNo").ApplyCurrentValues(spvParameteValues)
        '6
        bplicValue.Value = Trim(m_strVIPName)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strVIPName").ApplyCurrentValues(spvParameteValues)
        '7
        bplicValue.Value = Trim(m_strVIPSubNo)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strSubNo").ApplyCurrentValues(spvParameteValues)
        '8
        bplicValue.Value = Trim(m_strVIPSubName)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strSubName").ApplyCurrentValues(spvParameteValues)
        '9
        bplicValue.Value = Trim(m_strVIPType)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strVIPType").ApplyCurrentValues(spvParameteValues)
        '10
        bplicValue.Value = m_strPayType
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strPayForType").ApplyCurrentValues(spvParameteValues)
        '11
        bplicValue.Value = main_ParamList.StringToDouble(m_strPayFor)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("fltPayForValue").ApplyCurrentValues(spvParameteValues)
        '12
        bplicValue.Value = main_ParamList.StringToDouble(m_strPayFree)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("fltGiveValue").ApplyCurrentValues(spvParameteValues)
        '13
        bplicValue.Value = main_ParamList.StringToDouble(m_strVIPLeave)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("fltBalanceValue").ApplyCurrentValues(spvParameteValues)
        '21 打印时间
        bplicValue.Value = Now
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("datPrintTime").ApplyCurrentValues(spvParameteValues)
        '交易时间
        bplicValue.Value = m_datPayForDate
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("datTradeTime").ApplyCurrentValues(spvParameteValues)
        '会员卡发生门店
        bplicValue.Value = m_strVIPChainNo
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strVIPChainNo").ApplyCurrentValues(spvParameteValues)

        bplicValue.Value = m_strVIPChainName
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strVIPChainName").ApplyCurrentValues(spvParameteValues)

        ' A PayID number is printed only when it is longer than 8 characters. Example: "420000123"
        ' (9) is used, while "12345678" (8) or an empty strNO falls back to m_strListNo.
        If strNO.Length > 8 Then
            bplicValue.Value = Trim(strNO)
        Else
            bplicValue.Value = Trim(m_strListNo)
        End If
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        oRpt.DataDefinition.ParameterFields("strPayListNo").ApplyCurrentValues(spvParameteValues)
        '销售人员
        bplicValue.Value = Trim(m_strSalerName)
        spvParameteValues.Clear()
        spvParameteValues.Add(bplicValue)
        ' Unlike the parameters above, this one goes through AddNewReportParamet, whose own
        ' handler clears the error. A report without strSaleMan still loads instead of aborting
        ' the build.
        Call AddNewReportParamet(oRpt, spvParameteValues, "strSaleMan")
        '设置标签打印机

        strPrinterName = main_ParamList.m_strVIPInputPayForPrinter
        ' The printer comes from the shared setting. Picking a printer later in ButtonX4 updates
        ' that setting, the dialog and this report's PrintOptions.
        oRpt.PrintOptions.PrinterName = strPrinterName
        ' When the shared flag is off, the paper size saved in the .rpt file is kept.
        If main_ParamList.m_blnPrinterDefPagSize Then
            oRpt.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If
        ' Assigned last, so the viewer gets a report only when every earlier step succeeded.
        ' Otherwise ReportSource stays Nothing and the print and printer buttons fail on it.
        CrystalReportViewer1.ReportSource = oRpt
        Exit Sub

Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Applies one parameter value and clears any error, so a missing parameter does not stop the
    ''' caller.
    ''' </summary>
    Private Sub AddNewReportParamet(ByVal p_oRpt As RPT会员充值, ByVal p_spParam As ParameterValues, ByVal p_strParameteName As String)
        On Error GoTo Err_Handle
        p_oRpt.DataDefinition.ParameterFields(p_strParameteName).ApplyCurrentValues(p_spParam)
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub frmVIPPayForPrint_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo Err_Handle
        Dim objReport As Object
        ' The report is detached from the viewer before it is closed and disposed, so the viewer
        ' is not left pointing at a disposed report.
        objReport = CrystalReportViewer1.ReportSource
        CrystalReportViewer1.ReportSource = Nothing
        If objReport IsNot Nothing Then
            ' Late-bound calls on Object; a Nothing source is skipped by the check above.
            objReport.Close()
            objReport.Dispose()
        End If
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Handle
        '打印 

        CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)

        Me.Close()
        Exit Sub
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Uses the viewer's own print dialog and leaves the form open. With no error handler here,
        ' an exception from the viewer is not cleared the way the other handlers clear theirs.
        CrystalReportViewer1.PrintReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Opens the viewer's export dialog for the current report.
        CrystalReportViewer1.ExportReport()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        '放大缩小

        Dim lngLeave As Integer
        Dim strRate As String

        On Error GoTo Err_Handle
        ' Re-applies the zoom shown in its own caption: "150%" becomes "150", then 150, then
        ' Zoom(150). The preset items below keep the caption in step with the zoom they set.
        strRate = ButtonX3.Text
        strRate = Replace(strRate, "%", "")
        lngLeave = main_ParamList.StringToLong(strRate)

        CrystalReportViewer1.Zoom(lngLeave)
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo Err_Handle
        CrystalReportViewer1.Zoom(400)
        ButtonX3.Text = "400%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo Err_Handle
        CrystalReportViewer1.Zoom(300)
        ButtonX3.Text = "300%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo Err_Handle
        CrystalReportViewer1.Zoom(200)
        ButtonX3.Text = "200%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo Err_Handle
        CrystalReportViewer1.Zoom(150)
        ButtonX3.Text = "150%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo Err_Handle
        CrystalReportViewer1.Zoom(120)
        ButtonX3.Text = "120%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo Err_Handle
        CrystalReportViewer1.Zoom(100)
        ButtonX3.Text = "100%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo Err_Handle
        CrystalReportViewer1.Zoom(75)
        ButtonX3.Text = "75%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo Err_Handle
        CrystalReportViewer1.Zoom(50)
        ButtonX3.Text = "50%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo Err_Handle
        CrystalReportViewer1.Zoom(25)
        ButtonX3.Text = "25%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo Err_Handle
        ' This passes 1 to Zoom while the caption reads "100%", so clicking ButtonX3 afterwards
        ' zooms to 100 rather than repeating Zoom(1).
        CrystalReportViewer1.Zoom(1)
        ButtonX3.Text = "100%"
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        '设置打印机
        Dim strDefPrinterName As String
        ' Holds the DialogResult as a Short and compares it to DialogResult.OK by value.
        Dim lngResult As Short

        On Error GoTo Err_Handle
        ' Preselects the report's current printer in the dialog. On OK the chosen name goes to the
        ' dialog, the report, the title bar and the shared setting, which InitPrintData reads.
        ' Cancel changes nothing.
        strDefPrinterName = GetDefPrintName()
        SetDefPrinterName(strDefPrinterName)
        lngResult = PrintDialog1.ShowDialog()
        If lngResult = System.Windows.Forms.DialogResult.OK Then
            strDefPrinterName = PrintDialog1.PrinterSettings.PrinterName
            SetDefPrinterName(strDefPrinterName)
            CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = strDefPrinterName
            Me.Text = "会员充值凭证   " + strDefPrinterName
            main_ParamList.m_strVIPInputPayForPrinter = strDefPrinterName
        End If
        Exit Sub
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Err.Clear()
    End Sub
    Private Function GetDefPrintName() As String
        On Error GoTo Err_Handle
        GetDefPrintName = ""
        ' Returns "" when ReportSource is Nothing, because the assignment above has already run
        ' before this late-bound read fails.
        GetDefPrintName = CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
        Exit Function
Err_Handle:
        Err.Clear()
    End Function
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo Err_Handle
        ' An invalid name or a dialog error is cleared silently, leaving the dialog's previous
        ' printer in place.
        PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub
End Class
