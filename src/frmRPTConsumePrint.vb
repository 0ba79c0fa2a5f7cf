''' <summary>
''' Previews and prints a Crystal Reports voucher for one or more TR_Consume_List rows, whose list
''' numbers arrive as a comma-separated string in m_strItemListNo; the caller sets that field and
''' the order, room and bill fields before the form loads. Load restores the auto-show checkbox and
''' copy count from main_ParamList, and InitPrintData then queries the rows, binds them and the text
''' parameters to the report, and gives it to the viewer. The print button sends the report to the
''' printer once per copy, adds one to HavePrintTimes for the same rows, and closes the form.
''' Closing writes the checkbox and copy count back to main_ParamList and releases the report
''' document. Other buttons change the zoom, export the report, or pick a printer that is saved in
''' main_ParamList.m_strScorePrinterName.
''' </summary>
Public Class frmRPTConsumePrint
    ''' <summary>
    ''' May carry a leading or trailing comma; every piece between commas must parse as Long, or
    ''' InitPrintData and Button1_Click stop with error 5 and show its message.
    ''' </summary>
    Public m_strItemListNo As String
    ''' <summary>
    ''' Trimmed and passed to the report parameter strOrderNo; it is not used in the query.
    ''' </summary>
    Public m_strOrderNo As String
    ''' <summary>
    ''' Trimmed and passed to the report parameter strRoomNo.
    ''' </summary>
    Public m_strRoomNo As String
    ''' <summary>
    ''' Trimmed and passed to the report parameter strBillNo; the rows are chosen by
    ''' m_strItemListNo, not by this value.
    ''' </summary>
    Public m_strBillNo As String

    Private Sub frmRPTConsumePrint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo errHandle
        ' The settings are saved before the report is released, so a failure while releasing it
        ' cannot lose them.
        If CheckBox2.Checked = True Then
            main_ParamList.m_blnScoreAutoShowPrintFlag = True
        Else
            main_ParamList.m_blnScoreAutoShowPrintFlag = False
        End If
        main_ParamList.m_intPrintCountXFRZ = CInt(PageCount.Value)

        ' TryCast gives Nothing when no report was loaded, for example after InitPrintData failed.
        ' The viewer is detached before Close and Dispose so that it no longer points at a
        ' disposed document.
        Dim rptOld As CrystalDecisions.CrystalReports.Engine.ReportDocument = TryCast(Me.CrystalReportViewer1.ReportSource, CrystalDecisions.CrystalReports.Engine.ReportDocument)
        If rptOld IsNot Nothing Then
            Me.CrystalReportViewer1.ReportSource = Nothing
            rptOld.Close()
            rptOld.Dispose()
        End If
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub frmRPTConsumePrint_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            ' Escape acts as the close button and F1 as the print button, but only while that
            ' button is enabled.
            If Button2.Enabled Then Call Button2_Click(sender, e)
        ElseIf e.KeyCode = Keys.F1 Then
            If Button1.Enabled Then Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub frmRPTConsumePrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errHandle

        If main_ParamList.m_blnScoreAutoShowPrintFlag Then
            CheckBox2.Checked = True
        Else
            CheckBox2.Checked = False
        End If

        ' Clamps the stored copy count to 1..10 before it reaches PageCount; for example, 0
        ' becomes 1 and 15 becomes 10. If the value fell outside the control's range, the
        ' assignment would fail and the handler would skip InitPrintData.
        If main_ParamList.m_intPrintCountXFRZ < 1 Then main_ParamList.m_intPrintCountXFRZ = 1
        If main_ParamList.m_intPrintCountXFRZ > 10 Then main_ParamList.m_intPrintCountXFRZ = 10
        PageCount.Value = main_ParamList.m_intPrintCountXFRZ

        ' InitPrintData shows and clears its own errors, so Load still sets the caption after a
        ' failed query.
        Call InitPrintData()
        Text = "项目入账凭证打印   " & Trim$(main_ParamList.m_strScorePrinterName)

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub frmRPTConsumePrint_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        On Error GoTo Err_Handle
        ' Keeps the viewer and the toolbar panel stretched to the form's edges; any sizing error
        ' is cleared silently.
        CrystalReportViewer1.Width = Width - CrystalReportViewer1.Left - 7
        CrystalReportViewer1.Height = Height - CrystalReportViewer1.Top - 26
        ItemPanel1.Width = Width - ItemPanel1.Left - 7
        Exit Sub
Err_Handle:
        Err.Clear()
    End Sub

    Private Sub InitPrintData()
        On Error GoTo Err_Handle
        Dim MyObj As New RPT入账凭证
        Dim myDvalue As CrystalDecisions.Shared.ParameterDiscreteValue
        Dim myValues As CrystalDecisions.Shared.ParameterValues
        Dim strPrinterName As String

        '设置参数
        Dim strBillNo As String
        strBillNo = m_strItemListNo
        ' Strips one leading and one trailing comma, so ",12,15," becomes "12,15".
        If Mid$(strBillNo, 1, 1) = "," Then
            strBillNo = Mid$(strBillNo, 2)
        End If
        ' An empty list, or one that was only ",", reaches Mid$ with a start of 0, which raises an
        ' error and ends in the message box.
        If Mid$(strBillNo, strBillNo.Length, 1) = "," Then
            strBillNo = Mid$(strBillNo, 1, strBillNo.Length - 1)
        End If
        Dim lngListNo As Long
        ' Empty pieces such as the middle of "12,,15" fail TryParse too, so no query runs unless
        ' every piece is a whole number.
        For Each strListNo As String In Split(strBillNo, ",")
            If Not Long.TryParse(strListNo, lngListNo) Then Err.Raise(5)
        Next
        ' Turns "12,15" into "12 OR ListNo=15", which the parentheses in the WHERE clause below
        ' complete to "(ListNo=12 OR ListNo=15)".
        If InStr(strBillNo, ",") > 0 Then
            strBillNo = strBillNo.Replace(",", " OR ListNo=")
        End If

        '设置表参数
        MyObj.FileName = main_ParamList.m_strAppPath & "Reports\RPT入账凭证.rpt"

        sqlstr = "SELECT ListNo,Order_No,Room_No,TradeTime,TradeUser,Item_No,Item_Name,Item_Type,Item_Unite,Item_Price,Item_Count,Item_Value,Item_State,PayFor_Type,PayFor_Value,Remarks,HavePrintTimes,RoomBar"
        sqlstr = sqlstr & " FROM TR_Consume_List WHERE (ListNo=" & strBillNo & ")"

        ' mds is reused across calls, so its previous contents are cleared before the new result
        ' set replaces it.
        If mds IsNot Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        ' The report is bound to the first table of the result before its parameter fields are
        ' filled.
        MyObj.SetDataSource(mds.Tables(0))

        '自定义的参数
        myDvalue = New CrystalDecisions.Shared.ParameterDiscreteValue
        myValues = New CrystalDecisions.Shared.ParameterValues

        ' One value object and one collection serve every parameter; the collection is cleared
        ' before each Add, so each field receives exactly one value.
        myDvalue.Value = Trim$(m_strOrderNo)
        myValues.Add(myDvalue)
        MyObj.DataDefinition.ParameterFields("strOrderNo").ApplyCurrentValues(myValues)

        myDvalue.Value = Trim$(m_strRoomNo)
        myValues.Clear()
        myValues.Add(myDvalue)
        MyObj.DataDefinition.ParameterFields("strRoomNo").ApplyCurrentValues(myValues)

        myDvalue.Value = Trim$(main_ParamList.m_strUserName)
        myValues.Clear()
        myValues.Add(myDvalue)
        MyObj.DataDefinition.ParameterFields("strUserName").ApplyCurrentValues(myValues)

        myDvalue.Value = Trim$(m_strBillNo)
        myValues.Clear()
        myValues.Add(myDvalue)
        MyObj.DataDefinition.ParameterFields("strBillNo").ApplyCurrentValues(myValues)

        '酒店名称
        myDvalue.Value = Trim$(main_ParamList.m_strCurrentChainName)
        myValues.Clear()
        myValues.Add(myDvalue)
        MyObj.DataDefinition.ParameterFields("strHotelName").ApplyCurrentValues(myValues)

        '打印时间
        myDvalue.Value = Now.ToString("yyyy-MM-dd HH:mm")
        myValues.Clear()
        myValues.Add(myDvalue)
        MyObj.DataDefinition.ParameterFields("strPrintTime").ApplyCurrentValues(myValues)

        myDvalue.Value = 0
        myValues.Clear()
        myValues.Add(myDvalue)
        MyObj.DataDefinition.ParameterFields("intGroupFlag").ApplyCurrentValues(myValues)

        '指定打印机和纸张
        strPrinterName = main_ParamList.m_strScorePrinterName

        MyObj.PrintOptions.PrinterName = strPrinterName
        ' Paper size is forced to the printer default only when that option is set; otherwise the
        ' size stored in the .rpt file stands.
        If main_ParamList.m_blnPrinterDefPagSize Then MyObj.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.DefaultPaperSize

        ' The viewer gets the report last, so any earlier failure leaves the viewer without a
        ' source.
        Me.CrystalReportViewer1.ReportSource = MyObj
        Exit Sub
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo Err_Handle
        Dim ii As Integer
        Dim intCopys As Integer
        intCopys = CInt(PageCount.Value)

        ' Each call prints pages 1 to 200 as one collated copy, so PageCount copies take that many
        ' calls.
        For ii = 1 To intCopys
            Me.CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Next

        '改变金单已打印份数
        Dim strBillNo As String
        ' Repeats InitPrintData's trimming, validation and OR expansion so that the UPDATE hits
        ' exactly the rows that were printed.
        strBillNo = m_strItemListNo
        If Mid$(strBillNo, 1, 1) = "," Then
            strBillNo = Mid$(strBillNo, 2)
        End If
        If Mid$(strBillNo, strBillNo.Length, 1) = "," Then
            strBillNo = Mid$(strBillNo, 1, strBillNo.Length - 1)
        End If
        Dim lngListNo As Long
        For Each strListNo As String In Split(strBillNo, ",")
            If Not Long.TryParse(strListNo, lngListNo) Then Err.Raise(5)
        Next
        If InStr(strBillNo, ",") > 0 Then
            strBillNo = strBillNo.Replace(",", " OR ListNo=")
        End If
        ' The count rises by one per click whatever the number of copies; printing 3 copies still
        ' adds only 1.
        sqlstr = "UPDATE TR_Consume_List SET HavePrintTimes=HavePrintTimes+1 WHERE ListNo=" & strBillNo
        Call RunCommSql(sqlstr, True, False, False)

        ' The form closes only after printing and the update succeed; on an error the message
        ' shows and the form stays open.
        Me.Close()
        Exit Sub
Err_Handle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Sub ButtonX1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX1.Click '选择打印机打印
        ' Printing through the viewer's own dialog does not update HavePrintTimes.
        Me.CrystalReportViewer1.PrintReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX2.Click '输出报表
        Me.CrystalReportViewer1.ExportReport()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo errHandle
        Dim intNewLocationX As Integer, strOldText As String

        strOldText = ButtonX3.Text
        ' A caption such as "150%" loses its percent sign, is converted by StringToLong and is
        ' applied as the zoom, so a click reapplies the level shown.
        strOldText = Replace(strOldText, "%", "")
        intNewLocationX = main_ParamList.StringToLong(strOldText)
        Me.CrystalReportViewer1.Zoom(intNewLocationX)

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(400)
        ButtonX3.Text = "400%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(300)
        ButtonX3.Text = "300%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(200)
        ButtonX3.Text = "200%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(150)
        ButtonX3.Text = "150%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(120)
        ButtonX3.Text = "120%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(100)
        ButtonX3.Text = "100%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(75)
        ButtonX3.Text = "75%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(50)
        ButtonX3.Text = "50%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(25)
        ButtonX3.Text = "25%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo errHandle
        Me.CrystalReportViewer1.Zoom(1)
        ButtonX3.Text = "100%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub ButtonX4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo errHandle
        Dim strPrinterName As String

        ' Gives "" when no report is loaded, because reading ReportSource then fails inside
        ' GetDefPrintName.
        strPrinterName = GetDefPrintName()
        '20100323设置系统缺省打印机,否则，不会弹出“打印设置对话框“
        SetDefPrinterName(strPrinterName)
        ' After OK, the chosen printer goes to main_ParamList for later prints and to the loaded
        ' report, so the F1 print uses it; Cancel changes nothing.
        If PrintDialog1.ShowDialog(Me) = System.Windows.Forms.DialogResult.OK Then

            strPrinterName = PrintDialog1.PrinterSettings.PrinterName
            SetDefPrinterName(strPrinterName)

            Me.Text = "项目入账凭证打印    " & strPrinterName
            main_ParamList.m_strScorePrinterName = strPrinterName
            If Me.CrystalReportViewer1.ReportSource IsNot Nothing Then
                Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = strPrinterName
            End If
        End If

        Exit Sub
errHandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function GetDefPrintName() As String
        On Error GoTo errHandle
        GetDefPrintName = ""

        ' On success Return leaves before the handler; if the report is missing, the handler
        ' clears the error and the "" assigned above is returned.
        Return Me.CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
errHandle:
        Err.Clear()
    End Function

    '设置系统缺省打印机
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo errHandle
        ' Only PrintDialog1's settings object is changed here, and any error is cleared without a
        ' message.
        PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
errHandle:
        Err.Clear()
    End Sub
End Class
