' Builds and prints a hotel order's checkout statement in a Crystal Reports viewer. Load restores
' the print settings from main_ParamList. It then runs GetPrintInform, GetOrderRoomNos and
' GetOrderPayForTypeTJ, which fill private header fields, and InitPrintData, which picks a report
' layout, runs its line-item query and copies every field into report parameters. Each query goes
' through the shared sqlstr and mds and clears mds before reuse. Rows are scoped to the whole
' order when m_strBListNo is "0", to one room list for any other number, or to an explicit ListNo
' list when m_blnNoAllItemFlag is set; later option changes rebuild through ButtonX2_Click, and
' FormClosing saves the settings and disposes the report.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmConsumePrint
	''' <summary>
	''' Order key; every query quotes it through SqlText.
	''' </summary>
	Public m_strOrderNo As String
	''' <summary>
	''' "0" selects the whole order (Load turns a blank value into "0"); any other value must parse
	''' as a Long, or SqlId throws and the running method jumps to its error handler.
	''' </summary>
	Public m_strBListNo As String
	Public m_strVIPSubNo As String
	Public m_strVIPSubName As String
	Public m_fltVIPValue As Double
	Public m_fltVIPIntegral As Double
	Public m_strHangNo As String
	Public m_strHangName As String
	''' <summary>
	''' Auto-prints only when main_ParamList.m_blnPrinterAutoPrint(0) is also set; Load then starts
	''' TimerA1 instead of printing directly.
	''' </summary>
	Public m_blnAutoPrintFlag As Boolean = False
	''' <summary>
	''' When True, settled rows are included whatever CheckBox1 says; when False, CheckBox1 decides
	''' whether the CheckOk filter is added.
	''' </summary>
	Public m_blnShowHadReckonFlag As Boolean = False
	''' <summary>
	''' When True, m_strNoAllCListNo decides which consumption rows are used, and m_strBListNo only
	''' matters for the credit and room-list queries.
	''' </summary>
	Public m_blnNoAllItemFlag As Boolean
	''' <summary>
	''' Comma-separated ListNo values, possibly with a leading comma; for example ",12,15" is
	''' rewritten into "ListNo=12 OR ListNo=15" inside the queries.
	''' </summary>
	Public m_strNoAllCListNo As String

	Private m_strOrderListNo As String
	''' <summary>
	''' Stored PrintTimes plus one, so an order never printed before shows 1; it is read once at
	''' load and not refreshed after printing.
	''' </summary>
	Private m_intPrintTimes As Integer
	Private m_strInvoiceText As String
	Private m_strGuestName As String
	''' <summary>
	''' Both check-in and check-out text stay "1900-01-01" when no date is found.
	''' </summary>
	Private m_strCheckInTime As String
	Private m_strCheckOutTime As String
	''' <summary>
	''' PayForTypeTemp and ReckonText from the order header, joined by a comma when both are
	''' present.
	''' </summary>
	Private m_strReckonTemp As String
	''' <summary>
	''' Sum of Item_Value over the rows bound to the report; reset in every InitPrintData run.
	''' </summary>
	Private m_fltScoreValue As Double
	''' <summary>
	''' Total of the three deposit item names; it comes from a separate query for the type summary
	''' and from the bound rows otherwise.
	''' </summary>
	Private m_fltSumPayFor As Double
	''' <summary>
	''' SUM(CreditVal) for the order, or for the order and room list.
	''' </summary>
	Private m_fltSumCreditYSQ As Double
	Private m_strOrderRoomNos As String
	Private m_strRoomPrices As String
	''' <summary>
	''' Database time from GETDATE(); it is the printed date and the check-out time of orders not
	''' yet settled.
	''' </summary>
	Private m_datServerTime As Date
	''' <summary>
	''' True until Load finishes, so setting the radio buttons and check boxes during Load does not
	''' rebuild the report before the header data exists.
	''' </summary>
	Private m_blnIsFristRef As Boolean = True
	''' <summary>
	''' Set when Order_State is 3; only then does the whole-order path replace check-out with the
	''' latest Cancel_Date.
	''' </summary>
	Private m_blnHaveReckFlag As Boolean

	Private m_strCustomType As String
	Private m_strRemarks As String
	Private m_strRoomTypes As String

	''' <summary>
	''' Per-payment-type totals text, for example "A:300, B:150".
	''' </summary>
	Private m_strPayForTypeTJ As String = ""
	''' <summary>
	''' Per-room guest list such as "101(X,Y),102(Z)".
	''' </summary>
	Private m_strRoomManNames As String = ""

#Region " 窗体设计器生成的代码 "

	Public Sub New()
		MyBase.New()

		'该调用是 Windows 窗体设计器所必需的。
		InitializeComponent()
	End Sub

#End Region

	''' <summary>
	''' Doubles single quotes so the value can sit inside a '...' SQL literal; for example "O'Hara"
	''' becomes "O''Hara".
	''' </summary>
	Private Function SqlText(ByVal p_strValue As String) As String
		Return Replace(p_strValue, "'", "''")
	End Function

	''' <summary>
	''' Only checks that the trimmed value parses as a Long and throws FormatException if not; it
	''' returns the input unchanged, untrimmed.
	''' </summary>
	Private Function SqlId(ByVal p_strValue As String) As String
		Dim l_lngTemp As Long
		If Not Long.TryParse(Trim(p_strValue), l_lngTemp) Then Throw New FormatException()
		Return p_strValue
	End Function

	''' <summary>
	''' Checks each non-blank piece with SqlId; empty pieces from a leading or doubled comma are
	''' skipped, and the original string is returned.
	''' </summary>
	Private Function SqlIdList(ByVal p_strValue As String) As String
		Dim l_strItem As String
		For Each l_strItem In Split(p_strValue, ",")
			If Trim(l_strItem).Length > 0 Then SqlId(l_strItem)
		Next
		Return p_strValue
	End Function

	''' <summary>
	''' Fills the header fields from TR_Order_Inform, then sets check-in and check-out from the room
	''' list for the chosen scope; any error leaves the fields at the defaults or values set so far.
	''' </summary>
	Private Sub GetPrintInform()
		'获取需要整理到报表上的单头信息
		On Error GoTo err_

		Dim l_datTemp As Date
		Dim l_strTemp As String

		' Every field is reset first so a second call cannot keep values from an earlier order.
		m_strOrderListNo = ""
		m_intPrintTimes = 1
		m_strInvoiceText = ""
		m_strGuestName = ""
		m_strCheckInTime = "1900-01-01"
		m_strCheckOutTime = "1900-01-01"
		m_strReckonTemp = ""
		m_fltScoreValue = 0
		m_fltSumPayFor = 0
		m_datServerTime = Now
		m_blnHaveReckFlag = False

		m_strCustomType = "散客"
		m_strRemarks = ""
		m_strRoomTypes = ""

		' GETDATE() is fetched in the same row so the printed time comes from the server clock,
		' not the local one.
		sqlstr = "SELECT ReckListNo,PrintTimes,InvoiceFlg,Custom_Name,MadeTime,CheckInTime,ReckonTime"
		sqlstr = sqlstr & ",PayForTypeTemp,Order_State,GETDATE() AS SerTime"
		sqlstr = sqlstr & ",ReckonText,Custom_Type,Remarks FROM TR_Order_Inform WHERE Order_No='" & SqlText(m_strOrderNo) & "'"

		If Not mds Is Nothing Then mds.Clear()
		mds = GetDateSet(sqlstr, True, False)
		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 0 Then
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReckListNo")) Then
						m_strOrderListNo = Trim(mds.Tables(0).Rows(0).Item("ReckListNo").ToString)
					End If
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("PrintTimes")) Then
						' Example: a stored PrintTimes of 2 shows as 3 on this printout.
						m_intPrintTimes = (mds.Tables(0).Rows(0).Item("PrintTimes") + 1)
					End If
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("InvoiceFlg")) Then
						' Any positive InvoiceFlg adds the invoice marker text.
						If mds.Tables(0).Rows(0).Item("InvoiceFlg") > 0 Then
							m_strInvoiceText = "*发票*"
						End If
					End If
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Name")) Then
						m_strGuestName = Trim(mds.Tables(0).Rows(0).Item("Custom_Name"))
					End If
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("CheckInTime")) Then
						l_datTemp = CDate(mds.Tables(0).Rows(0).Item("CheckInTime"))
						m_strCheckInTime = l_datTemp.ToString("yyyy-MM-dd HH:mm")
					End If
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReckonTime")) Then
						l_datTemp = CDate(mds.Tables(0).Rows(0).Item("ReckonTime"))
						m_strCheckOutTime = l_datTemp.ToString("yyyy-MM-dd HH:mm")
					End If
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayForTypeTemp")) Then
						m_strReckonTemp = Trim(mds.Tables(0).Rows(0).Item("PayForTypeTemp"))
					End If
					' Example: PayForTypeTemp "A" and ReckonText "B" give "A,B"; an empty
					' ReckonText leaves "A".
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("ReckonText")) Then
						l_strTemp = Trim(mds.Tables(0).Rows(0).Item("ReckonText"))
						If l_strTemp.Length > 0 Then
							If m_strReckonTemp.Length > 0 Then
								m_strReckonTemp = m_strReckonTemp & "," & l_strTemp
							Else
								m_strReckonTemp = l_strTemp
							End If
						End If
					End If
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("SerTime")) Then
						m_datServerTime = mds.Tables(0).Rows(0).Item("SerTime")
					End If
					' An order not in state 3 has check-out shown as the current server time;
					' state 3 keeps ReckonTime and marks the order as settled.
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) Then
						If mds.Tables(0).Rows(0).Item("Order_State") <> 3 Then
							m_strCheckOutTime = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
						Else
							If mds.Tables(0).Rows(0).Item("Order_State") = 3 Then
								m_blnHaveReckFlag = True
							End If
						End If
					End If
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Type")) Then
						m_strCustomType = Trim(mds.Tables(0).Rows(0).Item("Custom_Type"))
					End If
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) Then
						m_strRemarks = Trim(mds.Tables(0).Rows(0).Item("Remarks"))
					End If
				End If
			End If
			mds.Clear()
		End If
		' The room-list scopes end at the Exit Sub below, so the explicit-list query further down
		' runs only when m_blnNoAllItemFlag is set.
		If m_blnNoAllItemFlag = False Then
			If Trim(m_strBListNo) = "0" Then
				' Two one-row selects joined by UNION: the code reads row 0 as the earliest
				' SelectRoomTime and row 1 as the latest Cancel_Date.
				sqlstr = "SELECT 1 AS SelTime,Min(SelectRoomTime) AS DateTemp FROM TR_Order_Room_List WHERE Order_No='" & SqlText(Trim(m_strOrderNo)) & "'"
				sqlstr = sqlstr & " UNION SELECT 2 AS ExtTime,Max(Cancel_Date) AS DateTemp FROM TR_Order_Room_List WHERE Order_No='" & SqlText(Trim(m_strOrderNo)) & "'"
				If Not mds Is Nothing Then mds.Clear()
				mds = GetDateSet(sqlstr, True, False)
				If Not mds Is Nothing Then
					If mds.Tables.Count > 0 Then
						' Both rows are needed; with fewer, the header times stay as set above.
						If mds.Tables(0).Rows.Count > 1 Then
							If Not IsDBNull(mds.Tables(0).Rows(0).Item("DateTemp")) Then
								l_datTemp = mds.Tables(0).Rows(0).Item("DateTemp")
								m_strCheckInTime = l_datTemp.ToString("yyyy-MM-dd HH:mm")
							End If
							' Check-out comes from the room list only for settled orders; others
							' keep the server time set above.
							If m_blnHaveReckFlag Then
								If Not IsDBNull(mds.Tables(0).Rows(1).Item("DateTemp")) Then
									l_datTemp = mds.Tables(0).Rows(1).Item("DateTemp")
									m_strCheckOutTime = l_datTemp.ToString("yyyy-MM-dd HH:mm")
								End If
							End If
						End If
					End If
					mds.Clear()
				End If
			Else
				' One room-list row by its ListNo; SqlId throws on a non-numeric value, which
				' skips to err_ with the header times unchanged.
				sqlstr = "SELECT SelectRoomTime,Cancel_Date FROM TR_Order_Room_List WHERE ListNo=" & SqlId(Trim(m_strBListNo))
				If Not mds Is Nothing Then mds.Clear()
				mds = GetDateSet(sqlstr, True, False)
				If Not mds Is Nothing Then
					If mds.Tables.Count > 0 Then
						If mds.Tables(0).Rows.Count > 0 Then
							If Not IsDBNull(mds.Tables(0).Rows(0).Item("SelectRoomTime")) Then
								l_datTemp = mds.Tables(0).Rows(0).Item("SelectRoomTime")
								m_strCheckInTime = l_datTemp.ToString("yyyy-MM-dd HH:mm")
							End If
							If Not IsDBNull(mds.Tables(0).Rows(0).Item("Cancel_Date")) Then
								l_datTemp = mds.Tables(0).Rows(0).Item("Cancel_Date")
								m_strCheckOutTime = l_datTemp.ToString("yyyy-MM-dd HH:mm")
							End If
						End If
					End If
					mds.Clear()
				End If
			End If
			Exit Sub
		End If
		' Example: ",12,15" becomes "12 OR c.ListNo=15", giving the condition (c.ListNo=12 OR
		' c.ListNo=15); here check-out is replaced whatever the order state.
		l_strTemp = Trim(SqlIdList(m_strNoAllCListNo))
		If Mid(l_strTemp, 1, 1) = "," Then l_strTemp = Mid(l_strTemp, 2)
		l_strTemp = l_strTemp.Replace(",", " OR c.ListNo=")
		sqlstr = "SELECT 1 AS SelTime,Min(a.SelectRoomTime) AS DateTemp FROM TR_Order_Room_List a,TR_Consume_List c"
		sqlstr = sqlstr & " WHERE a.Order_No='" & SqlText(Trim(m_strOrderNo)) & "' And a.Room_No=c.Room_No And (c.ListNo=" & l_strTemp & ")"
		sqlstr = sqlstr & " UNION SELECT 2 AS ExtTime,Max(a.Cancel_Date) AS DateTemp FROM TR_Order_Room_List a,TR_Consume_List c "
		sqlstr = sqlstr & " WHERE a.Order_No='" & SqlText(Trim(m_strOrderNo)) & "' And a.Room_No=c.Room_No And (c.ListNo=" & l_strTemp & ")"
		If Not mds Is Nothing Then mds.Clear()
		mds = GetDateSet(sqlstr, True, False)
		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 1 Then
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("DateTemp")) Then
						l_datTemp = mds.Tables(0).Rows(0).Item("DateTemp")
						m_strCheckInTime = l_datTemp.ToString("yyyy-MM-dd HH:mm")
					End If
					If Not IsDBNull(mds.Tables(0).Rows(1).Item("DateTemp")) Then
						l_datTemp = mds.Tables(0).Rows(1).Item("DateTemp")
						m_strCheckOutTime = l_datTemp.ToString("yyyy-MM-dd HH:mm")
					End If
				End If
			End If
			mds.Clear()
		End If

		Exit Sub
' Errors are cleared silently; the report is still built from whatever was set.
err_:
		Err.Clear()
	End Sub

	''' <summary>
	''' Writes the form's choices back to main_ParamList for the next opening, then releases the
	''' report.
	''' </summary>
	Private Sub frmConsumePrint_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
		On Error GoTo err_

		If CheckBox2.Checked = True Then
			main_ParamList.m_blnConsumeAutoShowFlag = True
		Else
			main_ParamList.m_blnConsumeAutoShowFlag = False
		End If
		' Radio2, Radio3 and Radio4 map to 1, 2 and 3, and anything else to 0; Load uses the same
		' mapping in reverse.
		If Radio2.Checked Then
			main_ParamList.m_intConsumePrintTypeID = 1
		ElseIf Radio3.Checked Then
			main_ParamList.m_intConsumePrintTypeID = 2
		ElseIf Radio4.Checked Then
			main_ParamList.m_intConsumePrintTypeID = 3
		Else
			main_ParamList.m_intConsumePrintTypeID = 0
		End If
		main_ParamList.m_intPrintCountJZD = PageCount.Value
		If CheckBoxA1.Checked = True Then
			main_ParamList.m_blnPrinterAutoPrint(0) = True
		Else
			main_ParamList.m_blnPrinterAutoPrint(0) = False
		End If
		If CheckBoxA2.Checked = True Then
			main_ParamList.m_blnConsumePrintAutoClose = True
		Else
			main_ParamList.m_blnConsumePrintAutoClose = False
		End If
		If CheckBox4.Checked Then
			main_ParamList.m_blnReportCheckFlag(2) = True
		Else
			main_ParamList.m_blnReportCheckFlag(2) = False
		End If

		' The viewer is detached before Close and Dispose so it does not keep drawing a disposed
		' report.
		Dim rptOld As ReportDocument = TryCast(CrystalReportViewer1.ReportSource, ReportDocument)
		If rptOld IsNot Nothing Then
			CrystalReportViewer1.ReportSource = Nothing
			rptOld.Close()
			rptOld.Dispose()
		End If
		Exit Sub
err_:
		Err.Clear()
	End Sub

	Private Sub frmConsumePrint_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		' Escape closes and F1 prints, each only while its button is enabled.
		If e.KeyCode = Keys.Escape And Button2.Enabled = True Then
			Button2_Click(sender, e)
		ElseIf e.KeyCode = Keys.F1 And Button1.Enabled = True Then
			Button1_Click(sender, e)
		End If
	End Sub

	''' <summary>
	''' The order of calls matters: settings first, then header data, room data and payment totals,
	''' and InitPrintData last because it reads all of them.
	''' </summary>
	Private Sub frmConsumePrint_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
		On Error GoTo err_

		' A blank room-list number means the whole order from here on.
		If Trim(m_strBListNo) = "" Then m_strBListNo = "0"

		If main_ParamList.m_blnConsumeAutoShowFlag Then
			CheckBox2.Checked = True
		Else
			CheckBox2.Checked = False
		End If
		If main_ParamList.m_blnConsumePrintAutoClose Then
			CheckBoxA2.Checked = True
		Else
			CheckBoxA2.Checked = False
		End If
		If main_ParamList.m_intConsumePrintTypeID = 1 Then
			Radio2.Checked = True
		ElseIf main_ParamList.m_intConsumePrintTypeID = 2 Then
			Radio3.Checked = True
		ElseIf main_ParamList.m_intConsumePrintTypeID = 3 Then
			Radio4.Checked = True
		Else
			Radio1.Checked = True
		End If
		' The copy count is clamped to 1 through 10; for example 0 becomes 1 and 15 becomes 10.
		If main_ParamList.m_intPrintCountJZD < 1 Then main_ParamList.m_intPrintCountJZD = 1
		If main_ParamList.m_intPrintCountJZD > 10 Then main_ParamList.m_intPrintCountJZD = 10
		PageCount.Value = main_ParamList.m_intPrintCountJZD
		If main_ParamList.m_blnPrinterAutoPrint(0) Then
			CheckBoxA1.Checked = True
		Else
			CheckBoxA1.Checked = False
		End If

		If main_ParamList.m_blnReportCheckFlag(2) Then
			CheckBox4.Checked = True
		Else
			CheckBox4.Checked = False
		End If

		' GetPrintInform runs before GetOrderRoomNos because the latter may replace m_strGuestName
		' with the collected room guest names.
		GetPrintInform()
		main_ParamList.GetPaperSizeID()

		GetOrderRoomNos()
		GetOrderPayForTypeTJ()
		InitPrintData()

		If main_ParamList.m_blnPrinterDefPagSize Then
			Me.Text = "结账凭证打印   " & Trim(main_ParamList.m_strConsumePrinterName) & "   [typaper]"
		Else
			Me.Text = "结账凭证打印   " & Trim(main_ParamList.m_strConsumePrinterName)
		End If

		' A timer is used so printing starts after the form has finished loading and is shown.
		If main_ParamList.m_blnPrinterAutoPrint(0) And m_blnAutoPrintFlag = True Then
			TimerA1.Enabled = True
		End If
		' Only from here on do option changes rebuild the report.
		m_blnIsFristRef = False

		Exit Sub
err_:
		Err.Clear()
	End Sub

	Private Sub TimerA1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerA1.Tick
		' Disabled first so the tick prints exactly once.
		TimerA1.Enabled = False
		Button1_Click(sender, e)
	End Sub

	Private Sub frmConsumePrint_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
		On Error GoTo err_

		' The viewer fills the space left of ItemPanel1, and the panel stays on the right edge
		' with a one-pixel margin.
		CrystalReportViewer1.Width = Me.ClientSize.Width - CrystalReportViewer1.Left - ItemPanel1.Width + 1
		CrystalReportViewer1.Height = Me.ClientSize.Height - CrystalReportViewer1.Top - 1
		ItemPanel1.Left = Me.ClientSize.Width - ItemPanel1.Width - 1
		ItemPanel1.Height = Me.ClientSize.Height - ItemPanel1.Top - 1

		Exit Sub
err_:
		Err.Clear()
	End Sub

	''' <summary>
	''' Collects room numbers, prices, room types and guest names for the chosen scope, then the
	''' credit total; errors are cleared and leave the fields as built so far.
	''' </summary>
	Private Sub GetOrderRoomNos()
		'同时获取当订单中的所有房间号码
		On Error GoTo err_

		Dim l_strRoomNoTemp As String, l_strGuestName As String, l_strTemp As String

		m_strOrderRoomNos = ""
		m_strRoomManNames = ""
		m_strRoomPrices = ""
		m_fltSumCreditYSQ = 0

		m_strRoomTypes = ""
		l_strGuestName = ""
		' Three query shapes: explicit list within the whole order, whole order, or one room list.
		If m_strBListNo = "0" Then
			If m_blnNoAllItemFlag Then
				l_strTemp = Trim(SqlIdList(m_strNoAllCListNo))
				If Mid(l_strTemp, 1, 1) = "," Then l_strTemp = Mid(l_strTemp, 2)
				l_strTemp = l_strTemp.Replace(",", " OR c.ListNo=")
				' Joining TR_Consume_List repeats a room once per matching consumption row, so
				' GROUP BY collapses them to one row per room.
				sqlstr = "SELECT a.Room_No,a.RoomPrice,a.Room_Type,a.Man_Name,a.Man_NameA,a.Man_NameB,Count(a.Room_No)AS RCount FROM TR_Order_Room_List a,TR_Order_Inform b,TR_Consume_List c"
				' Only orders in state 0, 1 or 3 and rooms with bill state 2 or 3 are listed.
				sqlstr = sqlstr & " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1 OR b.Order_State=3) And a.Room_No=c.Room_No And (c.ListNo=" & l_strTemp & ")"
				sqlstr = sqlstr & " AND (a.Room_BillState=2 OR a.Room_BillState=3) AND b.Order_No='" & SqlText(Trim(m_strOrderNo)) & "' GROUP BY a.Room_No,a.RoomPrice,a.Room_Type,a.Man_Name,a.Man_NameA,a.Man_NameB ORDER BY a.Room_No ASC"
			Else
				sqlstr = "SELECT a.Room_No,a.RoomPrice,a.Room_Type,a.Man_Name,a.Man_NameA,a.Man_NameB FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1 OR b.Order_State=3)"
				sqlstr = sqlstr & " AND (a.Room_BillState=2 OR a.Room_BillState=3) AND b.Order_No='" & SqlText(Trim(m_strOrderNo)) & "' ORDER BY a.Room_No ASC"
			End If
		Else
			sqlstr = "SELECT a.Room_No,a.RoomPrice,Room_Type,a.Man_Name,a.Man_NameA,a.Man_NameB FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1 OR b.Order_State=3)"
			sqlstr = sqlstr & " AND (a.Room_BillState=2 OR a.Room_BillState=3) AND b.Order_No='" & SqlText(Trim(m_strOrderNo)) & "' AND a.ListNo=" & SqlId(m_strBListNo) & " ORDER BY a.Room_No ASC"
		End If
		If Not mds Is Nothing Then mds.Clear()
		mds = GetDateSet(sqlstr, True, False)
		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 0 Then
					Dim l_intRsCount As Integer, l_lngS As Integer
					Dim l_strClassTemp As String
					l_intRsCount = mds.Tables(0).Rows.Count
					For l_lngS = 0 To l_intRsCount - 1
						If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("Room_No")) Then
							l_strRoomNoTemp = Trim(mds.Tables(0).Rows(l_lngS).Item("Room_No"))
							' Each room adds a leading "/", which is stripped at the end; for
							' example 101 and 102 build "/101/102" and print as "101/102".
							m_strOrderRoomNos = m_strOrderRoomNos & "/" & l_strRoomNoTemp
							' A price is added only for rows that have a room number.
							If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("RoomPrice")) Then
								l_strTemp = mds.Tables(0).Rows(l_lngS).Item("RoomPrice")
								m_strRoomPrices = m_strRoomPrices & "/" & Trim(l_strTemp.ToString)
							End If
						Else
							l_strRoomNoTemp = ""
						End If
						If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("Room_Type")) Then
							l_strClassTemp = Trim(mds.Tables(0).Rows(l_lngS).Item("Room_Type"))
						Else
							l_strClassTemp = ""
						End If
						If l_strClassTemp.Length > 0 Then
							' Each type is wrapped in "<*" and "*>" so InStr can skip repeats;
							' "<*A*>/<*B*>/" later becomes "A/B".
							If InStr(m_strRoomTypes, "<*" & l_strClassTemp & "*>") < 1 Then m_strRoomTypes = m_strRoomTypes & "<*" & l_strClassTemp & "*>/"
						End If
						If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("Man_Name")) Then
							l_strClassTemp = Trim(mds.Tables(0).Rows(l_lngS).Item("Man_Name"))
						Else
							l_strClassTemp = ""
						End If
						' Main guest names are collected only for a room list or explicit list;
						' the whole-order scope keeps Custom_Name from GetPrintInform.
						If m_blnNoAllItemFlag Then
							l_strGuestName = l_strGuestName & "," & l_strClassTemp
						Else
							If m_strBListNo <> "0" Then
								l_strGuestName = l_strGuestName & "," & l_strClassTemp
							End If
						End If
						' Companion names are appended to the main name; for example "X" and "Y"
						' give "X,Y".
						If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("Man_NameA")) Then
							l_strTemp = Trim(mds.Tables(0).Rows(l_lngS).Item("Man_NameA"))
							If l_strTemp.Length > 0 Then
								If l_strClassTemp.Length > 0 Then
									l_strClassTemp = l_strClassTemp & "," & l_strTemp
								Else
									l_strClassTemp = l_strTemp
								End If
							End If
						End If
						If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("Man_NameB")) Then
							l_strTemp = Trim(mds.Tables(0).Rows(l_lngS).Item("Man_NameB"))
							If l_strTemp.Length > 0 Then
								If l_strClassTemp.Length > 0 Then
									l_strClassTemp = l_strClassTemp & "," & l_strTemp
								Else
									l_strClassTemp = l_strTemp
								End If
							End If
						End If
						' A room is listed only when it has both a number and at least one name,
						' for example "101(X,Y)".
						If l_strRoomNoTemp.Length > 0 And l_strClassTemp.Length > 0 Then
							If m_strRoomManNames.Length > 0 Then
								m_strRoomManNames = m_strRoomManNames & "," & l_strRoomNoTemp & "(" & l_strClassTemp & ")"
							Else
								m_strRoomManNames = l_strRoomNoTemp & "(" & l_strClassTemp & ")"
							End If
						End If
					Next
				End If
			End If
			mds.Clear()
		End If
		' Removes the markers, then the trailing slash below.
		If m_strRoomTypes.Length > 1 Then
			m_strRoomTypes = Replace(m_strRoomTypes, "<*", "")
			m_strRoomTypes = Replace(m_strRoomTypes, "*>", "")
		End If
		If m_strRoomTypes.Length > 0 AndAlso Mid(m_strRoomTypes, m_strRoomTypes.Length, 1) = "/" Then
			m_strRoomTypes = Mid(m_strRoomTypes, 1, m_strRoomTypes.Length - 1)
		End If
		If m_strOrderRoomNos.Length > 0 Then m_strOrderRoomNos = Mid(m_strOrderRoomNos, 2)
		If m_strRoomPrices.Length > 0 Then m_strRoomPrices = Mid(m_strRoomPrices, 2)
		' The collected names start with a comma; past 22 characters, the 20 characters after it
		' are kept and ".." is added, so a 30-character list prints as 22 characters.
		If l_strGuestName.Length > 1 Then
			If l_strGuestName.Length > 22 Then
				m_strGuestName = Mid(l_strGuestName, 2, 20) & ".."
			Else
				m_strGuestName = Mid(l_strGuestName, 2)
			End If
		End If
		' The credit total is by order, or by order and room list.
		If m_strBListNo = "0" Then
			sqlstr = "SELECT SUM(CreditVal)AS SumValue FROM TR_RoomCreditPre_List WHERE OrderNo='" & SqlText(Trim(m_strOrderNo)) & "'"
		Else
			sqlstr = "SELECT SUM(CreditVal)AS SumValue FROM TR_RoomCreditPre_List WHERE OrderNo='" & SqlText(Trim(m_strOrderNo)) & "' AND BListNo=" & SqlId(m_strBListNo)
		End If
		If Not mds Is Nothing Then mds.Clear()
		mds = GetDateSet(sqlstr, True, False)
		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 0 Then
					If Not IsDBNull(mds.Tables(0).Rows(0).Item("SumValue")) Then
						m_fltSumCreditYSQ = mds.Tables(0).Rows(0).Item("SumValue")
					End If
				End If
			End If
			mds.Clear()
		End If
		Exit Sub
err_:
		Err.Clear()
	End Sub

	''' <summary>
	''' Totals non-zero payments per payment type for the whole order, whatever the scope, listed in
	''' descending type order.
	''' </summary>
	Private Sub GetOrderPayForTypeTJ()
		'获取付款方式的统计结果
		On Error GoTo err_

		Dim l_intRsCount As Integer, l_lngS As Integer
		Dim l_strPayForTypeTemp As String, l_fltTemp As Double

		m_strPayForTypeTJ = ""
		sqlstr = "SELECT PayFor_Type,SUM(PayFor_Value)AS SumPayFor FROM TR_Consume_List WHERE PayFor_Value<>0 And Order_No='" & SqlText(Trim(m_strOrderNo)) & "'"
		sqlstr = sqlstr & " GROUP BY PayFor_Type ORDER BY PayFor_Type DESC"
		If Not mds Is Nothing Then mds.Clear()
		mds = GetDateSet(sqlstr, True, False)
		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 0 Then
					l_intRsCount = mds.Tables(0).Rows.Count
					For l_lngS = 0 To l_intRsCount - 1
						If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("PayFor_Type")) Then
							l_strPayForTypeTemp = Trim(mds.Tables(0).Rows(l_lngS).Item("PayFor_Type"))
						Else
							l_strPayForTypeTemp = ""
						End If
						If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("SumPayFor")) Then
							l_fltTemp = mds.Tables(0).Rows(l_lngS).Item("SumPayFor")
						Else
							l_fltTemp = 0
						End If
						' Blank types and zero totals are left out; entries are joined with ", ".
						If l_strPayForTypeTemp.Length > 0 And l_fltTemp <> 0 Then
							If m_strPayForTypeTJ.Length > 0 Then
								m_strPayForTypeTJ = m_strPayForTypeTJ & ", " & l_strPayForTypeTemp & ":" & Trim(l_fltTemp.ToString)
							Else
								m_strPayForTypeTJ = l_strPayForTypeTemp & ":" & Trim(l_fltTemp.ToString)
							End If
						End If
					Next
				End If
			End If
			mds.Clear()
		End If

		Exit Sub
err_:
		Err.Clear()
	End Sub

	''' <summary>
	''' Builds the report for the selected layout: it validates the scope, runs the deposit and
	''' line-item queries, sums the totals and sets every parameter before handing the report to the
	''' viewer.
	''' </summary>
	Private Sub InitPrintData()
		On Error GoTo err_
		Dim m_oRpt结账单 As RPT结账单

		Dim l_blnPrintType As Boolean '0 详细 1 汇总
		Dim l_psvValue As CrystalDecisions.Shared.ParameterDiscreteValue
		Dim l_parValue As CrystalDecisions.Shared.ParameterValues
		Dim l_strPrinterName As String
		m_oRpt结账单 = New RPT结账单
		' Validation runs before any raw concatenation below; a bad value throws and goes to err_,
		' which shows the message and leaves the previous report in place.
		If m_blnNoAllItemFlag Then
			SqlIdList(m_strNoAllCListNo)
		Else
			SqlId(m_strBListNo)
		End If
		' True only for the type summary (Radio3), whose grouped rows have no Item_Name, so the
		' deposit total needs its own query.
		If Radio2.Checked Then
			l_blnPrintType = False
		ElseIf Radio3.Checked Then
			l_blnPrintType = True
		Else
			l_blnPrintType = False
		End If

		m_fltScoreValue = 0
		m_fltSumPayFor = 0
		If l_blnPrintType Then
			'获取预付款的金额
			If m_blnNoAllItemFlag Then
				l_strPrinterName = Trim(m_strNoAllCListNo)
				If Mid(l_strPrinterName, 1, 1) = "," Then l_strPrinterName = Mid(l_strPrinterName, 2)
				l_strPrinterName = Replace(l_strPrinterName, ",", " OR ListNo=")
				' An empty list becomes "0", so the condition reads ListNo=0.
				If l_strPrinterName = "" Then l_strPrinterName = "0"
				sqlstr = "SELECT SUM(PayFor_Value)AS PayFor_Value FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND (ListNo=" & l_strPrinterName & ") AND (Item_Name='预付款' Or Item_Name = '预订押金' Or Item_Name = '预订金')"
			Else
				If m_strBListNo = "0" Then
					sqlstr = "SELECT SUM(PayFor_Value)AS PayFor_Value FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND (Item_Name='预付款' Or Item_Name = '预订押金' Or Item_Name = '预订金')"
				Else
					sqlstr = "SELECT SUM(PayFor_Value)AS PayFor_Value FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND BListNo=" & m_strBListNo & " AND (Item_Name='预付款' Or Item_Name = '预订押金' Or Item_Name = '预订金')"
				End If
			End If
			' Without m_blnShowHadReckonFlag or CheckBox1, only rows with CheckOk 0 or NULL count;
			' CheckBox4 keeps only rows whose StrikeListNo is 0.
			If m_blnShowHadReckonFlag = False Then
				If CheckBox1.Checked = False Then
					sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
				End If
			End If
			If CheckBox4.Checked Then
				sqlstr = sqlstr & " And StrikeListNo=0"
			End If
			If Not mds Is Nothing Then mds.Clear()
			mds = GetDateSet(sqlstr, True, False)
			If Not mds Is Nothing Then
				If mds.Tables.Count > 0 Then
					If mds.Tables(0).Rows.Count > 0 Then
						If Not IsDBNull(mds.Tables(0).Rows(0).Item("PayFor_Value")) Then
							m_fltSumPayFor = mds.Tables(0).Rows(0).Item("PayFor_Value")
						End If
					End If
				End If
				mds.Clear()
			End If
		End If
		' Item summary: the inner UNION takes charges per item (Item_Value<>0) and payments per
		' item and payment type, named "Item:Type", and the outer query groups them again by name
		' and type.
		If Radio2.Checked Then
			m_oRpt结账单.FileName = main_ParamList.m_strAppPath & "Reports\RPT结账单项目汇总.rpt"
			sqlstr = "SELECT t.Item_Name,t.Item_Type,SUM(t.Item_Count)AS Item_Count,SUM(t.Item_Value)AS Item_Value,SUM(t.PayFor_Value)AS PayFor_Value FROM("
			If m_blnNoAllItemFlag Then
				l_strPrinterName = Trim(m_strNoAllCListNo)
				If Mid(l_strPrinterName, 1, 1) = "," Then l_strPrinterName = Mid(l_strPrinterName, 2)
				l_strPrinterName = Replace(l_strPrinterName, ",", " OR ListNo=")
				If l_strPrinterName = "" Then l_strPrinterName = "0"
				sqlstr = sqlstr & " SELECT Item_Name,Item_Type,SUM(Item_Count)AS Item_Count,SUM(Item_Value)AS Item_Value,SUM(PayFor_Value)AS PayFor_Value"
				sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND (ListNo=" & l_strPrinterName & ") And Item_Value<>0"
				If m_blnShowHadReckonFlag = False Then
					If CheckBox1.Checked = False Then
						sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
					End If
				End If
				If CheckBox4.Checked Then
					sqlstr = sqlstr & " And StrikeListNo=0"
				End If
				sqlstr = sqlstr & " GROUP BY Item_Name,Item_Type"
				sqlstr = sqlstr & " UNION SELECT (Item_Name+':'+PayFor_Type) AS Item_Name,Item_Type,SUM(Item_Count)AS Item_Count,SUM(Item_Value)AS Item_Value,SUM(PayFor_Value)AS PayFor_Value"
				sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND (ListNo=" & l_strPrinterName & ") And PayFor_Value<>0"
				If m_blnShowHadReckonFlag = False Then
					If CheckBox1.Checked = False Then
						sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
					End If
				End If
				If CheckBox4.Checked Then
					sqlstr = sqlstr & " And StrikeListNo=0"
				End If
				sqlstr = sqlstr & " GROUP BY Item_Name,PayFor_Type,Item_Type "
			Else
				If m_strBListNo = "0" Then
					sqlstr = sqlstr & " SELECT Item_Name,Item_Type,SUM(Item_Count)AS Item_Count,SUM(Item_Value)AS Item_Value,SUM(PayFor_Value)AS PayFor_Value"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') And Item_Value<>0"
					If m_blnShowHadReckonFlag = False Then
						If CheckBox1.Checked = False Then
							sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
						End If
					End If
					If CheckBox4.Checked Then
						sqlstr = sqlstr & " And StrikeListNo=0"
					End If
					sqlstr = sqlstr & " GROUP BY Item_Name,Item_Type"
					sqlstr = sqlstr & " UNION SELECT (Item_Name+':'+PayFor_Type) AS Item_Name,Item_Type,SUM(Item_Count)AS Item_Count,SUM(Item_Value)AS Item_Value,SUM(PayFor_Value)AS PayFor_Value"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') And PayFor_Value<>0"
					If m_blnShowHadReckonFlag = False Then
						If CheckBox1.Checked = False Then
							sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
						End If
					End If
					If CheckBox4.Checked Then
						sqlstr = sqlstr & " And StrikeListNo=0"
					End If
					sqlstr = sqlstr & " GROUP BY Item_Name,PayFor_Type,Item_Type "
				Else
					sqlstr = sqlstr & " SELECT Item_Name,Item_Type,SUM(Item_Count)AS Item_Count,SUM(Item_Value)AS Item_Value,SUM(PayFor_Value)AS PayFor_Value"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND BListNo=" & m_strBListNo & " And Item_Value<>0"
					If m_blnShowHadReckonFlag = False Then
						If CheckBox1.Checked = False Then
							sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
						End If
					End If
					If CheckBox4.Checked Then
						sqlstr = sqlstr & " And StrikeListNo=0"
					End If
					sqlstr = sqlstr & " GROUP BY Item_Name,Item_Type"
					sqlstr = sqlstr & " Union SELECT (Item_Name+':'+PayFor_Type) AS Item_Name,Item_Type,SUM(Item_Count)AS Item_Count,SUM(Item_Value)AS Item_Value,SUM(PayFor_Value)AS PayFor_Value"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND BListNo=" & m_strBListNo & " And PayFor_Value<>0"
					If m_blnShowHadReckonFlag = False Then
						If CheckBox1.Checked = False Then
							sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
						End If
					End If
					If CheckBox4.Checked Then
						sqlstr = sqlstr & " And StrikeListNo=0"
					End If
					sqlstr = sqlstr & " GROUP BY Item_Name,PayFor_Type,Item_Type "
				End If
			End If
			sqlstr = sqlstr & " )t GROUP BY t.Item_Name,t.Item_Type ORDER BY t.Item_Type,t.Item_Name ASC"
		ElseIf Radio3.Checked Then
			m_oRpt结账单.FileName = main_ParamList.m_strAppPath & "Reports\RPT结账单类型汇总.rpt"

			If m_blnNoAllItemFlag Then
				l_strPrinterName = Trim(m_strNoAllCListNo)
				If Mid(l_strPrinterName, 1, 1) = "," Then l_strPrinterName = Mid(l_strPrinterName, 2)
				l_strPrinterName = Replace(l_strPrinterName, ",", " OR ListNo=")
				If l_strPrinterName = "" Then l_strPrinterName = "0"
				sqlstr = "SELECT Item_Type,SUM(Item_Count)AS Item_Count,SUM(Item_Value)AS Item_Value,SUM(PayFor_Value)AS PayFor_Value"
				sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND (ListNo=" & l_strPrinterName & ")"
			Else
				If m_strBListNo = "0" Then
					sqlstr = "SELECT Item_Type,SUM(Item_Count)AS Item_Count,SUM(Item_Value)AS Item_Value,SUM(PayFor_Value)AS PayFor_Value"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "')"
				Else
					sqlstr = "SELECT Item_Type,SUM(Item_Count)AS Item_Count,SUM(Item_Value)AS Item_Value,SUM(PayFor_Value)AS PayFor_Value"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND BListNo=" & m_strBListNo
				End If
			End If
			If m_blnShowHadReckonFlag = False Then
				If CheckBox1.Checked = False Then
					sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
				End If
			End If
			If CheckBox4.Checked Then
				sqlstr = sqlstr & " And StrikeListNo=0"
			End If
			sqlstr = sqlstr & " GROUP BY Item_Type ORDER BY Item_Type ASC"
		ElseIf Radio4.Checked Then
			'项目小计
			m_oRpt结账单.FileName = main_ParamList.m_strAppPath & "Reports\RPT结账单项目小计.rpt"
			If m_blnNoAllItemFlag Then
				l_strPrinterName = Trim(m_strNoAllCListNo)
				If Mid(l_strPrinterName, 1, 1) = "," Then l_strPrinterName = Mid(l_strPrinterName, 2)
				l_strPrinterName = Replace(l_strPrinterName, ",", " OR ListNo=")
				If l_strPrinterName = "" Then l_strPrinterName = "0"
				sqlstr = "SELECT BListNo,Room_No,TradeTime,TradeUser,Item_Name,Item_Type,Item_Count,Item_Value,PayFor_Type,PayFor_Value,Remarks,ListNo"
				sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND (ListNo=" & l_strPrinterName & ")"
			Else
				If m_strBListNo = "0" Then
					sqlstr = "SELECT BListNo,Room_No,TradeTime,TradeUser,Item_Name,Item_Type,Item_Count,Item_Value,PayFor_Type,PayFor_Value,Remarks,ListNo"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "')"
				Else
					sqlstr = "SELECT BListNo,Room_No,TradeTime,TradeUser,Item_Name,Item_Type,Item_Count,Item_Value,PayFor_Type,PayFor_Value,Remarks,ListNo"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND BListNo=" & m_strBListNo
				End If
			End If
			If m_blnShowHadReckonFlag = False Then
				If CheckBox1.Checked = False Then
					sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
				End If
			End If
			If CheckBox4.Checked Then
				sqlstr = sqlstr & " And StrikeListNo=0"
			End If
			sqlstr = sqlstr & " ORDER BY Item_Type ASC,Item_Name ASC,ListNo ASC"
		Else
			m_oRpt结账单.FileName = main_ParamList.m_strAppPath & "Reports\RPT结账单.rpt"
			If m_blnNoAllItemFlag Then
				l_strPrinterName = Trim(m_strNoAllCListNo)
				If Mid(l_strPrinterName, 1, 1) = "," Then l_strPrinterName = Mid(l_strPrinterName, 2)
				l_strPrinterName = Replace(l_strPrinterName, ",", " OR ListNo=")
				If l_strPrinterName = "" Then l_strPrinterName = "0"
				sqlstr = "SELECT BListNo,Room_No,TradeTime,TradeUser,Item_Name,Item_Type,Item_Count,Item_Value,PayFor_Type,PayFor_Value,Remarks,ListNo"
				sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND (ListNo=" & l_strPrinterName & ")"
			Else
				If m_strBListNo = "0" Then
					sqlstr = "SELECT BListNo,Room_No,TradeTime,TradeUser,Item_Name,Item_Type,Item_Count,Item_Value,PayFor_Type,PayFor_Value,Remarks,ListNo"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "')"
				Else
					sqlstr = "SELECT BListNo,Room_No,TradeTime,TradeUser,Item_Name,Item_Type,Item_Count,Item_Value,PayFor_Type,PayFor_Value,Remarks,ListNo"
					sqlstr = sqlstr & " FROM TR_Consume_List WHERE (Order_No = '" & SqlText(Trim(m_strOrderNo)) & "') AND BListNo=" & m_strBListNo
				End If
			End If
			If m_blnShowHadReckonFlag = False Then
				If CheckBox1.Checked = False Then
					sqlstr = sqlstr & " AND (CheckOk=0 OR CheckOk IS NULL)"
				End If
			End If
			If CheckBox4.Checked Then
				sqlstr = sqlstr & " And StrikeListNo=0"
			End If
			sqlstr = sqlstr & " ORDER BY ListNo ASC"
		End If
		If Not mds Is Nothing Then mds.Clear()
		mds = GetDateSet(sqlstr, True, False)
		Dim l_intRsCount As Integer
		Dim l_lngS As Integer
		If Not mds Is Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 0 Then
					l_intRsCount = mds.Tables(0).Rows.Count
					' Every row adds its Item_Value to the total; outside the type summary, rows
					' named with one of the three deposit names also add their PayFor_Value, so
					' rows of 500 and 200 give 700.
					For l_lngS = 0 To l_intRsCount - 1
						If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("Item_Value")) Then
							m_fltScoreValue = m_fltScoreValue + mds.Tables(0).Rows(l_lngS).Item("Item_Value")
						End If
						If l_blnPrintType = False Then
							If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("Item_Name")) Then
								l_strPrinterName = Trim(mds.Tables(0).Rows(l_lngS).Item("Item_Name"))
								If l_strPrinterName = "预付款" Or l_strPrinterName = "预订押金" Or l_strPrinterName = "预订金" Then
									If Not IsDBNull(mds.Tables(0).Rows(l_lngS).Item("PayFor_Value")) Then
										m_fltSumPayFor = m_fltSumPayFor + mds.Tables(0).Rows(l_lngS).Item("PayFor_Value")
									End If
								End If
							End If
						End If
					Next
				End If
			End If
		End If

		' The report is bound to the same DataTable the totals were summed from.
		m_oRpt结账单.SetDataSource(mds.Tables(0))
		' One value object and one collection are reused; Clear before each Add keeps every
		' parameter at a single value.
		l_psvValue = New ParameterDiscreteValue
		l_parValue = New ParameterValues
		l_psvValue.Value = Trim(main_ParamList.m_strCurrentChainName)
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mpHotelName").ApplyCurrentValues(l_parValue)
		l_psvValue.Value = Trim(main_ParamList.m_strCurrentChainTelNo)
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mpHotelTel").ApplyCurrentValues(l_parValue)
		l_psvValue.Value = Trim(main_ParamList.m_strCurrentChainFaxNo)
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mpHotelFax").ApplyCurrentValues(l_parValue)
		l_psvValue.Value = Trim(main_ParamList.m_strCurrentChainAddres)
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mpHotelAddress").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = m_strOrderNo
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbOrderNo").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = m_strOrderListNo
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbOrderListNo").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = Trim(m_intPrintTimes.ToString())
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbPrintTimes").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = Trim(m_strInvoiceText)
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbInvoiceText").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = m_strGuestName
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbGuestName").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = m_strOrderRoomNos
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbRoomNos").ApplyCurrentValues(l_parValue)
		' CheckBox3 blanks the room prices on the printout.
		If CheckBox3.Checked Then
			l_psvValue.Value = ""
		Else
			l_psvValue.Value = m_strRoomPrices
		End If
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbRoomPrices").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = m_strCheckInTime
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbCheckInTime").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = m_strCheckOutTime
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbCheckOutTime").ApplyCurrentValues(l_parValue)

		' The printed date is the server time read in GetPrintInform, not the local clock.
		l_psvValue.Value = m_datServerTime.ToString("yyyy-MM-dd HH:mm")
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbPrintDate").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = Trim(main_ParamList.m_strUserName)
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbUserName").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = m_strReckonTemp
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbSettleText").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = Trim(m_fltScoreValue.ToString)
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbSumValue").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = Trim(m_fltSumPayFor.ToString)
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbSumPayFor").ApplyCurrentValues(l_parValue)

		l_psvValue.Value = m_strHangNo
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbCustomNo").ApplyCurrentValues(l_parValue)
		l_psvValue.Value = m_strHangName
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbCustomName").ApplyCurrentValues(l_parValue)
		l_psvValue.Value = m_strVIPSubNo
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbVIPNo").ApplyCurrentValues(l_parValue)
		l_psvValue.Value = m_strVIPSubName
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbVIPName").ApplyCurrentValues(l_parValue)
		l_psvValue.Value = m_fltVIPValue
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbVIPValue").ApplyCurrentValues(l_parValue)
		l_psvValue.Value = m_fltVIPIntegral
		l_parValue.Clear()
		l_parValue.Add(l_psvValue)
		m_oRpt结账单.DataDefinition.ParameterFields.Item("mbVIPIntegral").ApplyCurrentValues(l_parValue)

		' The helpers swallow their own errors, so a report file without one of these parameters
		' still loads.
		AddNewReportPartVal(m_oRpt结账单, "mbSumCreditYSQ", Trim(m_fltSumCreditYSQ.ToString))
		AddNewReportPartString(m_oRpt结账单, "mbCustomType", m_strCustomType)
		AddNewReportPartString(m_oRpt结账单, "mbRemarks", m_strRemarks)
		AddNewReportPartString(m_oRpt结账单, "strRoomType", m_strRoomTypes)
		AddNewReportPartString(m_oRpt结账单, "strPayForType", m_strPayForTypeTJ)
		AddNewReportPartString(m_oRpt结账单, "strGuestName", m_strRoomManNames)

		' The printer is taken from main_ParamList, which ButtonX1_Click updates.
		l_strPrinterName = main_ParamList.m_strConsumePrinterName
		m_oRpt结账单.PrintOptions.PrinterName = l_strPrinterName
		' The stored paper size is applied only when m_blnPrinterDefPagSize is set.
		If main_ParamList.m_blnPrinterDefPagSize Then
			m_oRpt结账单.PrintOptions.PaperSize = main_ParamList.m_intConsumePaperRowKind
		End If
		CrystalReportViewer1.ReportSource = m_oRpt结账单
		Exit Sub
err_:
		' Errors are shown and cleared; the viewer keeps whatever report it had.
		MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
		Err.Clear()
	End Sub

	''' <summary>
	''' Sets a numeric parameter, converting the text with main_ParamList.StringToDouble; any error,
	''' such as a missing parameter, is ignored.
	''' </summary>
	Private Sub AddNewReportPartVal(ByVal p_oRpt As RPT结账单, ByVal p_strPartName As String, ByVal p_strPartVal As String)
		On Error GoTo err_
		Dim l_psvValue As New CrystalDecisions.Shared.ParameterDiscreteValue
		Dim l_parValue As New CrystalDecisions.Shared.ParameterValues
		l_psvValue.Value = main_ParamList.StringToDouble(p_strPartVal)
		l_parValue.Add(l_psvValue)
		p_oRpt.DataDefinition.ParameterFields.Item(p_strPartName).ApplyCurrentValues(l_parValue)
		Exit Sub
err_:
		Err.Clear()
	End Sub

	''' <summary>
	''' Sets a text parameter; any error, such as a missing parameter, is ignored.
	''' </summary>
	Private Sub AddNewReportPartString(ByVal p_oRpt As RPT结账单, ByVal p_strPartName As String, ByVal p_strPartVal As String)
		On Error GoTo err_
		Dim l_psvValue As New CrystalDecisions.Shared.ParameterDiscreteValue
		Dim l_parValue As New CrystalDecisions.Shared.ParameterValues
		l_psvValue.Value = p_strPartVal
		l_parValue.Add(l_psvValue)
		p_oRpt.DataDefinition.ParameterFields.Item(p_strPartName).ApplyCurrentValues(l_parValue)
		Exit Sub
err_:
		Err.Clear()
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Prints pages 1 to 200 as one collated copy, repeated PageCount times, then adds one to
	''' PrintTimes per click, not per copy.
	''' </summary>
	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		On Error GoTo err_

		Dim l_intPageCount As Integer, l_intP As Integer
		l_intPageCount = PageCount.Value
		For l_intP = 1 To l_intPageCount
			' ReportSource is typed as Object, so PrintToPrinter is a late-bound call on the
			' report.
			CrystalReportViewer1.ReportSource.PrintToPrinter(1, True, 1, 200)
		Next
		sqlstr = "UPDATE TR_Order_Inform SET PrintTimes=PrintTimes+1 WHERE Order_No='" & SqlText(Trim(m_strOrderNo)) & "'"
		RunCommSql(sqlstr, True, False, False)
		' With CheckBoxA2 set the form closes after printing, which also saves the settings in
		' FormClosing.
		If CheckBoxA2.Checked Then Me.Close()
		Exit Sub
err_:
		MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
		Err.Clear()
	End Sub

	''' <summary>
	''' The dialog opens on the current report's printer. The chosen name goes to main_ParamList,
	''' where the next InitPrintData reads it, and to the report already shown.
	''' </summary>
	Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
		On Error GoTo err_
		Dim l_strPrinterName As String
		' The dialog is preset with the bound report's printer, or an empty name if none can be
		' read.
		l_strPrinterName = GetDefPrintName()
		SetDefPrinterName(l_strPrinterName)

		If PrintDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
			l_strPrinterName = PrintDialog1.PrinterSettings.PrinterName
			SetDefPrinterName(l_strPrinterName)
			Me.Text = "结账凭证打印    " & l_strPrinterName
			main_ParamList.m_strConsumePrinterName = l_strPrinterName
			' The printer also changes on the report already shown, so the next print uses it
			' without a rebuild.
			CrystalReportViewer1.ReportSource.PrintOptions.PrinterName = l_strPrinterName
		End If
		Exit Sub
err_:
		MsgBox(Err.Description, MsgBoxStyle.Exclamation, "错误")
		Err.Clear()
	End Sub

	''' <summary>
	''' Returns the bound report's printer name, or "" when reading it fails, for example with no
	''' report bound.
	''' </summary>
	Private Function GetDefPrintName() As String
		On Error GoTo err_
		Dim l_strPrinterName As String
		l_strPrinterName = ""
		Return CrystalReportViewer1.ReportSource.PrintOptions.PrinterName
err_:
		Err.Clear()
		Return l_strPrinterName
	End Function

	''' <summary>
	''' Errors such as an invalid printer name are ignored, leaving the dialog's current printer.
	''' </summary>
	Private Sub SetDefPrinterName(ByVal p_strPrinterName As String)
		On Error GoTo err_
		PrintDialog1.PrinterSettings.PrinterName = p_strPrinterName
		Exit Sub
err_:
		Err.Clear()
	End Sub

	''' <summary>
	''' The viewer is disabled during the rebuild so it cannot be used while its source is replaced.
	''' </summary>
	Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
		CrystalReportViewer1.Enabled = False
		InitPrintData()
		CrystalReportViewer1.Enabled = True
	End Sub

	''' <summary>
	''' CheckedChanged fires for the button losing the check and for the one gaining it; testing
	''' Checked gives one rebuild per change.
	''' </summary>
	Private Sub Radio1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio1.CheckedChanged
		On Error GoTo err_
		If m_blnIsFristRef Then Exit Sub
		If Radio1.Checked Then ButtonX2_Click(sender, e)
		Exit Sub
err_:
		Err.Clear()
	End Sub

	Private Sub Radio2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio2.CheckedChanged
		On Error GoTo err_
		If m_blnIsFristRef Then Exit Sub
		If Radio2.Checked Then ButtonX2_Click(sender, e)
		Exit Sub
err_:
		Err.Clear()
	End Sub

	Private Sub Radio3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio3.CheckedChanged
		On Error GoTo err_
		If m_blnIsFristRef Then Exit Sub
		If Radio3.Checked Then ButtonX2_Click(sender, e)
		Exit Sub
err_:
		Err.Clear()
	End Sub

	Private Sub Radio4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Radio4.CheckedChanged
		On Error GoTo err_
		If m_blnIsFristRef Then Exit Sub
		If Radio4.Checked Then ButtonX2_Click(sender, e)
		Exit Sub
err_:
		Err.Clear()
	End Sub

	''' <summary>
	''' Rebuilds whenever CheckBox3 changes; this handler has no m_blnIsFristRef test.
	''' </summary>
	Private Sub CheckBox3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox3.CheckedChanged
		ButtonX2_Click(sender, e)
	End Sub
	''' <summary>
	''' Opens the viewer's own export for the shown report; failures are ignored.
	''' </summary>
	Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
		On Error GoTo err_
		CrystalReportViewer1.ExportReport()
		Exit Sub
err_:
		Err.Clear()
	End Sub

	''' <summary>
	''' Shared by CheckBox1, CheckBox3 and CheckBox4; during Load it returns at once, afterwards
	''' each change rebuilds the report.
	''' </summary>
	Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged, CheckBox3.CheckedChanged, CheckBox4.CheckedChanged
		On Error GoTo err_
		If m_blnIsFristRef Then Exit Sub
		ButtonX2_Click(sender, e)
		Exit Sub
err_:
		Err.Clear()
	End Sub
End Class
