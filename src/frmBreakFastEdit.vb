' Issues, prints, redeems and deletes electronic breakfast vouchers for one booked room row,
' showing the selected voucher as a Crystal report in the viewer. m_blnNewFlag picks the mode: in
' new mode the order, room and guest come from the booking row m_strBListNo, and in the other mode
' they come from the saved voucher m_strCListNo. Load runs InitOrderInform, then InitPrintData,
' then RefreshBreakFastList; InitPrintData reads the m_strSel* fields that InitOrderInform fills.
' Most queries reuse the shared sqlstr and mds, clearing mds before and after each use. Nearly
' every method traps errors with On Error and clears them, so a failure quietly stops only that
' method.
Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.IO
Public Class frmBreakFastEdit
    ''' <summary>
    ''' Set by the caller before the form loads; Load and InitOrderInform both branch on it to
    ''' choose between issuing a new voucher and working on an existing one.
    ''' </summary>
    Public m_blnNewFlag As Boolean
    ''' <summary>
    ''' Load resets this to False, and only a successful redeem in Button3_Click sets it to True, so
    ''' after the form closes the caller can tell whether a voucher was marked used.
    ''' </summary>
    Public m_blnUpdateFlag As Boolean
    ''' <summary>
    ''' Booking room-list row key. It is the b.ListNo in the new-mode lookup, the BListNo filter for
    ''' the voucher list, the second argument of the save procedure and the tail of the QR text.
    ''' </summary>
    Public m_strBListNo As String
    ''' <summary>
    ''' Key of the current voucher row. "0" means no voucher has been saved yet: the report then
    ''' prints only "No.". SaveBreakFastInform replaces it with the CListNo the procedure returns.
    ''' </summary>
    Public m_strCListNo As String = "0"
    ''' <summary>
    ''' m_strSel* hold the order, room, guest and meal day for the voucher. InitOrderInform fills
    ''' them and InitPrintData passes them to the report parameters.
    ''' </summary>
    Private m_strSelOrderNo As String

    Private m_strSelRoomNo As String

    Private m_strSelManName As String
    ''' <summary>
    ''' Meal day as yyyy-MM-dd. InitPrintData re-reads it from DateTime1, so a date picked by hand
    ''' wins over the value loaded here.
    ''' </summary>
    Private m_strSelHotelDay As String
    ''' <summary>
    ''' Print count shown after the voucher number as "-n". It is read from PrintTimes for an
    ''' existing voucher and set to 1 right after a new one is saved.
    ''' </summary>
    Private m_intPrintTimes As Integer = 0
    ''' <summary>
    ''' Operator who redeemed the voucher, from UsedMan. It stays empty in new mode and feeds the
    ''' m_strCheckInUser report parameter.
    ''' </summary>
    Private m_strUsedUser As String

    ''' <summary>
    ''' F1 runs save-and-print only while Button1 is enabled, so the mode and permission checks made
    ''' in Load also guard the shortcut. Escape closes the form through Button2.
    ''' </summary>
    Private Sub frmBreakFastEdit_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        On Error GoTo err_label

        If e.KeyCode = Keys.F1 Then
            If Button1.Enabled = True Then
                Button1_Click(sender, e)
            End If
        ElseIf e.KeyCode = Keys.Escape Then
            Button2_Click(sender, e)
        End If
        Exit Sub
err_label:
        Err.Clear()
    End Sub

    Private Sub frmBreakFastEdit_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo err_label
        Me.Text = "电子早餐券    " & Trim(main_ParamList.m_strBreakFastPrinter)

        ' In new mode, save (Button1), printer choice (Button4) and parameter saving (Button5) are
        ' on and redeem (Button3) is off; right men_bar539 can still turn save off. In existing
        ' mode this is reversed, and men_bar541 gates redeeming.
        If m_blnNewFlag = True Then
            Button1.Enabled = True
            Button3.Enabled = False
            Button4.Enabled = True
            Button5.Enabled = True

            If GetUserLimits("men_bar539") = False Then
                Button1.Enabled = False
            End If
        Else
            Button1.Enabled = False
            Button3.Enabled = True
            Button4.Enabled = False
            Button5.Enabled = False

            If GetUserLimits("men_bar541") = False Then
                Button3.Enabled = False
            End If

        End If

        ' The text boxes show the configured voucher details. Edits only take effect once Button5
        ' copies them back into main_ParamList, which the report and the save procedure read.
        TextBoxX1.Text = main_ParamList.m_strBreakFastPrice
        TextBoxX2.Text = main_ParamList.m_strBreakFastAddress
        TextBoxX3.Text = main_ParamList.m_strBreakFastTelNo
        TextBoxX4.Text = main_ParamList.m_strBreakFastTime
        ' The room type is cleared before InitOrderInform runs, so it stays empty whenever no room
        ' type is found.
        TextBoxX5.Text = ""
        ' The order matters: InitOrderInform sets DateTime1 and the m_strSel* fields before
        ' InitPrintData builds the report from them.
        Call InitOrderInform()
        Call InitPrintData()
        Call RefreshBreakFastList()
        ' The delete button is hidden unless the user holds right men_bar540.
        Button6.Visible = False
        If GetUserLimits("men_bar540") = True Then
            Button6.Visible = True
        End If

        m_blnUpdateFlag = False
        Exit Sub
err_label:
        Err.Clear()
    End Sub

    Private Sub InitOrderInform()
        On Error GoTo err_label
        ' This gives a default of tomorrow at the current time. New mode later replaces it with
        ' tomorrow at midnight, and existing mode with the stored Meal_Date when that is not null.
        DateTime1.Value = DateAdd(DateInterval.Day, 1, Now)

        m_strSelOrderNo = ""
        m_strSelRoomNo = ""
        m_strSelManName = ""
        m_strSelHotelDay = DateTime1.Value.ToString("yyyy-MM-dd")
        Dim tempHotelDay As Date
        m_intPrintTimes = 0
        m_strUsedUser = ""

        If m_blnNewFlag = True Then
            ' The join on Order_No, limited to the current chain, gives the order, room, guest and
            ' room type of the booking row. Only the first returned row is used.
            sqlstr = "SELECT a.Order_No,b.Room_No,b.Man_Name,b.Room_Type FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No AND a.Chain_No='"
            ' The list number goes through StringToLong and is placed unquoted. Only the chain
            ' number is a quoted string, with its apostrophes doubled.
            sqlstr = sqlstr & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND b.ListNo=" & main_ParamList.StringToLong(Trim(m_strBListNo)).ToString
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                            m_strSelOrderNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Order_No")))
                        Else
                            m_strSelOrderNo = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                            m_strSelRoomNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Room_No")))
                        Else
                            m_strSelRoomNo = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Man_Name")) Then
                            m_strSelManName = Trim(CStr(mds.Tables(0).Rows(0).Item("Man_Name")))
                        Else
                            m_strSelManName = ""
                        End If

                        ' The room type is written only when it is not null; otherwise TextBoxX5
                        ' keeps the empty value Load gave it.
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                            TextBoxX5.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Room_Type")))
                        End If
                    End If
                End If

                mds.Clear()
            End If

            ' Using Now().Date drops the time, so opening the form at any hour gives tomorrow at
            ' 00:00 as the meal date.
            tempHotelDay = Now().Date.AddDays(1)
            DateTime1.Value = tempHotelDay
            m_strSelHotelDay = tempHotelDay.ToString("yyyy-MM-dd")
        Else
            ' Existing mode: every detail comes from the saved voucher row whose ListNo is
            ' m_strCListNo, including who redeemed it and how many times it was printed.
            sqlstr = "SELECT Order_No,Room_No,RoomManName,UsedMan,Meal_Date,PrintTimes,UsedFlag FROM TR_Room_BreakFast_List WHERE ListNo=" & main_ParamList.StringToLong(Trim(m_strCListNo)).ToString
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_No")) Then
                            m_strSelOrderNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Order_No")))
                        Else
                            m_strSelOrderNo = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_No")) Then
                            m_strSelRoomNo = Trim(CStr(mds.Tables(0).Rows(0).Item("Room_No")))
                        Else
                            m_strSelRoomNo = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("RoomManName")) Then
                            m_strSelManName = Trim(CStr(mds.Tables(0).Rows(0).Item("RoomManName")))
                        Else
                            m_strSelManName = ""
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("UsedMan")) Then
                            m_strUsedUser = Trim(CStr(mds.Tables(0).Rows(0).Item("UsedMan")))
                        Else
                            m_strUsedUser = ""
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Meal_Date")) Then
                            Dim tempdate As Date
                            ' The picker and m_strSelHotelDay are set together, so the list, the
                            ' report and a later save all see the same meal day.
                            tempdate = CDate(Trim(CStr(mds.Tables(0).Rows(0).Item("Meal_Date"))))
                            DateTime1.Value = tempdate
                            m_strSelHotelDay = tempdate.ToString("yyyy-MM-dd")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("PrintTimes")) Then
                            m_intPrintTimes = CInt(mds.Tables(0).Rows(0).Item("PrintTimes"))
                        End If

                        ' Load has already set the buttons before this runs, so a voucher with
                        ' UsedFlag above 0 loses its redeem button here even when the user holds
                        ' men_bar541. Label7 is shown as well.
                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("UsedFlag")) Then
                            If mds.Tables(0).Rows(0).Item("UsedFlag") > 0 Then
                                Button3.Enabled = False
                                Label7.Visible = True
                            End If
                        End If
                    End If
                End If

                mds.Clear()
            End If

            ' The voucher row holds no room type, so it is looked up from the room record by room
            ' number within the current chain. An empty room number simply finds no row and leaves
            ' TextBoxX5 empty.
            sqlstr = "SELECT b.Room_Type FROM TR_Room_Inform a,TR_Room_Type b WHERE a.TypeListNo=b.ListNo AND b.Chain_No='" & Replace(main_ParamList.m_strCurrentChainNo, "'", "''") & "' AND a.Room_No='" & Replace(m_strSelRoomNo, "'", "''") & "'"
            If Not mds Is Nothing Then mds.Clear()
            mds = GetDateSet(sqlstr, True, False)
            If Not mds Is Nothing Then
                If mds.Tables.Count > 0 Then
                    If mds.Tables(0).Rows.Count > 0 Then

                        If Not IsDBNull(mds.Tables(0).Rows(0).Item("Room_Type")) Then
                            TextBoxX5.Text = Trim(CStr(mds.Tables(0).Rows(0).Item("Room_Type")))
                        End If
                    End If
                End If

                mds.Clear()
            End If
        End If

        Exit Sub
err_label:
        Err.Clear()
    End Sub

    Private Sub InitPrintData()
        On Error GoTo err_label
        ' When printing is switched off in the configuration, nothing is rebuilt and the viewer
        ' keeps whatever source it already had. Button1 checks the same flag before it prints.
        If main_ParamList.m_blnBreakFastPrintFlag = False Then Exit Sub
        Dim i As Long

        Dim rptDocument As New RPT早餐券
        Dim rParams As ParameterDiscreteValue
        Dim val As ParameterValues
        Dim strBreakFastNumber As String
        Dim PrinterName As String
        Dim strSql As String
        Dim ds As DataSet

        ' The date is read back from the picker, so a date changed after load reaches
        ' m_strValidDay.
        m_strSelHotelDay = DateTime1.Value.ToString("yyyy-MM-dd")
        ' The layout is loaded from the Reports folder under the application path, not from the
        ' compiled report class.
        rptDocument.FileName = main_ParamList.m_strAppPath + "Reports\RPT早餐券.rpt"
        ds = New DataSet

        i = main_ParamList.StringToLong(m_strCListNo)
        ' The voucher code is "BRF:" plus the voucher ListNo padded to 8 digits, plus the current
        ' seconds, plus m_strBListNo. For example, ListNo 123 at second 07 with BListNo "45" gives
        ' "BRF:000001230745". Because the seconds are part of it, a rebuild in a different second
        ' produces a new key.
        strBreakFastNumber = "BRF:" & i.ToString("00000000") & Mid(Now.ToString("HH:mm:ss"), 7, 2) & Me.m_strBListNo
        ' The QR image must be stored under this key before the query below, because the report's
        ' only data source is the BarImg row found by this TelNo. If SaveSubPhotoImage fails,
        ' the viewer is left empty.
        Me.CrystalReportViewer1.ReportSource = Nothing
        If SaveSubPhotoImage(strBreakFastNumber) = False Then Exit Sub
        ' The image column is aliased imgBarCode and is the only column of the table handed to the
        ' report.
        strSql = "SELECT BarImg AS imgBarCode FROM TCP_ManTel_List WHERE TelNo='" & Replace(strBreakFastNumber, "'", "''") & "'"
        If Not ds Is Nothing Then ds.Clear()
        ds = GetDateSet(strSql, True, False)

        ' If the query returned nothing, this line raises an error and the handler leaves the
        ' viewer empty.
        rptDocument.SetDataSource(ds.Tables(0))

        ' Each parameter gets a fresh value and collection. Reusing val would make every later
        ' parameter carry all earlier values too.
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        rParams.Value = Trim(main_ParamList.m_strCurrentChainName)
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strHotelName").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues
        rParams.Value = Trim(main_ParamList.m_strCurrentChainTelNo)
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strHotelTel").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        ' An unsaved voucher shows just "No.". Otherwise, for example, ListNo "37" printed twice
        ' shows "No.0000000037-2".
        If m_strCListNo = "0" Then
            rParams.Value = "No."
        Else
            rParams.Value = "No." & m_strCListNo.PadLeft(10, "0"c) & "-" & Trim(m_intPrintTimes.ToString)
        End If

        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strListNo").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        rParams.Value = Me.m_strSelOrderNo
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strOrderNo").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        rParams.Value = Me.m_strSelRoomNo
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strRoomNo").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        rParams.Value = Me.m_strSelManName
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strManName").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        ' The price is shown as the configured text with a yen sign in front; it is not
        ' reformatted as a number.
        rParams.Value = "¥" & main_ParamList.m_strBreakFastPrice
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strPrice").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        rParams.Value = Me.m_strSelHotelDay
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strValidDay").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        rParams.Value = main_ParamList.m_strBreakFastAddress
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strAddress").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        rParams.Value = main_ParamList.m_strBreakFastTime
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strDiningTime").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        rParams.Value = main_ParamList.m_strBreakFastTelNo
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strRestaurantTel").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        ' m_strUserName is the operator printing now, while m_strCheckInUser is whoever redeemed
        ' the voucher, which is empty for a new one.
        rParams.Value = Trim(main_ParamList.m_strUserName)
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strUserName").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        rParams.Value = Me.m_strUsedUser
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strCheckInUser").ApplyCurrentValues(val)
        rParams = New ParameterDiscreteValue
        val = New ParameterValues

        ' The print time is fixed when the report is built, which is why Button1 rebuilds the
        ' report before printing.
        rParams.Value = Now.ToString("yyyy-MM-dd HH:mm")
        val.Add(rParams)
        rptDocument.DataDefinition.ParameterFields("m_strPrintTime").ApplyCurrentValues(val)

        ' The printer comes from the configuration. Button4 changes it in memory and Button5 saves
        ' it; it reaches the report only on the next rebuild.
        PrinterName = main_ParamList.m_strBreakFastPrinter
        rptDocument.PrintOptions.PrinterName = PrinterName
        If main_ParamList.m_blnPrinterDefPagSize Then
            rptDocument.PrintOptions.PaperSize = PaperSize.DefaultPaperSize
        End If
        ' PrintBreakFast and GetDefPrintName both later reach the report through this viewer
        ' source.
        Me.CrystalReportViewer1.ReportSource = rptDocument

        Exit Sub
err_label:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Ensures TCP_ManTel_List holds a QR image for the given code. It returns True when a row
    ''' already exists or the image was written, and False on any failure or when the web service
    ''' refuses.
    ''' </summary>
    Private Function SaveSubPhotoImage(ByVal p_strTelNo As String) As Boolean
        On Error GoTo err_label
        Dim fileImage As FileStream
        Dim fileBinary As BinaryReader
        Dim img As Byte()
        Dim strFileName As String
        Dim strSql As String
        Dim blnImageFlag As Boolean = False

        Dim blnInDataSetFlag As Boolean = False
        Dim BarCodeImg As DotNetBarcode
        Dim comd As SqlCommand = Nothing

        strSql = "SELECT ListNo FROM TCP_ManTel_List WHERE TelNo='" & Replace(p_strTelNo, "'", "''") & "'"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(strSql, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("ListNo")) Then
                        ' Any existing row with a positive ListNo counts as done, so the image for
                        ' an existing code is never regenerated.
                        If mds.Tables(0).Rows(0).Item("ListNo") > 0 Then
                            blnInDataSetFlag = True
                        End If
                    End If
                End If
            End If

            mds.Clear()
        End If

        If blnInDataSetFlag = True Then
            Return True
        End If

        ' The QR is written to one fixed bitmap file in the application folder and then read back
        ' as bytes, so each call overwrites the previous file.
        strFileName = main_ParamList.m_strAppPath & "barcode02.bmp"
        BarCodeImg = New DotNetBarcode(DotNetBarcode.Types.QRCode)
        BarCodeImg.SaveFileType = DotNetBarcode.SaveFileTypes.Bmp

        BarCodeImg.QRSave(p_strTelNo, strFileName, 5)
        fileImage = New FileStream(strFileName, FileMode.Open, FileAccess.Read)
        fileBinary = New BinaryReader(fileImage)
        img = fileBinary.ReadBytes(CInt(fileImage.Length))

        fileBinary.Close()
        fileImage.Close()
        If img Is Nothing Then Return blnImageFlag
        ' One batch inserts or updates keyed on TelNo, so repeated codes never add a second row.
        ' The image travels as the @Sub_Photo parameter, not inside the SQL text.
        strSql = "IF Not Exists(SELECT ListNo FROM TCP_ManTel_List WHERE TelNo='" & Replace(p_strTelNo, "'", "''") & "')"
        strSql = strSql & " INSERT INTO TCP_ManTel_List(TelNo,BarImg,LastTime)Values('" & Replace(p_strTelNo, "'", "''") & "',@Sub_Photo,getdate())"
        strSql = strSql & " ELSE UPDATE TCP_ManTel_List SET BarImg=@Sub_Photo,LastTime=Getdate() WHERE TelNo='" & Replace(p_strTelNo, "'", "''") & "'"
        ' When m_intDataSourceType is 0, the SQL runs over a direct SqlClient connection. Any
        ' other value sends the SQL text and the bytes to the web service instead.
        If main_ParamList.m_intDataSourceType = 0 Then
            ' The literal "NO" marks the second connection string as unset. It is then fetched
            ' once and kept in main_ParamList for later calls.
            If Trim(main_ParamList.m_strConnectionString2) = "NO" Then
                main_ParamList.m_strConnectionString2 = objDBConn.GetConnectString(0)
            End If

            conn = objDBConn.GetDBConnection(main_ParamList.m_strConnectionString2)

            comd = New SqlCommand
            comd.CommandText = strSql
            comd.Connection = conn
            comd.Parameters.Add(New SqlParameter("@Sub_Photo", SqlDbType.Image)).Value = img
            comd.ExecuteNonQuery()
            comd.Dispose()
            comd = Nothing
            objDBConn.DisposeDBConnection(conn)
        Else
            If webGXIFService.GXIFUpdateSqlToWebPhoto(main_strWebAuthIdTemp, strSql, img) = False Then
                Return blnImageFlag
            End If
        End If

        Return True

err_label:
        Err.Clear()
        ' comd is set only after the connection exists, so the handler releases the connection
        ' only when the command was created.
        If Not comd Is Nothing Then
            comd.Dispose()
            objDBConn.DisposeDBConnection(conn)
        End If
        Return blnImageFlag
    End Function

    ''' <summary>
    ''' Copies the four text boxes into main_ParamList and saves them to the configuration, together
    ''' with the printer chosen in Button4. It then rebuilds the report so the preview shows the new
    ''' values.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        On Error GoTo err_label

        main_ParamList.m_strBreakFastPrice = Trim(TextBoxX1.Text)
        main_ParamList.m_strBreakFastAddress = Trim(TextBoxX2.Text)
        main_ParamList.m_strBreakFastTelNo = Trim(TextBoxX3.Text)
        main_ParamList.m_strBreakFastTime = Trim(TextBoxX4.Text)
        main_ParamList.SaveOnConfigItem("strBreakFastPrice", main_ParamList.m_strBreakFastPrice)
        main_ParamList.SaveOnConfigItem("strBreakFastAddress", main_ParamList.m_strBreakFastAddress)
        main_ParamList.SaveOnConfigItem("strBreakFastTelNo", main_ParamList.m_strBreakFastTelNo)
        main_ParamList.SaveOnConfigItem("strBreakFastTime", main_ParamList.m_strBreakFastTime)
        main_ParamList.SaveOnConfigItem("strBreakFastPrinter", main_ParamList.m_strBreakFastPrinter)
        ShowTostMessage(Me, "保存参数成功！", 1000, True)
        Call InitPrintData()
        Exit Sub
err_label:
        Err.Clear()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_label
        Dim m_strPrinterName As String

        ' The dialog starts on the printer of the report currently in the viewer, or on a blank
        ' name if there is none.
        m_strPrinterName = GetDefPrintName()
        SetDefPrinterName(m_strPrinterName)
        Dim dr As DialogResult = Me.PrintDialog1.ShowDialog

        If dr <> Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        ' On OK the chosen printer goes into the title bar and main_ParamList only. Button5 saves
        ' it, and the next InitPrintData applies it to the report.
        m_strPrinterName = PrintDialog1.PrinterSettings.PrinterName

        SetDefPrinterName(m_strPrinterName)
        Me.Text = "电子早餐券    " & m_strPrinterName
        main_ParamList.m_strBreakFastPrinter = m_strPrinterName

        Exit Sub
err_label:
        ' Unlike most handlers here, this one shows the error text to the user.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub
    Private Function GetDefPrintName() As String
        On Error GoTo err_label
        Dim m_strName As String = ""

        ' This is read by late binding on the viewer source. If no report is attached the call
        ' raises, and the handler returns the empty string.
        m_strName = CrystalReportViewer1.ReportSource.PrintOptions.PrinterName

        Return m_strName
err_label:
        Err.Clear()
        Return m_strName
    End Function
    Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
        On Error GoTo err_label

        Me.PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName

        Exit Sub
err_label:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Save first, so the new CListNo exists; then rebuild the report, so the printed number and QR
    ''' use it; then print; then refresh the list. If the save reports failure, nothing else runs.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error GoTo err_label
        If SaveBreakFastInform() = False Then Exit Sub
        Call InitPrintData()
        If main_ParamList.m_blnBreakFastPrintFlag = True Then
            Call PrintBreakFast()
        End If


        Call RefreshBreakFastList()
        Exit Sub
err_label:
        Err.Clear()
    End Sub

    Private Sub PrintBreakFast()
        On Error GoTo err_label

        ' Prints one collated copy of pages 1 to 200. If no report is attached this raises, the
        ' message box shows, and the print count is not raised.
        Me.CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)

        ' The count is raised in the database only; m_intPrintTimes is not read back, so the
        ' refreshed list shows the new count.
        sqlstr = "UPDATE TR_Room_BreakFast_List SET PrintTimes=PrintTimes+1 WHERE ListNo=" & main_ParamList.StringToLong(Trim(m_strCListNo)).ToString
        RunCommSql(sqlstr, False, True, False)
        Exit Sub
err_label:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
        Err.Clear()
    End Sub

    Private Function SaveBreakFastInform() As Boolean
        On Error GoTo err_label
        Dim strNewListNo As String = "0"
        Dim blnSaveSucessFlag As Boolean = False

        ' The procedure gets the chain, booking row, meal date, the four configured voucher
        ' details, the operator and a final 0, in that order. Only the date goes in unescaped, as
        ' it is generated with a fixed format.
        sqlstr = "EXECUTE TR_RoomBreakFastNew '" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "'," & main_ParamList.StringToLong(Trim(Me.m_strBListNo)).ToString & ",'" & DateTime1.Value.ToString("yyyy-MM-dd") & "','" & Replace(main_ParamList.m_strBreakFastPrice, "'", "''") & "','" & Replace(main_ParamList.m_strBreakFastAddress, "'", "''") & "','" & Replace(main_ParamList.m_strBreakFastTelNo, "'", "''") & "','" & Replace(main_ParamList.m_strBreakFastTime, "'", "''") & "','" & Replace(main_ParamList.m_strUserName, "'", "''") & "',0"

        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then
                    If Not IsDBNull(mds.Tables(0).Rows(0).Item("CListNo")) Then
                        ' Only the CListNo of the first result row is used. If none comes back,
                        ' strNewListNo stays "0", so the report prints plain "No." and
                        ' PrintBreakFast updates ListNo 0.
                        strNewListNo = Trim(mds.Tables(0).Rows(0).Item("CListNo").ToString)

                    End If
                End If
            End If

            mds.Clear()
        End If

        ' A fresh voucher is printed as copy 1, so its number ends in "-1".
        m_intPrintTimes = 1
        Me.m_strCListNo = strNewListNo

        Return True
err_label:
        Err.Clear()
        Return blnSaveSucessFlag
    End Function

    Private Sub RefreshBreakFastList()
        On Error GoTo err_label
        Dim l_Item As ListViewItem
        Dim strTmpStr As String
        Dim i As Integer
        Dim dtmDate As Date
        Dim intSelItem As Integer = 0

        ' The selection is kept by position, not by ListNo. After deleting the third row, the row
        ' that moves into third place becomes selected.
        If ListView1.SelectedItems.Count > 0 Then
            intSelItem = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        sqlstr = "SELECT ListNo,TradeTime,Order_No,Room_No,Meal_Date,PrintTimes,UserName,UsedFlag,UsedTime FROM TR_Room_BreakFast_List WHERE BListNo=" & main_ParamList.StringToLong(Trim(Me.m_strBListNo)).ToString
        sqlstr = sqlstr + " Order By ListNo ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                ' Columns are, in order: trade time, order number, room, meal date, print count,
                ' operator, used marker and used time. Button6 reads SubItems 1, 2 and 6 by
                ' position, so this order must stay.
                Dim iMax As Integer = mds.Tables(0).Rows.Count
                If iMax > 0 Then
                    iMax = iMax - 1
                    For i = 0 To iMax
                        l_Item = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) Then
                            dtmDate = CDate(mds.Tables(0).Rows(i).Item("TradeTime"))
                            l_Item.Text = dtmDate.ToString("yyyy-MM-dd HH:mm")
                        Else
                            l_Item.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) Then
                            l_Item.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Order_No"))))
                        Else
                            l_Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Room_No")) Then
                            l_Item.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("Room_No"))))
                        Else
                            l_Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("Meal_Date")) Then
                            dtmDate = CDate(mds.Tables(0).Rows(i).Item("Meal_Date"))
                            l_Item.SubItems.Add(dtmDate.ToString("yyyy-MM-dd"))
                        Else
                            l_Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("PrintTimes")) Then
                            l_Item.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("PrintTimes").ToString))
                        Else
                            l_Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("UserName")) Then
                            l_Item.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i).Item("UserName"))))
                        Else
                            l_Item.SubItems.Add(" ")
                        End If

                        strTmpStr = " "
                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("UsedFlag")) Then
                            ' The marker text is the same string Button6 compares against, so
                            ' changing it here would let used vouchers pass that check.
                            If mds.Tables(0).Rows(i).Item("UsedFlag") > 0 Then
                                strTmpStr = "使用"
                            End If
                        End If
                        l_Item.SubItems.Add(strTmpStr)

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("UsedTime")) Then
                            dtmDate = CDate(mds.Tables(0).Rows(i).Item("UsedTime"))
                            ' A used time with a year before 2001 is shown blank, the same as a
                            ' null.
                            If dtmDate.Year < 2001 Then
                                l_Item.SubItems.Add(" ")
                            Else
                                l_Item.SubItems.Add(dtmDate.ToString("yyyy-MM-dd HH:mm"))
                            End If
                        Else
                            l_Item.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) Then
                            ' The Tag holds the voucher ListNo as text. Button6 deletes by it, and
                            ' "0" stands in when the value is null.
                            l_Item.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
                        Else
                            l_Item.Tag = "0"
                        End If

                        ListView1.Items.Add(l_Item)
                    Next
                End If
            End If

            mds.Clear()
        End If

        ' The old index is reselected only if it still exists. For example, index 3 with three
        ' rows left selects nothing.
        If ListView1.Items.Count > intSelItem Then
            ListView1.Items(intSelItem).Selected = True
        End If

        Exit Sub
err_label:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error GoTo err_label

        If MsgBox("确实要使用完成该早餐券吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        ' Redeeming stamps UsedFlag 1, the database server's current time and the operator. It is
        ' logged, sets m_blnUpdateFlag and closes the form only when RunCommSql returns True;
        ' otherwise the form stays open.
        sqlstr = "UPDATE TR_Room_BreakFast_List SET UsedFlag=1,UsedTime=GetDate(),UsedMan='" & Replace(Trim(main_ParamList.m_strUserName), "'", "''") & "' WHERE ListNo=" & main_ParamList.StringToLong(Trim(m_strCListNo)).ToString
        If RunCommSql(sqlstr, True, False, False) = True Then
            WriteUsedInform("早餐券使用,房号:" & m_strSelRoomNo & ",流水号:" & Me.m_strCListNo)
            Me.Button3.Enabled = False
            m_blnUpdateFlag = True
            Me.Close()
        End If
        Exit Sub
err_label:
        Err.Clear()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        On Error GoTo err_label

        If ListView1.Items.Count <= 0 Then Exit Sub
        If ListView1.SelectedItems.Count <= 0 Then Exit Sub

        ' Used vouchers are refused using the marker shown in the list. The DELETE also requires
        ' UsedFlag=0, so a voucher redeemed after the list was loaded is not removed.
        If Trim(ListView1.SelectedItems(0).SubItems(6).Text) = "使用" Then
            ShowTostMessage(Me, "该早餐券记录已使用,不能删除！", 1500, True)
            Exit Sub
        End If
        Dim strSelListNo As String
        strSelListNo = Trim(ListView1.SelectedItems(0).Tag)
        ' The order and room are taken from the list row before the confirmation, for the log
        ' text.
        Dim strOrderNo As String = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
        Dim strRoomNo As String = Trim(ListView1.SelectedItems(0).SubItems(2).Text)
        Dim strMsg As String
        If MsgBox("确实要删除选择的早餐券记录吗？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "提示") <> MsgBoxResult.Yes Then Exit Sub
        sqlstr = "DELETE FROM TR_Room_BreakFast_List WHERE UsedFlag=0 AND ListNo=" & main_ParamList.StringToLong(strSelListNo).ToString
        If RunCommSql(sqlstr, True, False, False) = True Then
            strMsg = "删除早餐券,单号:" & strOrderNo & ",房号:" & strRoomNo & ",流水号:" & strSelListNo
            WriteUsedInform(strMsg)
        End If

        ' The list is refreshed whether or not the delete succeeded, so it always matches the
        ' database.
        Call RefreshBreakFastList()

        Exit Sub
err_label:
        Err.Clear()

    End Sub

End Class
