''' <summary>
''' Shows a goods-deposit receipt in a Crystal Reports viewer and prints it. The caller fills the
''' public m_str fields before the form loads. Load then copies them, trimmed, into report
''' parameters, along with chain details and printer settings from main_ParamList, and binds the
''' report to the viewer. The toolbar buttons print, export, zoom or pick a printer for that bound
''' report, and Escape and F1 route to close and print. Closing the form releases the report, and
''' many handlers clear their errors silently rather than reporting them.
''' </summary>
Public Class frmRPTGoods

    ''' <summary>
    ''' The receipt's text values are read only once, during Load, so they must be set before the
    ''' form is shown; later changes never reach the bound report. A field left as Nothing is
    ''' trimmed to an empty string.
    ''' </summary>
    Public m_strListNo As String
    Public m_strManName As String
    Public m_strRoomNo As String
    Public m_strJBNo As String
    Public m_strUserName As String
    Public m_strTradeTime As String
    Public m_strRemarks As String

    '键盘事件
    Private Sub frmRPTGoods_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' A shortcut runs only while its button is enabled, so disabling Button2 or Button1 also
        ' disables Escape or F1.
        If e.KeyCode = Keys.Escape Then
            If Me.Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        End If
    End Sub

    '加载窗体
    Private Sub frmRPTGoods_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' InitPrintData traps and reports its own errors, so this handler only catches a failure
        ' on the caption line.
        On Error GoTo Err
        '初始化数据
        Call Me.InitPrintData()
        ' The caption shows the printer the report will use; ButtonX4 rewrites it when another
        ' printer is chosen.
        Me.Text = "物品寄存凭证   " & Trim(main_ParamList.m_strPrepayPrinterName)

        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub frmRPTGoods_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Only a ReportDocument source is released. It is detached from the viewer first, so the
        ' viewer never holds a closed report.
        Dim rptOld As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(Me.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If rptOld IsNot Nothing Then
            Me.CrystalReportViewer1.ReportSource = Nothing
            rptOld.Close()
            rptOld.Dispose()
        End If
    End Sub

    Private Sub frmRPTGoods_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo Err
        ' The fixed offsets keep the viewer inside the form's outer size; for example, a form 800
        ' wide with the viewer at Left 0 gives a viewer 793 wide.
        Me.CrystalReportViewer1.Width = Me.Width - Me.CrystalReportViewer1.Left - 7
        Me.CrystalReportViewer1.Height = Me.Height - Me.CrystalReportViewer1.Top - 26
        Me.ItemPanel1.Width = Me.Width - Me.ItemPanel1.Left - 7
        Exit Sub
Err:
        Err.Clear()
    End Sub

    '初始化数据
    Private Sub InitPrintData()
        On Error GoTo Err
        ' The path is built by plain concatenation, so m_strAppPath must end with a path
        ' separator.
        Dim test As RPT物品寄存单 = New RPT物品寄存单
        test.FileName = main_ParamList.m_strAppPath & "Reports\RPT物品寄存单.rpt"
        ' One value and one collection are reused for every parameter: each block sets the value,
        ' clears the collection and re-adds the value, so each ApplyCurrentValues call sees a
        ' single entry. Skipping Clear would leave several entries in the collection.
        Dim myDiscreteValue As New CrystalDecisions.Shared.ParameterDiscreteValue
        Dim parameterValues As New CrystalDecisions.Shared.ParameterValues
        Dim strPrinterName As String

        '给参数赋值
        myDiscreteValue.Value = Trim(Me.m_strListNo)
        parameterValues.Add(myDiscreteValue)
        ' Each name must match a parameter defined in the .rpt file. A mismatch jumps to the
        ' handler, which leaves the later parameters unset and the viewer unbound.
        test.DataDefinition.ParameterFields("strListNo").ApplyCurrentValues(parameterValues)
        myDiscreteValue.Value = Trim(Me.m_strManName)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strManName").ApplyCurrentValues(parameterValues)
        myDiscreteValue.Value = Trim(Me.m_strRoomNo)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strRoomNo").ApplyCurrentValues(parameterValues)
        myDiscreteValue.Value = Trim(Me.m_strJBNo)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strJBNo").ApplyCurrentValues(parameterValues)
        myDiscreteValue.Value = Trim(Me.m_strUserName)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strUserName").ApplyCurrentValues(parameterValues)
        myDiscreteValue.Value = Trim(Me.m_strTradeTime)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strTradeTime").ApplyCurrentValues(parameterValues)
        myDiscreteValue.Value = Trim(Me.m_strRemarks)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strRemarks").ApplyCurrentValues(parameterValues)

        '当前连锁的信息
        myDiscreteValue.Value = Trim(main_ParamList.m_strCurrentChainNo)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strChainNo").ApplyCurrentValues(parameterValues)
        myDiscreteValue.Value = Trim(main_ParamList.m_strCurrentChainName)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strChainName").ApplyCurrentValues(parameterValues)
        myDiscreteValue.Value = Trim(main_ParamList.m_strCurrentChainTelNo)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strChainTelNo").ApplyCurrentValues(parameterValues)
        myDiscreteValue.Value = Trim(main_ParamList.m_strCurrentChainAddres)
        parameterValues.Clear()
        parameterValues.Add(myDiscreteValue)
        test.DataDefinition.ParameterFields("strChainAddress").ApplyCurrentValues(parameterValues)

        ' ButtonX4 writes to this same global, so the next receipt opens with the printer chosen
        ' last.
        strPrinterName = main_ParamList.m_strPrepayPrinterName
        test.PrintOptions.PrinterName = strPrinterName
        ' When the flag is false, the paper size stored in the .rpt file is kept.
        If main_ParamList.m_blnPrinterDefPagSize = True Then
            '使用默认的纸张
            test.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' The report is bound last, so the viewer shows it only if every parameter was applied.
        ' Otherwise the print, zoom and printer buttons run against an empty source and fall into
        ' their error handlers.
        Me.CrystalReportViewer1.ReportSource = test

        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err
        ' Prints one collated copy of pages 1 to 200 to PrintOptions.PrinterName. The form closes
        ' only if printing succeeds; a failure shows a message and keeps the form open.
        Me.CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Me.Close()
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Uses the viewer's own print dialog, with no error trapping here.
        Me.CrystalReportViewer1.PrintReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Uses the viewer's own export dialog, with no error trapping here.
        Me.CrystalReportViewer1.ExportReport()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo Err
        Dim intValue As Integer
        Dim strValue As String

        ' Reapplies the zoom shown in the caption. For example, "150%" loses its percent sign,
        ' becomes "150", is converted by StringToLong and zooms to 150. A conversion or overflow
        ' error is swallowed.
        strValue = Me.ButtonX3.Text
        strValue = Replace(strValue, "%", "")
        intValue = CInt(main_ParamList.StringToLong(strValue))
        Me.CrystalReportViewer1.Zoom(intValue)
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo Err
        ' Each preset also rewrites ButtonX3's caption, so clicking ButtonX3 later reapplies the
        ' same level.
        Me.CrystalReportViewer1.Zoom(400)
        Me.ButtonX3.Text = "400%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo Err
        Me.CrystalReportViewer1.Zoom(300)
        Me.ButtonX3.Text = "300%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo Err
        Me.CrystalReportViewer1.Zoom(200)
        Me.ButtonX3.Text = "200%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo Err
        Me.CrystalReportViewer1.Zoom(150)
        Me.ButtonX3.Text = "150%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo Err
        Me.CrystalReportViewer1.Zoom(120)
        Me.ButtonX3.Text = "120%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo Err
        Me.CrystalReportViewer1.Zoom(100)
        Me.ButtonX3.Text = "100%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo Err
        Me.CrystalReportViewer1.Zoom(75)
        Me.ButtonX3.Text = "75%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo Err
        Me.CrystalReportViewer1.Zoom(50)
        Me.ButtonX3.Text = "50%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo Err
        Me.CrystalReportViewer1.Zoom(25)
        Me.ButtonX3.Text = "25%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo Err
        ' The caption written here differs from the level passed to Zoom, so a later ButtonX3
        ' click applies 100 rather than 1.
        Me.CrystalReportViewer1.Zoom(1)
        Me.ButtonX3.Text = "100%"
        Exit Sub
Err:
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo Err
        Dim strPrinterName As String

        ' The dialog is preset to the report's current printer, so it opens with that printer
        ' selected. If no report is bound, the name is empty.
        strPrinterName = GetDefPrintName()
        '设置为默认打印机
        SetDefPrinterName(strPrinterName)

        '选择印表机
        If Me.PrintDialog1.ShowDialog = DialogResult.OK Then
            '取出印表机名称
            strPrinterName = Me.PrintDialog1.PrinterSettings.PrinterName

            '设置为默认打印机
            SetDefPrinterName(strPrinterName)

            Me.Text = "物品寄存凭证    " & strPrinterName
            '保存默认的打印机
            main_ParamList.m_strPrepayPrinterName = strPrinterName
            ' Button1's PrintToPrinter call reads this printer name.
            Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = strPrinterName
        End If

        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    '取默认打印名称
    Private Function GetDefPrintName() As String
        On Error GoTo Err

        ' The result is set to an empty string first, so a failure on the next line returns ""
        ' instead of Nothing.
        GetDefPrintName = ""
        GetDefPrintName = Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
        Exit Function
Err:
        Err.Clear()
    End Function

    '设置默认打印名称
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo Err

        ' Any error is swallowed, and the dialog keeps its previous printer.
        Me.PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName

        Exit Sub
Err:
        Err.Clear()
    End Sub
End Class
