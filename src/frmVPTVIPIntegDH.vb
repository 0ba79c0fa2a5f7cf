' Shows a print preview of a member points redemption slip built from a Crystal Reports document,
' and lets the user print it, export it, zoom it or switch its printer. The caller fills the
' public fields, and Load passes them to InitPrintData, which copies them and the shop details
' from main_ParamList into the report's parameters and attaches the report to the viewer. From
' then on the viewer's ReportSource is the one shared report object: the print, zoom and printer
' handlers all act on it, and FormClosed closes and disposes it. The zoom presets write their
' value into the ButtonX3 caption, and ButtonX3 reads it back.
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports
Imports VB = Microsoft.VisualBasic
Public Class frmVPTVIPIntegDH

    ''' <summary>
    ''' The public fields are read only once, by InitPrintData during Load, so the caller must set
    ''' them before the form loads; later changes never reach the report. m_fltLastLeaveVal is
    ''' printed unchanged as fltIntegralVal1 and is also the base from which m_fltDowithValue is
    ''' subtracted for fltIntegralVal2.
    ''' </summary>
    Public m_fltLastLeaveVal As Double
    Public m_strDowithName As String
    Public m_fltDowithValue As Double
    Public m_strDowithRemarks As String
    Public m_strVIPNo As String
    Public m_strVIPName As String
    Public m_strVIPSubNo As String
    Public m_strVIPSubName As String
    Public m_strVIPType As String
    Public m_datPayForDate As DateTime
    Public m_strListNo As String
    ''' <summary>
    ''' Escape goes to Button2, which closes the form, and F1 goes to Button1, which prints and then
    ''' closes. Each key is checked against the button's Enabled flag, so a disabled button can't be
    ''' triggered from the keyboard. Other keys are ignored.
    ''' </summary>
    Private Sub frmVPTVIPIntegDH_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.Escape
                If Me.Button2.Enabled Then Button2_Click(sender, e)
            Case Keys.F1
                If Me.Button1.Enabled Then Button1_Click(sender, e)
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' The report is built first, then the configured printer name is appended to the title. Errors
    ''' here are cleared silently; InitPrintData shows its own errors.
    ''' </summary>
    Private Sub frmVPTVIPIntegDH_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo Error_Handle
        InitPrintData()
        Me.Text = "会员积分兑换   " & Trim(main_ParamList.m_strChangeRoomPrinterName)
        Exit Sub
        '--------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' The viewer and the item panel are stretched to the form's edge minus a fixed margin. For
    ''' example, width 800 with the viewer's Left at 10 gives 800 - 10 - 7 = 783.
    ''' </summary>
    Private Sub frmVPTVIPIntegDH_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Width = Me.Width - Me.CrystalReportViewer1.Left - 7
        Me.CrystalReportViewer1.Height = Me.Height - Me.CrystalReportViewer1.Top - 26
        Me.ItemPanel1.Width = Me.Width - Me.ItemPanel1.Left - 7
        Exit Sub
        '----------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Each parameter gets its own ParameterDiscreteValue in its own ParameterValues collection.
    ''' Every parameter name used here must exist in the .rpt file. An unknown name raises an error
    ''' and jumps to the handler, which leaves the later parameters unset and no report in the
    ''' viewer.
    ''' </summary>
    Private Sub InitPrintData()
        On Error GoTo Error_Handle
        Dim rptdoc As New RPT积分兑换  '水晶报表
        Dim pdv As ParameterDiscreteValue
        Dim parameterValues As ParameterValues
        Dim strChainName As String
        Dim strChainNo As String
        Dim strChainTelNo As String
        Dim strChainAddres As String
        Dim strUserName As String
        Dim datWorkDate As Date
        Dim strCurrentDate As String
        Dim strPrinterName As String

        strUserName = Trim(main_ParamList.m_strUserName)
        datWorkDate = Now
        strCurrentDate = datWorkDate.ToString("yyyy-MM-dd HH:mm")
        strChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        strChainName = Trim(main_ParamList.m_strCurrentChainName)
        strChainTelNo = Trim(main_ParamList.m_strCurrentChainTelNo)
        strChainAddres = Trim(main_ParamList.m_strCurrentChainAddres)
        ' The application path is joined directly to "Reports\", so m_strAppPath must already end
        ' with a path separator.
        rptdoc.FileName = main_ParamList.m_strAppPath & "Reports\RPT积分兑换.rpt"
        ' A fresh collection is created for each parameter because ApplyCurrentValues applies
        ' everything the collection holds; reusing one collection would stack earlier values onto
        ' later parameters.
        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(strChainName)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strHotelName").ApplyCurrentValues(parameterValues)
        '设置传入值
        '-------
        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(strChainTelNo)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strHotelTelNo").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(strChainAddres)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strHotelAddress").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(strUserName)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strUserName").ApplyCurrentValues(parameterValues)
        '设置传入值 m_strVIPNo As String
        '-------
        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(m_strVIPNo)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strVIPNo").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(m_strVIPName)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strVIPName").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(m_strVIPSubNo)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strSubNo").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(m_strVIPSubName)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strSubName").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(m_strVIPType)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strVIPType").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = m_fltLastLeaveVal
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("fltIntegralVal1").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        ' The balance after redemption is rounded to two decimals. For example, 1000 - 250.456 =
        ' 749.544, which prints as 749.54.
        pdv.Value = Math.Round(m_fltLastLeaveVal - m_fltDowithValue, 2)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("fltIntegralVal2").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        ' This is the only text value passed without Trim.
        pdv.Value = m_strDowithName
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strIntegralItem").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        ' The amount goes in as text. CStr formats it with the current culture's decimal
        ' separator, for example 12.5 becomes "12.5".
        pdv.Value = Trim(CStr(m_fltDowithValue))
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("fltIntegralVal").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(m_strDowithRemarks)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strIntegralText").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        ' The print time is taken when the report is built during Load, not when the user actually
        ' prints.
        pdv.Value = Now
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("datPrintTime").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = m_datPayForDate                              '交易时间
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("datTradeTime").ApplyCurrentValues(parameterValues)

        pdv = New ParameterDiscreteValue
        parameterValues = New ParameterValues
        pdv.Value = Trim(m_strListNo)
        parameterValues.Add(pdv)
        rptdoc.DataDefinition.ParameterFields("strIntegralListNo").ApplyCurrentValues(parameterValues)

        ' This is the same printer name shown in the title at Load, so the report and the title
        ' agree until ButtonX4 changes both.
        strPrinterName = main_ParamList.m_strChangeRoomPrinterName
        rptdoc.PrintOptions.PrinterName = strPrinterName

        ' When the flag is set, the paper size is forced to the printer's default; otherwise the
        ' size stored in the .rpt stays.
        If main_ParamList.m_blnPrinterDefPagSize Then
            rptdoc.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If

        ' Once the report is attached to the viewer, the viewer owns it, and FormClosed is
        ' responsible for closing and disposing it.
        Me.CrystalReportViewer1.ReportSource = rptdoc
        Exit Sub
        '------------------------------
Error_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Call Err.Clear()
        ' The report is disposed here only if it never reached the viewer. Once attached,
        ' FormClosed releases it, so it is not disposed twice.
        If rptdoc IsNot Nothing AndAlso Me.CrystalReportViewer1.ReportSource IsNot rptdoc Then
            rptdoc.Close()
            rptdoc.Dispose()
        End If
        '-------------------------
    End Sub

    ''' <summary>
    ''' The report is detached from the viewer before Close and Dispose, so the viewer never holds a
    ''' disposed document. Because objReport is typed Object, these calls are resolved at run time.
    ''' Errors are cleared so that closing always completes.
    ''' </summary>
    Private Sub frmVPTVIPIntegDH_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo Error_Handle
        Dim objReport As Object
        objReport = Me.CrystalReportViewer1.ReportSource
        Me.CrystalReportViewer1.ReportSource = Nothing
        If objReport IsNot Nothing Then
            objReport.Close()
            objReport.Dispose()
        End If
        Exit Sub
        '--------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Closes without printing. Escape also routes here.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Button1 (also F1) prints straight to the report's printer with no dialog: one copy,
    ''' collated, pages 1 through 200. The form closes only if this call returns without error;
    ''' otherwise the message is shown and the form stays open. If InitPrintData failed,
    ''' ReportSource is Nothing, so this call raises an error and shows the message.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Me.Close()
        Exit Sub
        '--------------------------------------
Error_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "错误")
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' Uses the viewer's own print flow; the form stays open afterwards.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        Me.CrystalReportViewer1.PrintReport()
    End Sub

    ''' <summary>
    ''' Opens the viewer's export flow; the report itself is not changed.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.CrystalReportViewer1.ExportReport()
    End Sub

    ''' <summary>
    ''' ButtonX3 reapplies the zoom written in its own caption. For example, "150%" becomes "150"
    ''' and then 150. Because the preset items update that caption, clicking ButtonX3 repeats the
    ''' last preset chosen. Any error from the conversion or the zoom is cleared, and the zoom stays
    ''' as it was.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo Error_Handle
        Dim l_intZoom As Integer
        Dim strZoom As String
        strZoom = Me.ButtonX3.Text
        strZoom = Replace(strZoom, "%", "")
        l_intZoom = CInt(main_ParamList.StringToLong(strZoom))
        Me.CrystalReportViewer1.Zoom(l_intZoom)
        Exit Sub
        '------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' The presets from 400 down to 25 all follow the same pattern: zoom the viewer, then write the
    ''' same percentage into the ButtonX3 caption so the two stay in step.
    ''' </summary>
    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Zoom(400)
        Me.ButtonX3.Text = "400%"
        Exit Sub
        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Zoom(300)
        Me.ButtonX3.Text = "300%"
        Exit Sub
        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Zoom(200)
        Me.ButtonX3.Text = "200%"
        Exit Sub
        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Zoom(150)
        Me.ButtonX3.Text = "150%"
        Exit Sub
        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Zoom(120)
        Me.ButtonX3.Text = "120%"
        Exit Sub
        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Zoom(100)
        Me.ButtonX3.Text = "100%"
        Exit Sub
        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Zoom(75)
        Me.ButtonX3.Text = "75%"
        Exit Sub
        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Zoom(50)
        Me.ButtonX3.Text = "50%"
        Exit Sub
        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo Error_Handle
        Me.CrystalReportViewer1.Zoom(25)
        Me.ButtonX3.Text = "25%"
        Exit Sub
        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo Error_Handle
        ' This item (整页) fits the whole page.
        Me.CrystalReportViewer1.Zoom(1)
        ' The caption is set to "100%" even though the view fits the whole page. A later ButtonX3
        ' click therefore switches to 100%, not back to the whole-page view.
        Me.ButtonX3.Text = "100%"
        Exit Sub

        '---------------------------------------------------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Sub

    ''' <summary>
    ''' The dialog is first seeded with the report's current printer, so it opens already pointing
    ''' at that printer. On OK, the choice is applied to the dialog settings, the shown report and
    ''' the title. On Cancel, nothing changes.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo Error_Handle
        Dim l_strOldPrinter As String
        Dim objResult As DialogResult
        l_strOldPrinter = GetDefPrintName()
        Call SetDefPrinterName(l_strOldPrinter)
        objResult = Me.PrintDialog1.ShowDialog()
        If objResult = DialogResult.OK Then
            ' The same variable is reused; from here on it holds the newly chosen printer, not the
            ' old one.
            l_strOldPrinter = Me.PrintDialog1.PrinterSettings.PrinterName
            Call SetDefPrinterName(l_strOldPrinter)
            Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = l_strOldPrinter
            Me.Text = "会员积分兑换   " & l_strOldPrinter
            ' The chosen name is set on the shown report and goes back into main_ParamList, which
            ' InitPrintData reads for the report's printer the next time this form loads.
            main_ParamList.m_strChangeRoomPrinterName = l_strOldPrinter
        End If
        Exit Sub
        '----------------------------------
Error_Handle:
        Call MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation, "错误")
        Call Err.Clear()
    End Sub
    ''' <summary>
    ''' Reads the printer name from the report in the viewer through late binding. The result is set
    ''' to blank first, so when there is no report or the read fails, the blank value is returned
    ''' and the error is cleared.
    ''' </summary>
    Private Function GetDefPrintName() As String
        On Error GoTo Error_Handle
        GetDefPrintName = ""
        GetDefPrintName = Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
        Exit Function
        '---------------------------------------------
Error_Handle:
        Call Err.Clear()
    End Function
    ''' <summary>
    ''' Changes only the dialog's PrinterSettings, not the report's printer and not the system
    ''' default. Any error is cleared, and the dialog keeps its previous printer.
    ''' </summary>
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo Error_Handle
        Me.PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
        '-----------------------------
Error_Handle:
        Call Err.Clear()
    End Sub
End Class
