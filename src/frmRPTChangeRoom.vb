' Shows a printable confirmation slip for one room change: it reads a single TR_RoomChange_List
' record by list number, copies its fields into named Crystal Reports parameters, and shows the
' result in CrystalReportViewer1. The caller must set m_strListNo before the form loads. Load
' restores the auto-show checkbox from main_ParamList and then calls InitPrintData, which is the
' only place ReportSource is assigned. The print, zoom and printer-choice handlers all act on that
' ReportSource, and FormClosing writes the checkbox back to main_ParamList and releases the report
' document. The shared settings object also supplies the printer name, the paper-size flag and the
' user and chain details printed on the slip.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Public Class frmRPTChangeRoom

    ''' <summary>
    ''' The list number of the record to print, set by the caller before Load. Only its numeric
    ''' prefix is used in the query, so "12ab" selects record 12 and a non-numeric value selects
    ''' record 0.
    ''' </summary>
    Public m_strListNo As String

    ''' <summary>
    ''' The checkbox state is stored in main_ParamList so the next Load can restore it. Any error is
    ''' cleared, so closing the form is never blocked.
    ''' </summary>
    Private Sub frmRPTChangeRoom_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        On Error GoTo LbLa

        If CheckBox2.Checked = True Then
            main_ParamList.m_blnChangeRoomAutoShowFlag = True
        Else
            main_ParamList.m_blnChangeRoomAutoShowFlag = False
        End If

        ' TryCast yields Nothing when no report was attached, for example when InitPrintData
        ' failed before its final assignment. In that case cleanup is skipped.
        Dim t_rptDoc As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
        If t_rptDoc IsNot Nothing Then
            ' The viewer is detached first so it does not keep a reference to a document that is
            ' about to be closed and disposed.
            CrystalReportViewer1.ReportSource = Nothing
            t_rptDoc.Close()
            t_rptDoc.Dispose()
        End If

LbLz:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Escape triggers Button2 (close) and F1 triggers Button1 (print and close), but only while
    ''' that button is enabled. A form-level KeyDown sees keys typed into focused child controls
    ''' only when KeyPreview is on.
    ''' </summary>
    Private Sub frmRPTChangeRoom_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        If e.KeyCode = Keys.Escape Then
            If Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If

    End Sub

    Private Sub frmRPTChangeRoom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        On Error GoTo LbLa

        ' A blank list number becomes "0". The query then asks for ListNo=0 instead of building
        ' its clause from empty text.
        If Trim(m_strListNo) = "" Then
            m_strListNo = "0"
        End If

        If main_ParamList.m_blnChangeRoomAutoShowFlag = True Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        ' The report must be built and attached before the title and any button handler can rely
        ' on it.
        Call InitPrintData()

        Me.Text = "换房确认单打印   " & Trim(main_ParamList.m_strChangeRoomPrinterName)

LbLz:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Keeps the viewer filling the form with fixed margins. For example, with a form width of 800
    ''' and a viewer Left of 10, the viewer width becomes 800 - 10 - 7 = 783.
    ''' </summary>
    Private Sub frmRPTChangeRoom_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        On Error GoTo LbLa

        CrystalReportViewer1.Width = Me.Width - CrystalReportViewer1.Left - 7
        CrystalReportViewer1.Height = Me.Height - CrystalReportViewer1.Top - 26

        ItemPanel1.Width = Me.Width - ItemPanel1.Left - 7

LbLz:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Loads one change record and assigns every report parameter, then sets the printer options
    ''' and attaches the document to the viewer. Each step depends on the one before it. An error at
    ''' any point jumps to LbLa, so the viewer stays without a report.
    ''' </summary>
    Private Sub InitPrintData()

        On Error GoTo LbLa

        Dim s As String

        ' These defaults mean that a missing row or a null column prints as an empty field or a 0
        ' price instead of raising an error.
        Dim t_strListNo As String = "", m_strOrderNo As String = "", m_strCustomName As String = ""
        Dim m_strPrintTime As String, m_strPrintUser As String
        Dim m_strChainName As String
        Dim m_strChainNo As String
        Dim m_strChainTelNo As String
        Dim m_strRoomNoOld As String = "", m_sngRoomPriceOld As Double = 0
        Dim m_strRoomTypeOld As String = "", m_strRoomNoNew As String = "", m_sngRoomPriceNew As Double = 0
        Dim m_strRoomTypeNew As String = "", m_strRemarks As String = "", m_strTradeTime As String = "", m_strTradeMan As String = ""

        m_strPrintUser = Trim(main_ParamList.m_strUserName)
        m_strChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strChainName = Trim(main_ParamList.m_strCurrentChainName)
        m_strChainTelNo = Trim(main_ParamList.m_strCurrentChainTelNo)
        m_strPrintTime = Now.ToString("yyyy-MM-dd HH:mm")

        ' Assigning FileName loads the report layout from the Reports folder under the application
        ' path. The parameter names used below must exist in that file.
        Dim aRPTMainData As New RPT预付款
        aRPTMainData.FileName = main_ParamList.m_strAppPath & "Reports\RPT换房单.rpt"

        sqlstr = "SELECT ListNo,TradeTime,TradeMan,Order_No,CustomName,OldRoomNo,OldRoomPrice,OldRoomType,NewRoomNo,NewRoomPrice,NewRoomType,Remarks FROM TR_RoomChange_List"
        ' Val reads only the leading numeric part and CLng rounds it, so " 3.7" becomes 4 and only
        ' digits reach the SQL text. A value too large for Long raises an error, which ends in the
        ' message box.
        sqlstr = sqlstr & " WHERE ListNo=" & CStr(CLng(Val(Trim(m_strListNo))))
        ' mds is a dataset held outside this class. It is cleared before GetDateSet replaces it.
        If mds IsNot Nothing Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                ' Only the first row is read. When no row matches, every parameter keeps its
                ' default.
                If mds.Tables(0).Rows.Count > 0 Then
                    If IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) = False Then
                        ' Pads the list number to nine digits, for example 42 becomes "000000042".
                        t_strListNo = Trim(CLng(mds.Tables(0).Rows(0).Item("ListNo")).ToString("000000000"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) = False Then
                        m_strOrderNo = Trim(mds.Tables(0).Rows(0).Item("Order_No"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("CustomName")) = False Then
                        m_strCustomName = Trim(mds.Tables(0).Rows(0).Item("CustomName"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("OldRoomNo")) = False Then
                        m_strRoomNoOld = Trim(mds.Tables(0).Rows(0).Item("OldRoomNo"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("OldRoomPrice")) = False Then
                        ' The column value is converted implicitly to Double. The price is passed
                        ' to the report as a number, not as trimmed text.
                        m_sngRoomPriceOld = mds.Tables(0).Rows(0).Item("OldRoomPrice")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("OldRoomType")) = False Then
                        m_strRoomTypeOld = Trim(mds.Tables(0).Rows(0).Item("OldRoomType"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("NewRoomNo")) = False Then
                        m_strRoomNoNew = Trim(mds.Tables(0).Rows(0).Item("NewRoomNo"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("NewRoomPrice")) = False Then
                        m_sngRoomPriceNew = mds.Tables(0).Rows(0).Item("NewRoomPrice")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("NewRoomType")) = False Then
                        m_strRoomTypeNew = Trim(mds.Tables(0).Rows(0).Item("NewRoomType"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        m_strRemarks = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("TradeTime")) = False Then
                        ' A value that CDate cannot parse raises an error here, so the report is
                        ' never attached. A valid value is reformatted to minute precision.
                        Dim dtime As DateTime = CDate(Trim(mds.Tables(0).Rows(0).Item("TradeTime")))
                        m_strTradeTime = dtime.ToString("yyyy-MM-dd HH:mm")
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("TradeMan")) = False Then
                        m_strTradeMan = Trim(mds.Tables(0).Rows(0).Item("TradeMan"))
                    End If

                End If
            End If
        End If

        ' A new value and a new collection are created for each parameter, so each field receives
        ' exactly one current value. If a name does not match a field in the .rpt, the call throws
        ' and the remaining parameters are skipped.
        Dim aParamDisVal As New ParameterDiscreteValue
        Dim aParamVals As New ParameterValues
        '单据信息
        aParamDisVal.Value = Trim(t_strListNo)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strListNo").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strOrderNo)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strOrderNo").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strCustomName)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strCustomName").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strRoomNoOld)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strRoomNoOld").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = m_sngRoomPriceOld
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("fltRoomPriceOld").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strRoomTypeOld)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strRoomTypeOld").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strRoomNoNew)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strRoomNoNew").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = m_sngRoomPriceNew
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("fltRoomPriceNew").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strRoomTypeNew)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strRoomTypeNew").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strRemarks)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strRemarks").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strTradeTime)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strTradeTime").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strTradeMan)
        aParamVals.Add(aParamDisVal)
        ' The record's TradeMan goes into the report field strUserName. The logged-in user goes
        ' into strPrintUser below.
        aRPTMainData.DataDefinition.ParameterFields("strUserName").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strPrintUser)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strPrintUser").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strChainNo)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strChainNo").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strChainName)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strChainName").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strChainTelNo)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strChainTelNo").ApplyCurrentValues(aParamVals)

        aParamDisVal = New ParameterDiscreteValue
        aParamVals = New ParameterValues
        aParamDisVal.Value = Trim(m_strPrintTime)
        aParamVals.Add(aParamDisVal)
        aRPTMainData.DataDefinition.ParameterFields("strPrintTime").ApplyCurrentValues(aParamVals)

        '打印机名称
        s = main_ParamList.m_strChangeRoomPrinterName
        ' The printer is set on the document itself, so Button1's direct print goes there without
        ' a dialog.
        aRPTMainData.PrintOptions.PrinterName = s

        ' Paper size is overridden only when the shared flag is set. Otherwise the size saved in
        ' the report file is kept.
        If main_ParamList.m_blnPrinterDefPagSize = True Then
            aRPTMainData.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If

        '打印水晶报表
        CrystalReportViewer1.ReportSource = aRPTMainData

LbLz:
        Exit Sub

LbLa:
        ' Unlike most handlers here, build failures are shown to the user instead of being cleared
        ' silently.
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()

    End Sub


    ''' <summary>
    ''' Closing raises FormClosing, which saves the checkbox and disposes the report.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        On Error GoTo LbLa

        ' Prints one collated copy of pages 1 to 200 to the printer in PrintOptions and then
        ' closes the form. If no report is attached, the late-bound call fails, a message appears,
        ' and the form stays open.
        CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Me.Close()

LbLz:
        Exit Sub

LbLa:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()

    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        ' Opens the viewer's own print dialog. Unlike Button1, this leaves the form open.
        CrystalReportViewer1.PrintReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        ' Uses the viewer's built-in export dialog to choose the format and destination.
        CrystalReportViewer1.ExportReport()
    End Sub

    ''' <summary>
    ''' Re-applies the zoom shown on this button's caption. For example, "150%" becomes "150" and is
    ''' then converted to a number by StringToLong.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click

        On Error GoTo LbLa

        Dim t_strValue As String, t_lngValue As Integer

        t_strValue = ButtonX3.Text
        t_strValue = Replace(t_strValue, "%", "")

        t_lngValue = main_ParamList.StringToLong(t_strValue)
        CrystalReportViewer1.Zoom(t_lngValue)

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Each preset handler sets the viewer zoom and writes the matching caption to ButtonX3, so
    ''' clicking ButtonX3 later restores the same zoom.
    ''' </summary>
    Private Sub ButtonItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        '4
        On Error GoTo LbLa

        CrystalReportViewer1.Zoom(400)
        ButtonX3.Text = "400%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        '3
        On Error GoTo LbLa

        CrystalReportViewer1.Zoom(300)
        ButtonX3.Text = "300%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        '2
        On Error GoTo LbLa

        CrystalReportViewer1.Zoom(200)
        ButtonX3.Text = "200%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        '1.5
        On Error GoTo LbLa

        CrystalReportViewer1.Zoom(150)
        ButtonX3.Text = "150%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        '1.2
        On Error GoTo LbLa

        CrystalReportViewer1.Zoom(120)
        ButtonX3.Text = "120%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        '1
        On Error GoTo LbLa

        CrystalReportViewer1.Zoom(100)
        ButtonX3.Text = "100%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        '0.75
        On Error GoTo LbLa

        CrystalReportViewer1.Zoom(75)
        ButtonX3.Text = "75%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        '0.5
        On Error GoTo LbLa

        CrystalReportViewer1.Zoom(50)
        ButtonX3.Text = "50%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        '0.25
        On Error GoTo LbLa

        CrystalReportViewer1.Zoom(25)
        ButtonX3.Text = "25%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        '整页
        On Error GoTo LbLa

        ' In the Crystal viewer, zoom level 1 means whole page. The caption still reads "100%", so
        ' clicking ButtonX3 afterwards zooms to 100 percent, not to whole page.
        CrystalReportViewer1.Zoom(1)
        ButtonX3.Text = "100%"

LbLZ:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Lets the user pick a printer. The choice updates the form title, the shared main_ParamList
    ''' setting used by later loads, and the attached document's PrintOptions. Cancelling changes
    ''' none of these.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click

        On Error GoTo LbLa

        Dim t_strPrintName1 As String, t_strPrintName2 As String

        ' Seeds the dialog with the document's current printer so it opens with that printer
        ' preselected.
        t_strPrintName1 = GetDefPrintName()
        SetDefPrinterName(t_strPrintName1)

        If PrintDialog1.ShowDialog() = DialogResult.OK Then
            t_strPrintName2 = PrintDialog1.PrinterSettings.PrinterName
            SetDefPrinterName(t_strPrintName2)

            Me.Text = "换房确认单打印    " & t_strPrintName2
            main_ParamList.m_strChangeRoomPrinterName = t_strPrintName2
            CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = t_strPrintName2
        End If
LbLZ:
        Exit Sub

LbLa:
        MsgBox(Err.Description, vbExclamation + vbOKOnly, "错误")
        Err.Clear()

    End Sub

    ''' <summary>
    ''' Returns the attached document's printer name, or an empty string when no report is attached.
    ''' The error is cleared after the initial empty assignment, so that empty string is what gets
    ''' returned.
    ''' </summary>
    Private Function GetDefPrintName() As String

        On Error GoTo LbLa

        GetDefPrintName = ""
        GetDefPrintName = CrystalReportViewer1.ReportSource.PrintOptions.PrinterName

LbLz:
        Exit Function

LbLa:
        Err.Clear()

    End Function

    ''' <summary>
    ''' Sets the printer preselected in PrintDialog1. Failures, such as a name the dialog rejects,
    ''' are cleared silently and the previous selection stays.
    ''' </summary>
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)

        On Error GoTo LbLa

        PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName

LbLz:
        Exit Sub

LbLa:
        Err.Clear()

    End Sub

End Class
