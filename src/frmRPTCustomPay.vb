' Previews and prints a report of one customer payment record, chosen by the list number the
' caller puts in m_strListNo before showing the form. Load cleans up that number and calls
' InitPrintData. InitPrintData queries the customer and payment rows, binds them and four header
' parameters to a Crystal report, and hands the report to the viewer. The print, zoom, export and
' printer buttons all work on that viewer's ReportSource, so they fail silently or show a message
' when no data was loaded. The printer choice and the auto-show checkbox live in main_ParamList,
' shared with the rest of the program, and FormClosing releases the report.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmRPTCustomPay
    ''' <summary>
    ''' The caller sets this before showing the form. Load turns a blank value into "0", and
    ''' InitPrintData turns anything that is not all digits into "0" because the value is pasted
    ''' directly into the SQL text.
    ''' </summary>
    Public m_strListNo As String
    Private Sub frmRPTCustomPay_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo ErrHand
        ' Saves the checkbox into the shared flag so that Load restores it the next time the form
        ' opens.
        If CheckBox2.Checked = True Then
            main_ParamList.m_blnCustomPayAutoShowFlag = True
        Else
            main_ParamList.m_blnCustomPayAutoShowFlag = False
        End If

        Dim rptOld As ReportDocument = TryCast(Me.CrystalReportViewer1.ReportSource, ReportDocument)
        If rptOld IsNot Nothing Then
            ' The viewer is detached first so it no longer points at the document being closed and
            ' disposed. When no report is loaded the cast gives Nothing and this block is skipped.
            Me.CrystalReportViewer1.ReportSource = Nothing
            rptOld.Close()
            rptOld.Dispose()
        End If
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmRPTCustomPay_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape and F1 route to the close and print buttons, but only while those buttons are
        ' enabled.
        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled Then Button2_Click(sender, e)
            Exit Sub
        End If

        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then Button1_Click(sender, e)
            Exit Sub
        End If
    End Sub

    Private Sub frmRPTCustomPay_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHand
        If Trim(m_strListNo) = "" Then
            m_strListNo = "0"
        End If

        If main_ParamList.m_blnCustomPayAutoShowFlag = True Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If
        ' InitPrintData handles its own errors, so the title is still set with the remembered
        ' printer name when loading the data fails.
        Call InitPrintData()
        Me.Text = "协议客户回款凭证   " + Trim(main_ParamList.m_strCustomPayPrinterName)
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub frmRPTCustomPay_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo ErrHand
        ' Keeps the viewer stretched to the form's right and bottom edges minus fixed margins, and
        ' keeps the panel stretched to the right edge.
        CrystalReportViewer1.Width = Me.Width - CrystalReportViewer1.Left - 7
        CrystalReportViewer1.Height = Me.Height - CrystalReportViewer1.Top - 26
        ItemPanel1.Width = Me.Width - ItemPanel1.Left - 7
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub InitPrintData()
        On Error GoTo ErrHand
        Dim crReportDocument As RPT协议回款单
        Dim blnFindData As Boolean

        Dim crPVariable As New ParameterDiscreteValue
        Dim crPValues As New ParameterValues

        crReportDocument = New RPT协议回款单
        blnFindData = False

        crReportDocument.FileName = main_ParamList.m_strAppPath + "Reports\RPT协议回款单.rpt"

        ' Only a run of ASCII digits with nothing after it passes. For example, "12" stays as it
        ' is, while "12;x" or "" becomes "0" before being joined into the query.
        If Not System.Text.RegularExpressions.Regex.IsMatch(Trim(m_strListNo), "^[0-9]+\z") Then m_strListNo = "0"

        sqlstr = "SELECT a.CustomNo,a.CustomName,a.CustomType,a.AgreeSaler,a.LinkMan,a.LinkTelNo,a.HangSumAll,a.ScoreSumAll,a.Chain_No,"
        sqlstr = sqlstr + "b.TradeTime,b.TradeMan,b.PayForValue,b.PayForType,b.Remarks"
        sqlstr = sqlstr + " FROM TR_Custom_Inform a,TR_Custom_Dubt_List b WHERE b.CustomListNo=a.ListNo AND b.ListNo=" + m_strListNo
        ' mds and sqlstr are shared outside this form, and the old dataset is cleared before
        ' GetDateSet replaces it.
        If mds Is Nothing = False Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            ' Only the presence of a table is checked, so a query that returns zero rows still
            ' binds and shows an empty report.
            If mds.Tables.Count > 0 Then blnFindData = True
        End If

        ' On this path the viewer gets no report source, which later makes printing and the
        ' printer lookup fail.
        If blnFindData = False Then Exit Sub
        crReportDocument.SetDataSource(mds.Tables(0))

        ' One value object and one collection are reused for all four parameters. Calling Clear
        ' before each Add leaves exactly one current value per parameter field.
        crPVariable.Value = Trim(main_ParamList.m_strCurrentChainName)
        crPValues.Add(crPVariable)
        crReportDocument.DataDefinition.ParameterFields("strHotelName").ApplyCurrentValues(crPValues)

        crPVariable.Value = Trim(main_ParamList.m_strCurrentChainAddres)
        crPValues.Clear()
        crPValues.Add(crPVariable)
        crReportDocument.DataDefinition.ParameterFields("strHotelAddress").ApplyCurrentValues(crPValues)

        crPVariable.Value = Trim(main_ParamList.m_strCurrentChainTelNo)
        crPValues.Clear()
        crPValues.Add(crPVariable)
        crReportDocument.DataDefinition.ParameterFields("strHotelTelNo").ApplyCurrentValues(crPValues)

        crPVariable.Value = Trim(main_ParamList.m_strUserName)
        crPValues.Clear()
        crPValues.Add(crPVariable)
        crReportDocument.DataDefinition.ParameterFields("strUserName").ApplyCurrentValues(crPValues)

        Dim strDefPrinterName As String

        strDefPrinterName = main_ParamList.m_strCustomPayPrinterName

        ' The report prints to the printer remembered in main_ParamList. The default paper size is
        ' forced only when that shared flag is set.
        crReportDocument.PrintOptions.PrinterName = strDefPrinterName
        If main_ParamList.m_blnPrinterDefPagSize = True Then crReportDocument.PrintOptions.PaperSize = PaperSize.DefaultPaperSize

        Me.CrystalReportViewer1.ReportSource = crReportDocument

        Exit Sub
ErrHand:
        ' Any failure while loading or binding is shown to the user and then cleared, so Load
        ' still finishes.
        MsgBox(Err.Description, vbOKOnly + vbExclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo ErrHand
        ' Prints one collated copy of pages 1 to 200 straight to the report's printer without a
        ' dialog, then closes the form. With no report source the late-bound call raises an error,
        ' the message is shown and the form stays open.
        Me.CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Me.Close()
        Exit Sub
ErrHand:
        MsgBox(Err.Description, vbOKOnly + vbExclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Unlike Button1, this uses the viewer's own print dialog and leaves the form open;
        ' ButtonX2 does the same for export.
        Me.CrystalReportViewer1.PrintReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.CrystalReportViewer1.ExportReport()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo ErrHand
        Dim strNum As String
        Dim intPerNum As Integer

        ' Reapplies the zoom shown on the caption, so "150%" becomes 150. Any error from parsing
        ' or zooming is swallowed.
        strNum = Me.ButtonX3.Text
        strNum = Replace(strNum, "%", "")
        intPerNum = main_ParamList.StringToLong(strNum)

        Me.CrystalReportViewer1.Zoom(intPerNum)
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo ErrHand
        ' Each preset zooms the viewer and writes the same percentage into ButtonX3's caption, so
        ' clicking ButtonX3 later repeats that zoom.
        Me.CrystalReportViewer1.Zoom(400)
        Me.ButtonX3.Text = "400%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo ErrHand
        Me.CrystalReportViewer1.Zoom(300)
        Me.ButtonX3.Text = "300%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo ErrHand
        Me.CrystalReportViewer1.Zoom(200)
        Me.ButtonX3.Text = "200%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo ErrHand
        Me.CrystalReportViewer1.Zoom(150)
        Me.ButtonX3.Text = "150%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo ErrHand
        Me.CrystalReportViewer1.Zoom(120)
        Me.ButtonX3.Text = "120%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo ErrHand
        Me.CrystalReportViewer1.Zoom(100)
        Me.ButtonX3.Text = "100%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo ErrHand
        Me.CrystalReportViewer1.Zoom(75)
        Me.ButtonX3.Text = "75%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo ErrHand
        Me.CrystalReportViewer1.Zoom(50)
        Me.ButtonX3.Text = "50%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo ErrHand
        Me.CrystalReportViewer1.Zoom(25)
        Me.ButtonX3.Text = "25%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The full-page item fits the whole page and shows "100%", which keeps the caption parseable.
    ''' </summary>
    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo ErrHand
        ' Because the caption becomes "100%", a later ButtonX3 click zooms to 100 instead of
        ' repeating this fit mode.
        Me.CrystalReportViewer1.Zoom(1)
        Me.ButtonX3.Text = "100%"
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo ErrHand
        Dim strDefPrint As String
        Dim strPrintName As String

        ' Preselects the report's current printer so the dialog opens on that choice.
        strDefPrint = GetDefPrintName()
        SetDefPrinterName(strDefPrint)

        If PrintDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            strPrintName = PrintDialog1.PrinterSettings.PrinterName

            ' A chosen printer is stored in three places: the window title, the shared setting
            ' read by the next InitPrintData, and the loaded report if there is one.
            SetDefPrinterName(strPrintName)

            Me.Text = "协议客户回款凭证    " + strPrintName
            main_ParamList.m_strCustomPayPrinterName = strPrintName
            If Me.CrystalReportViewer1.ReportSource IsNot Nothing Then Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = strPrintName
        End If

        Exit Sub
ErrHand:
        MsgBox(Err.Description, vbOKOnly + vbExclamation, "错误")
        Err.Clear()
    End Sub

    Private Function GetDefPrintName() As String
        On Error GoTo ErrHand
        ' Starts as an empty string, so the caller gets an empty name when no report is loaded and
        ' reading PrinterName fails.
        GetDefPrintName = ""

        GetDefPrintName = Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
        Exit Function
ErrHand:
        Err.Clear()
    End Function

    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo ErrHand
        ' Any error here is ignored, leaving the dialog's previous selection in place.
        Me.PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
ErrHand:
        Err.Clear()
    End Sub
End Class
