' Previews and prints a check-in registration report for one room-list entry of an order, using a
' Crystal Reports document shown in the form's viewer. On load, InitPrintData runs two queries
' through the shared GetDateSet/mds/sqlstr helpers, fills the report's data source and parameters,
' and swaps the new document into the viewer; toggling CheckBox1 rebuilds it with the alternate
' layout. The caller must set m_strBListNo and m_strOrderNo before the form loads. The copy count
' and the chosen printer live in main_ParamList, so they carry over to the next time the form
' opens.
Option Strict Off
Option Explicit On
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmRPTCheckIn
    Inherits DevComponents.DotNetBar.OfficeForm
    ''' <summary>
    ''' Room-list number, set by the caller. It is concatenated into SQL without quotes, so Load
    ''' turns a blank value into "0" and InitPrintData turns any non-numeric value into "0".
    ''' </summary>
    Public m_strBListNo As String
    ''' <summary>
    ''' Order number used to collect every room of the order; single quotes are doubled before it
    ''' goes into SQL.
    ''' </summary>
    Public m_strOrderNo As String
    ''' <summary>
    ''' Rebuilt on each InitPrintData call as backslash-separated payment types, plus a
    ''' pre-authorization marker when a credit total exists.
    ''' </summary>
    Public m_strSumPayForType As String

    ''' <summary>
    ''' Stores the copy count back into the shared parameters so the next form opens with it. Errors
    ''' are swallowed so closing is never blocked.
    ''' </summary>
    Private Sub frmRPTCheckIn_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error GoTo errHandle

        main_ParamList.m_intPrintCountRZDJD = CInt(PageCount.Value)
        Dim rptOld As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
        If Not (rptOld Is Nothing) Then
            ' The viewer is detached before the document is closed and disposed, so it never holds
            ' a disposed report.
            CrystalReportViewer1.ReportSource = Nothing
            rptOld.Close()
            rptOld.Dispose()
        End If
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Escape acts as the close button and F1 as the print button, and only while that button is
    ''' enabled.
    ''' </summary>
    Private Sub frmRPTCheckIn_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Then
            If Me.Button2.Enabled = True Then
                Button2_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.F1 Then
            If Me.Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        End If
    End Sub

    Private Sub frmRPTCheckIn_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo errHandle
        ' InitPrintData also guards this, but a blank value is normalized here first.
        If Trim(m_strBListNo) = "" Then
            m_strBListNo = "0"
        End If
        ' The report is built before PageCount is set, using whatever CheckBox1 state the designer
        ' gives at load.
        InitPrintData()
        ' The saved copy count is clamped to 1–10. For example, a stored 0 shows as 1 and a stored
        ' 15 shows as 10.
        If main_ParamList.m_intPrintCountRZDJD < 1 Then
            main_ParamList.m_intPrintCountRZDJD = 1
        End If
        If main_ParamList.m_intPrintCountRZDJD > 10 Then
            main_ParamList.m_intPrintCountRZDJD = 10
        End If
        PageCount.Value = main_ParamList.m_intPrintCountRZDJD
        Me.Text = "入住登记单   " & Trim(main_ParamList.m_strCheckInPrinterName)
        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Keeps the viewer filling the form, leaving 7 px on the right and 26 px at the bottom, and
    ''' stretches the toolbar panel to match.
    ''' </summary>
    Private Sub frmRPTCheckIn_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        On Error GoTo errHandle
        CrystalReportViewer1.Width = Me.Width - CrystalReportViewer1.Left - 7
        CrystalReportViewer1.Height = Me.Height - CrystalReportViewer1.Top - 26
        Me.ItemPanel1.Width = Me.Width - ItemPanel1.Left - 7
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds a new report document from two queries and the shared parameters, then replaces the
    ''' viewer's current report. If the second query returns no table, the viewer keeps its old
    ''' report.
    ''' </summary>
    Private Sub InitPrintData()
        On Error GoTo errHandle
        Dim m_strUserName As String
        Dim m_strChainNo As String
        Dim m_strChainName As String
        Dim m_strChainTelNo As String
        Dim m_strChainAddress As String
        Dim m_strPrintTime As String
        Dim rptDoc As New RPT入住登记单
        Dim PDV As ParameterDiscreteValue
        Dim PVs As ParameterValues

        Dim m_strAllRoomNos As String
        Dim m_strAllRoomPrice As String
        Dim m_strTemp As String
        Dim m_fltTemp As Double
        Dim m_fltSumPayVal As Double
        Dim m_fltSumCreditVal As Double
        Dim m_strSumPayForDX As String

        m_strUserName = Trim(main_ParamList.m_strUserName)
        m_strPrintTime = Now.ToString("yyyy-MM-dd HH:mm")
        m_strChainNo = Trim(main_ParamList.m_strCurrentChainNo)
        m_strChainName = Trim(main_ParamList.m_strCurrentChainName)
        m_strChainTelNo = Trim(main_ParamList.m_strCurrentChainTelNo)
        m_strChainAddress = Trim(main_ParamList.m_strCurrentChainAddres)
        m_strAllRoomNos = ""
        m_strAllRoomPrice = ""
        m_fltSumPayVal = 0
        m_fltSumCreditVal = 0
        m_strSumPayForDX = ""
        ' Reset so that a rebuild after a CheckBox1 toggle does not append to the previous
        ' payment-type list.
        Me.m_strSumPayForType = ""

        If Not IsNumeric(m_strBListNo) Then
            m_strBListNo = "0"
        End If

        ' The UNION tags each row kind with MyID. Kind 1 is each distinct room number and price of
        ' the order. Kind 2 is the nonzero payment total for the bill, labelled PayVal. Kind 3 is
        ' the credit total with StateFlag 0, labelled CreditVal. Kind 4 is the payment total per
        ' payment type. All kinds share the Room_No and RoomPrice columns, and sorting by Room_No
        ' mixes rooms, labels and types.
        sqlstr = "SELECT 1 AS MyID,Room_No,RoomPrice FROM TR_Order_Room_List WHERE Order_No='" & Replace(Trim(m_strOrderNo), "'", "''") & "' GROUP BY Room_No,RoomPrice"
        sqlstr = sqlstr & " UNION SELECT 2 AS MyID,'PayVal' AS Room_No,SUM(PayFor_Value) AS RoomPrice FROM TR_Consume_List WHERE BListNo=" & m_strBListNo & " AND PayFor_Value<>0"
        sqlstr = sqlstr & " UNION SELECT 3 AS MyID,'CreditVal' AS Room_No,SUM(CreditVal) AS RoomPrice FROM TR_RoomCreditPre_List WHERE BListNo=" & m_strBListNo & " AND StateFlag=0"
        sqlstr = sqlstr & " UNION SELECT 4 AS MyID,PayFor_Type AS Room_No,Sum(PayFor_Value)AS RoomPrice FROM TR_Consume_List WHERE BListNo=" & m_strBListNo & " AND PayFor_Value<>0 Group By PayFor_Type"
        sqlstr = sqlstr & " ORDER BY Room_No ASC"
        ' mds is shared state reused by both queries, so the old contents are cleared before it is
        ' replaced.
        If Not (mds Is Nothing) Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)

        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    Dim i As Integer
                    Dim iTempRowCount As Integer
                    Dim iTempMyID As Integer

                    iTempRowCount = mds.Tables(0).Rows.Count
                    For i = 0 To iTempRowCount - 1
                        ' A null MyID becomes 0, and that row is then handled like kinds 1–3.
                        If Not IsDBNull(mds.Tables(0).Rows(i)!MyID) Then
                            iTempMyID = CType(mds.Tables(0).Rows(i)!MyID, Integer)
                        Else
                            iTempMyID = 0
                        End If

                        ' Each payment type is appended with a trailing backslash, for example
                        ' "Cash\Card\"; its summed value is not used here.
                        If iTempMyID = 4 Then '预付款明细
                            Dim m_strTempRoomNo As String
                            If Not IsDBNull(mds.Tables(0).Rows(i)!Room_No) Then
                                m_strTempRoomNo = Trim(CType(mds.Tables(0).Rows(i)!Room_No, String))
                            Else
                                m_strTempRoomNo = ""
                            End If
                            If m_strTempRoomNo.Length > 0 Then
                                Me.m_strSumPayForType = Me.m_strSumPayForType & m_strTempRoomNo & "\"
                            End If
                        Else
                            ' Kinds 2 and 3 are recognized by their label in Room_No, not by MyID;
                            ' every other label is treated as a room number.
                            If Not IsDBNull(mds.Tables(0).Rows(i)!Room_No) Then
                                m_strTemp = Trim(CType(mds.Tables(0).Rows(i)!Room_No, String))
                            Else
                                m_strTemp = ""
                            End If

                            If m_strTemp = "PayVal" Then '预付款总值

                                ' A SUM over no matching rows comes back null, so the total then
                                ' stays at 0.
                                If Not IsDBNull(mds.Tables(0).Rows(i)!RoomPrice) Then
                                    m_fltSumPayVal = CType(mds.Tables(0).Rows(i)!RoomPrice, Double)
                                End If
                            ElseIf m_strTemp = "CreditVal" Then  '赊欠预授权

                                If Not IsDBNull(mds.Tables(0).Rows(i)!RoomPrice) Then
                                    m_fltSumCreditVal = CType(mds.Tables(0).Rows(i)!RoomPrice, Double)
                                End If
                            Else
                                ' Room numbers and prices are appended in the same order so their
                                ' positions match. For example, rooms 101 at 180 and 102 at 200
                                ' give "101,102," and "180,200,", and each keeps its trailing
                                ' comma.
                                If Not IsDBNull(mds.Tables(0).Rows(i)!RoomPrice) Then
                                    m_fltTemp = CType(mds.Tables(0).Rows(i)!RoomPrice, Double)
                                Else
                                    m_fltTemp = 0
                                End If
                                m_strAllRoomNos = m_strAllRoomNos & m_strTemp & ","
                                m_strAllRoomPrice = m_strAllRoomPrice & Trim(m_fltTemp.ToString) & ","
                            End If
                        End If
                    Next i

                End If
            End If
            mds.Clear()
        End If

        ' The credit is folded into the payment total. For example, payments of 500 and credit of
        ' 300 give fltSumPayFor 800, while fltSumCreditVal stays 300.
        m_fltSumPayVal = m_fltSumPayVal + m_fltSumCreditVal

        ' With a zero total, strSumPayForDX is left as an empty string.
        If m_fltSumPayVal <> 0 Then
            m_strSumPayForDX = NumToDaXie(m_fltSumPayVal)
        End If
        ' Drops the trailing separator, so "Cash\Card\" becomes "Cash\Card".
        If m_strSumPayForType.Length > 0 Then
            If Mid(m_strSumPayForType, m_strSumPayForType.Length, 1) = "\" Then
                m_strSumPayForType = Mid(m_strSumPayForType, 1, m_strSumPayForType.Length - 1)
            End If
        End If
        ' A separator is added only when types already exist, giving "Cash\预授权" or just "预授权".
        If m_fltSumCreditVal <> 0 Then
            If m_strSumPayForType.Length > 0 Then
                m_strSumPayForType = m_strSumPayForType & "\预授权"
            Else
                m_strSumPayForType = m_strSumPayForType & "预授权"
            End If
        End If

        Dim m_blnCanPrint As Boolean
        Dim m_strPrinterName As String
        m_blnCanPrint = False

        ' Setting FileName loads the chosen layout file from the Reports folder under the
        ' application path; the checked box selects the B variant.
        If Me.CheckBox1.Checked = True Then
            rptDoc.FileName = main_ParamList.m_strAppPath & "Reports\RPT入住登记单B.rpt"
        Else
            rptDoc.FileName = main_ParamList.m_strAppPath & "Reports\RPT入住登记单.rpt"

        End If

        ' Joins the order header with this single room-list row. The aliases (ManCount, SalerName,
        ' BRemarks) set the names under which these columns reach the report.
        sqlstr = "SELECT a.Order_No,a.MadeTime,a.MadeMan,a.Order_State,a.CheckInTime,a.CheckOutTime,a.CheckDays,a.Custom_Type,a.Custom_No,a.Vip_SubNo,"
        sqlstr = sqlstr & "a.Custom_Name,a.Custom_Company,b.Man_Count AS ManCount,a.Lady_Count,a.Book_LinkMan,a.Book_LinkTel,a.Remarks,a.OTAOrderNo AS SalerName,"
        sqlstr = sqlstr & "b.ListNo,b.Room_No,b.Room_Type,b.RoomPrice,b.Room_Service,b.RateName,b.Room_BedCount,b.Room_BillState,b.Cancel_Date,b.SelectRoomTime,"
        sqlstr = sqlstr & "b.Sited_Days,b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,b.Sited_FazeFlag,b.Sited_AddBedFlag,b.Remarks AS BRemarks,"
        sqlstr = sqlstr & "b.RoomBorrowTemp,b.IsMainRoom,b.Man_Name,b.Man_Sex,b.Man_Nation,b.Man_Nationality,b.Man_IDType,b.Man_IDNo,b.Man_Borth,b.Man_Area,"
        sqlstr = sqlstr & "b.Man_Address,b.Man_Company,b.Man_Reason,b.Man_From,b.Man_To,b.Man_TelNo,b.Man_NameA,b.Man_SexA,b.Man_BorthA,b.Man_IDTypeA,b.Man_IDNoA,"
        sqlstr = sqlstr & "b.Man_AddressA,b.Man_TelNoA,b.Man_NameB,b.Man_SexB,b.Man_BorthB,b.Man_IDTypeB,b.Man_IDNoB,b.Man_AddressB,b.Man_TelNoB"
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No = b.Order_No AND b.ListNo = " & m_strBListNo


        If Not (mds Is Nothing) Then
            mds.Clear()
        End If

        mds = GetDateSet(sqlstr, True, False)

        ' Any returned table counts as printable, even one with zero rows.
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                m_blnCanPrint = True
            End If
        End If
        ' On failure the new document is released and the viewer keeps whatever it already shows.
        If Not m_blnCanPrint Then
            rptDoc.Close()
            rptDoc.Dispose()
            Exit Sub
        End If

        rptDoc.SetDataSource(mds.Tables(0))

        ' One value/collection pair is reused for every parameter. The collection is cleared
        ' before each one so that only the current value is applied.
        PDV = New ParameterDiscreteValue()
        PVs = New ParameterValues()
        PDV.Value = m_fltSumPayVal
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("fltSumPayFor").ApplyCurrentValues(PVs)

        PVs.Clear()
        PDV.Value = Trim(m_strSumPayForDX)
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("strSumPayForDX").ApplyCurrentValues(PVs)

        PVs.Clear()
        PDV.Value = Trim(m_strUserName)
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("strUserName").ApplyCurrentValues(PVs)

        PVs.Clear()
        PDV.Value = Trim(m_strPrintTime)
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("strPrintTime").ApplyCurrentValues(PVs)


        PVs.Clear()
        PDV.Value = m_strChainNo
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("strChainNo").ApplyCurrentValues(PVs)

        PVs.Clear()
        PDV.Value = Trim(m_strChainName)
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("strChainName").ApplyCurrentValues(PVs)

        PVs.Clear()
        PDV.Value = Trim(m_strChainTelNo)
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("strChainTelNo").ApplyCurrentValues(PVs)

        PVs.Clear()
        PDV.Value = Trim(m_strChainAddress)
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("strChainAddress").ApplyCurrentValues(PVs)

        PVs.Clear()
        PDV.Value = Trim(m_strAllRoomNos)
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("strAllRoomNos").ApplyCurrentValues(PVs)

        PVs.Clear()
        PDV.Value = Trim(m_strAllRoomPrice)
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("strAllRoomPrice").ApplyCurrentValues(PVs)

        PVs.Clear()
        PDV.Value = m_fltSumCreditVal
        PVs.Add(PDV)
        rptDoc.DataDefinition.ParameterFields("fltSumCreditVal").ApplyCurrentValues(PVs)


        ' Set through the helper, which swallows errors, so a layout lacking this parameter still
        ' displays.
        AddNewReportPartString(rptDoc, "strPayForType", m_strSumPayForType)

        m_strPrinterName = main_ParamList.m_strCheckInPrinterName
        ' An empty name leaves the report's own printer setting in place.
        If m_strPrinterName.Length > 0 Then
            rptDoc.PrintOptions.PrinterName = m_strPrinterName
        End If

        If main_ParamList.m_blnPrinterDefPagSize Then
            rptDoc.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If

        ' The new document is attached before the old one is disposed, which matters when
        ' CheckBox1 rebuilds a report already on screen.
        Dim rptOld As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
        CrystalReportViewer1.ReportSource = rptDoc
        If Not (rptOld Is Nothing) Then
            rptOld.Close()
            rptOld.Dispose()
        End If
        Exit Sub
errHandle:
        ' Any failure while building is shown to the user rather than silently ignored.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Applies one string parameter by name. Errors such as an unknown parameter name are
    ''' discarded.
    ''' </summary>
    Private Sub AddNewReportPartString(ByVal p_oRpt As RPT入住登记单, ByVal p_strPartName As String, ByVal p_strPartVal As String)
        On Error GoTo errHandle
        Dim PDV As New ParameterDiscreteValue()
        Dim PVs As New ParameterValues()
        PDV.Value = p_strPartVal
        PVs.Add(PDV)
        p_oRpt.DataDefinition.ParameterFields(p_strPartName).ApplyCurrentValues(PVs)
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' Prints PageCount copies, each call sending one collated copy of pages 1–200, then closes the
    ''' form, which saves the count. On error the form stays open. ReportSource is used late-bound
    ''' under Option Strict Off.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo errHandle
        Dim i As Integer
        Dim m_intFZS As Integer
        m_intFZS = CInt(PageCount.Value)
        For i = 1 To m_intFZS
            CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
        Next i
        Me.Close()
        Exit Sub
errHandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Delegates to the viewer's own print and export dialogs; the copy count and saved printer are
    ''' not applied here.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        CrystalReportViewer1.PrintReport()
    End Sub

    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        CrystalReportViewer1.ExportReport()
    End Sub

    ''' <summary>
    ''' Re-applies the zoom shown on the button. For example, "150%" has the percent sign stripped,
    ''' becomes 150 through StringToLong, and is passed to Zoom.
    ''' </summary>
    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        On Error GoTo errHandle
        Dim m_strSX As String
        Dim m_intSX As Integer
        m_strSX = Me.ButtonX3.Text
        m_strSX = Replace(m_strSX, "%", "")
        m_intSX = main_ParamList.StringToLong(m_strSX)
        CrystalReportViewer1.Zoom(m_intSX)
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Each preset sets the zoom and mirrors it in ButtonX3's text, so clicking ButtonX3 later
    ''' re-applies the same value.
    ''' </summary>
    Private Sub ButtonItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem3.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(400)
        ButtonX3.Text = "400%"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub ButtonItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem4.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(300)
        ButtonX3.Text = "300%"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub ButtonItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem5.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(200)
        ButtonX3.Text = "200%"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub ButtonItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem6.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(150)
        ButtonX3.Text = "150%"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub ButtonItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem7.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(120)
        ButtonX3.Text = "120%"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub ButtonItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem8.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(100)
        ButtonX3.Text = "100%"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub ButtonItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem9.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(75)
        ButtonX3.Text = "75%"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub ButtonItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem10.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(50)
        ButtonX3.Text = "50%"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    Private Sub ButtonItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem11.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(25)
        ButtonX3.Text = "25%"

        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Passes 1 to Zoom but labels ButtonX3 "100%", so clicking ButtonX3 afterwards zooms to 100.
    ''' </summary>
    Private Sub ButtonItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonItem1.Click
        On Error GoTo errHandle
        CrystalReportViewer1.Zoom(1)
        ButtonX3.Text = "100%"
        Exit Sub
errHandle:
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Preselects the report's current printer in the dialog. On OK, the choice goes to the window
    ''' title, the shared parameters and the report on screen.
    ''' </summary>
    Private Sub ButtonX4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX4.Click
        On Error GoTo errHandle

        Dim m_strSrcPrinterName As String
        Dim m_strPrinterName As String
        m_strSrcPrinterName = GetDefPrintName()
        SetDefPrinterName(m_strSrcPrinterName)
        If PrintDialog1.ShowDialog(Me) = DialogResult.OK Then
            m_strPrinterName = PrintDialog1.PrinterSettings.PrinterName
            SetDefPrinterName(m_strPrinterName)
            Me.Text = "入住登记单    " & m_strPrinterName
            ' The choice is stored in the shared parameters, where InitPrintData reads it the next
            ' time the report is built, and is applied to the report shown.
            main_ParamList.m_strCheckInPrinterName = m_strPrinterName
            CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = m_strPrinterName
        End If

        Exit Sub
errHandle:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    ''' <summary>
    ''' The empty string is assigned before the late-bound read, so a missing report source or a
    ''' failed read returns "".
    ''' </summary>
    Private Function GetDefPrintName() As String
        On Error GoTo errHandle

        GetDefPrintName = ""
        GetDefPrintName = CrystalReportViewer1.ReportSource.PrintOptions.PrinterName

        Exit Function
errHandle:
        Err.Clear()
    End Function

    ''' <summary>
    ''' Errors from the printer settings are discarded, leaving the dialog's previous selection.
    ''' </summary>
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo errHandle
        PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
        Exit Sub
errHandle:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Every toggle rebuilds the report from scratch: both queries run again and the printer name
    ''' is re-read from the shared parameters.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        On Error GoTo errHandle
        InitPrintData()
        Exit Sub
errHandle:
        Err.Clear()
    End Sub
End Class
