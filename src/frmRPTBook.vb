' Shows one booking order as a Crystal Reports document in a viewer and lets the user print it,
' export it, zoom it or pick a printer. The caller must set m_strOrderNo and m_intPrintID before
' the form loads, because Load calls InitPrintData, which reads both. InitPrintData reads the
' order header into report parameters and the order's room-type lines into the report's table
' data. It then assigns the report to the viewer, and the print, zoom and printer handlers all act
' on that ReportSource. It shares the module-level mds and sqlstr and the global main_ParamList
' settings, and FormClosed releases the report.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmRPTBook
    ''' <summary>
    ''' Order key, trimmed and with single quotes doubled before it is placed in both SQL queries.
    ''' </summary>
    Public m_strOrderNo As String
    ''' <summary>
    ''' A value of 1 selects the group/meeting template and window title; any other value, including
    ''' the default 0, selects the individual-guest one.
    ''' </summary>
    Public m_intPrintID As Integer
    ''' <summary>
    ''' F1 and Escape run the same handlers as Button1 (print and close) and Button2 (close), but
    ''' only while that button is enabled.
    ''' </summary>
    Private Sub frmRPTBook_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Call Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            If Me.Button2.Enabled = True Then
                Call Button2_Click(sender, e)
            End If
        End If
    End Sub
    ''' <summary>
    ''' InitPrintData reports its own errors; this handler's own error trap only hides a failure
    ''' while building the title.
    ''' </summary>
    Private Sub frmRPTBook_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo MyErr
        Call InitPrintData()
        If m_intPrintID = 1 Then
            ' The title carries the configured printer name, so it matches the printer that
            ' InitPrintData assigns to the report.
            Me.Text = "团队会议预订单   " & Trim(main_ParamList.m_strChangeRoomPrinterName)
        Else
            Me.Text = "散客预订单   " & Trim(main_ParamList.m_strChangeRoomPrinterName)
        End If
        Exit Sub
MyErr:
        Err.Clear()
    End Sub
    Private Sub frmRPTBook_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' TryCast yields Nothing when no report was ever assigned, for example when InitPrintData
        ' failed before its last step, so there is then nothing to release.
        Dim rptOld As ReportDocument = TryCast(Me.CrystalReportViewer1.ReportSource, ReportDocument)
        If rptOld IsNot Nothing Then
            ' The viewer is detached first so it does not keep a reference to a document that is
            ' about to be closed and disposed.
            Me.CrystalReportViewer1.ReportSource = Nothing
            rptOld.Close()
            rptOld.Dispose()
        End If
    End Sub
    Private Sub frmRPTBook_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo MyErr
        ' Stretches the viewer to the form's right and bottom edges, keeping fixed margins of 7
        ' and 26; a 1000-wide form with the viewer at Left 10 gives a width of 983.
        Me.CrystalReportViewer1.Width = Me.Width - Me.CrystalReportViewer1.Left - 7
        Me.CrystalReportViewer1.Height = Me.Height - Me.CrystalReportViewer1.Top - 26
        Me.ItemPanel1.Width = Me.Width - Me.ItemPanel1.Left - 7
        Exit Sub
MyErr:
        Err.Clear()
    End Sub
    Private Sub InitPrintData()
        On Error GoTo MyErr
        ' The typed report object is reused for both kinds of order, because FileName below
        ' reloads the template from disk. m_strAppPath is joined to "Reports\" directly, so it
        ' must already end with a path separator.
        Dim obj_RPT As New RPT散客预订单
        Dim PDV As ParameterDiscreteValue
        Dim PValues As ParameterValues
        ' Every value starts empty or zero, so a missing order row or a NULL column prints as
        ' blank or 0 instead of failing.
        Dim p_strOrderNo As String = Trim(m_strOrderNo)
        Dim p_strCheckInDay As String = ""
        Dim p_strCheckOutDay As String = ""
        Dim p_strKeepTime As String = ""
        Dim p_strBookMan As String = ""
        Dim p_strTelNo As String = ""
        Dim p_strCompany As String = ""
        Dim p_strSaler As String = ""
        Dim p_strBookType As String = ""
        Dim p_intManCount As Integer = 0
        Dim p_intLadyCount As Integer = 0
        Dim p_intDays As Integer = 0
        Dim p_strRemarks As String = ""
        Dim p_strCustomName As String = ""
        Dim p_strUserName As String = Trim(main_ParamList.m_strUserName)
        ' Captured once, at minute precision in 24-hour form, so every page shows the same print
        ' time.
        Dim p_strPrintTime As String = Now.ToString("yyyy-MM-dd HH:mm")
        Dim p_strChainNo As String = Trim(main_ParamList.m_strCurrentChainNo)
        Dim p_strChainName As String = Trim(main_ParamList.m_strCurrentChainName)
        Dim p_strChainTelNo As String = Trim(main_ParamList.m_strCurrentChainTelNo)
        Dim p_strChainAddress As String = Trim(main_ParamList.m_strCurrentChainAddres)
        If m_intPrintID = 1 Then
            obj_RPT.FileName = main_ParamList.m_strAppPath & "Reports\RPT团体预订单.rpt"
        Else
            obj_RPT.FileName = main_ParamList.m_strAppPath & "Reports\RPT散客预订单.rpt"
        End If
        ' Header query filtered by the current chain and the order number; doubling quotes turns
        ' O'Neil into O''Neil, so the literal stays intact.
        sqlstr = "SELECT CheckInTime,CheckOutTime,WillTime,Book_LinkMan,Book_LinkTel,Custom_Company,SalerName,Book_Type,Man_Count,Lady_Count,CheckDays,Remarks,Custom_Name"
        sqlstr = sqlstr & " FROM TR_Order_Inform WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "'"
        Dim dt As DateTime
        ' mds and sqlstr are shared module-level state, so the previous contents are cleared
        ' before the variable is replaced.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    ' Only the first row is read, and each column is checked for DBNull first. The
                    ' dates keep only the day part, and WillTime keeps only hour and minute.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckInTime")) = False Then
                        dt = mds.Tables(0).Rows(0).Item("CheckInTime")
                        p_strCheckInDay = dt.ToString("yyyy-MM-dd")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckOutTime")) = False Then
                        dt = mds.Tables(0).Rows(0).Item("CheckOutTime")
                        p_strCheckOutDay = dt.ToString("yyyy-MM-dd")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("WillTime")) = False Then
                        dt = mds.Tables(0).Rows(0).Item("WillTime")
                        p_strKeepTime = dt.ToString("HH:mm")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Book_LinkMan")) = False Then
                        p_strBookMan = Trim(mds.Tables(0).Rows(0).Item("Book_LinkMan"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Book_LinkTel")) = False Then
                        p_strTelNo = Trim(mds.Tables(0).Rows(0).Item("Book_LinkTel"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Company")) = False Then
                        p_strCompany = Trim(mds.Tables(0).Rows(0).Item("Custom_Company"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("SalerName")) = False Then
                        p_strSaler = Trim(mds.Tables(0).Rows(0).Item("SalerName"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Book_Type")) = False Then
                        p_strBookType = Trim(mds.Tables(0).Rows(0).Item("Book_Type"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Man_Count")) = False Then
                        ' The Object-to-Integer assignment relies on implicit conversion; a
                        ' non-numeric value would raise an error and jump to MyErr.
                        p_intManCount = mds.Tables(0).Rows(0).Item("Man_Count")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Lady_Count")) = False Then
                        p_intLadyCount = mds.Tables(0).Rows(0).Item("Lady_Count")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckDays")) = False Then
                        p_intDays = mds.Tables(0).Rows(0).Item("CheckDays")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        p_strRemarks = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Name")) = False Then
                        p_strCustomName = Trim(mds.Tables(0).Rows(0).Item("Custom_Name"))
                    End If
                End If
            End If
            ' The header values are already copied into locals, so the dataset is emptied before
            ' it is reused for the detail query.
            mds.Clear()
        End If
        ' The join to TR_Order_Inform limits the room-type lines to this order within the current
        ' chain; the lines are sorted by Room_Type and become the report's table rows.
        sqlstr = "SELECT a.ListNo,a.Room_Type,a.Room_Count,a.RoomPrice FROM TR_Book_RoomType a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND b.Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''")
        sqlstr = sqlstr & "' AND a.Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' ORDER BY a.Room_Type ASC"
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        ' If this query returns Nothing or no table, this line raises an error and the viewer is
        ' never given a report.
        obj_RPT.SetDataSource(mds.Tables(0))
        ' One value object and one collection are reused for every parameter. Each time, the value
        ' is set, the collection is cleared and refilled, and the value is applied. Without Clear,
        ' later parameters would receive all earlier values as well. Every name used must exist in
        ' both .rpt templates, or the call fails and jumps to MyErr.
        PDV = New ParameterDiscreteValue
        PValues = New ParameterValues
        PDV.Value = Trim(p_strOrderNo)
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strOrderNo").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strCheckInDay)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strCheckInDay").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strCheckOutDay)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strCheckOutDay").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strKeepTime)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strKeepTime").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strBookMan)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strBookMan").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strTelNo)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strTelNo").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strCompany)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strCompany").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strSaler)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strSaler").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strBookType)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strBookType").ApplyCurrentValues(PValues)
        ' Counts and days are passed as Integer, so these parameters get no Trim.
        PDV.Value = p_intManCount
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("intManCount").ApplyCurrentValues(PValues)
        PDV.Value = p_intLadyCount
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("intLadyCount").ApplyCurrentValues(PValues)
        PDV.Value = p_intDays
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("intDays").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strRemarks)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strRemarks").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strUserName)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strUserName").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strPrintTime)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strPrintTime").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strChainNo)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strChainNo").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strChainName)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strChainName").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strChainTelNo)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strChainTelNo").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strChainAddress)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strChainAddress").ApplyCurrentValues(PValues)
        PDV.Value = Trim(p_strCustomName)
        PValues.Clear()
        PValues.Add(PDV)
        obj_RPT.DataDefinition.ParameterFields("strCustomName").ApplyCurrentValues(PValues)
        Dim strPrinterName As String
        ' The global printer setting is applied to the report, which is the same name ButtonX4
        ' later updates.
        strPrinterName = main_ParamList.m_strChangeRoomPrinterName
        obj_RPT.PrintOptions.PrinterName = strPrinterName
        ' The paper size is reset to the printer default only when the global flag is set;
        ' otherwise the template's own size is kept.
        If main_ParamList.m_blnPrinterDefPagSize Then
            obj_RPT.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize
        End If
        ' The report is assigned last, so the viewer only ever shows a fully set-up report. Any
        ' earlier error skips this line and shows the message instead.
        CrystalReportViewer1.ReportSource = obj_RPT
        Exit Sub
MyErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Prints directly to the report's printer, without a dialog, and then closes the form.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo MyErr
        ' Late-bound call on ReportSource: 1 collated copy of pages 1 through 200. If no report is
        ' loaded, the error is shown and the form stays open.
        Me.CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Me.Close()
        Exit Sub
MyErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' The viewer's own print command; unlike Button1, this leaves the form open.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        CrystalReportViewer1.PrintReport()
    End Sub
    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        Me.CrystalReportViewer1.ExportReport()
    End Sub
    ''' <summary>
    ''' ButtonX3's caption holds the current zoom text; clicking it reapplies that zoom.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo MyErr
        Dim strTemp As String = Me.ButtonX3.Text
        Dim intPercentage As Integer
        ' The "%" is stripped before conversion, so "75%" becomes 75; text that does not convert
        ' is handled by StringToLong or by the silent error trap.
        strTemp = Replace(strTemp, "%", "")
        intPercentage = main_ParamList.StringToLong(strTemp)
        CrystalReportViewer1.Zoom(intPercentage)
        Exit Sub
MyErr:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Each preset zooms the viewer and then writes the same percentage into ButtonX3's caption, so
    ''' that button can reapply it.
    ''' </summary>
    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(400)
        ButtonX3.Text = "400%"
        Exit Sub
MyErr:
        Err.Clear()
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(300)
        ButtonX3.Text = "300%"
        Exit Sub
MyErr:
        Err.Clear()
    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(200)
        ButtonX3.Text = "200%"
        Exit Sub
MyErr:
        Err.Clear()
    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(150)
        ButtonX3.Text = "150%"
        Exit Sub
MyErr:
        Err.Clear()
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(120)
        ButtonX3.Text = "120%"
        Exit Sub
MyErr:
        Err.Clear()
    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(100)
        ButtonX3.Text = "100%"
        Exit Sub
MyErr:
        Err.Clear()

    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(75)
        ButtonX3.Text = "75%"
        Exit Sub
MyErr:
        Err.Clear()

    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(50)
        ButtonX3.Text = "50%"
        Exit Sub
MyErr:
        Err.Clear()

    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(25)
        ButtonX3.Text = "25%"
        Exit Sub
MyErr:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' The viewer receives 1 while the caption is set to "100%", so a later click on ButtonX3
    ''' applies 100 rather than repeating this setting.
    ''' </summary>
    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo MyErr
        CrystalReportViewer1.Zoom(1)
        ButtonX3.Text = "100%"
        Exit Sub
MyErr:
        Err.Clear()

    End Sub

    ''' <summary>
    ''' The dialog is first set to the report's current printer, so it opens on that printer.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo MyErr
        Dim strDefPrinterNmae As String = GetDefPrintName()
        SetDefPrinterName(strDefPrinterNmae)
        Dim strName As String
        ' Only OK changes anything. The chosen printer then goes to the dialog, the title, the
        ' global setting used by later reports, and this report's PrintOptions. Cancel leaves all
        ' of them unchanged.
        If Me.PrintDialog1.ShowDialog() = DialogResult.OK Then
            strName = Me.PrintDialog1.PrinterSettings.PrinterName
            SetDefPrinterName(strName)
            If m_intPrintID = 1 Then
                Me.Text = "团队会议预订单   " & strName
            Else
                Me.Text = "散客预订单   " & strName
            End If
            main_ParamList.m_strChangeRoomPrinterName = strName
            Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = strName
        End If
        Exit Sub
MyErr:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Returns the report's printer name. If ReportSource is Nothing, the error is cleared and the
    ''' function ends with the empty string assigned first.
    ''' </summary>
    Private Function GetDefPrintName() As String
        On Error GoTo MyErr
        GetDefPrintName = ""
        Return Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
MyErr:
        Err.Clear()
    End Function
    ''' <summary>
    ''' Any error from the assignment is cleared without a message, and the dialog keeps its
    ''' previous printer.
    ''' </summary>
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo MyErr
        Me.PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
MyErr:
        Err.Clear()
    End Sub
End Class
