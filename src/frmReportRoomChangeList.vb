''' <summary>
''' Lists the room-change records of the current chain within a date range, filtered by operator and
''' by free search text, and lets the user print the list, open the order behind a row or open the
''' room-change report for a row. On load the form sets the default date range and the column header
''' style, fills the operator combo box and then refreshes the list; the refresh reads the combo
''' text, so the combo must be filled first. The shared mds dataset and sqlstr string are reused by
''' both queries and cleared around each use. Each row keeps ListNo in its own Tag and BListNo in
''' the Tag of its second column, and the two detail buttons read these values.
''' </summary>
Public Class frmReportRoomChangeList

	''' <summary>
	''' Server date read at load; the default date range is built from it rather than from the local
	''' clock.
	''' </summary>
	Dim m_datServerTime As Date

	Private Sub frmReportRoomChangeList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' Any error while loading is cleared silently, so the form can open with partly filled
		' controls.
		On Error GoTo LoadOfficeForm_Error

		TextBox1.Text = ""

		m_datServerTime = GetServerDate()
		' The range starts at midnight ten days before the server day.
		DateTime1.Value = m_datServerTime.Date.AddDays(-10)
		' 23.9999 hours is 86399.64 seconds, so the end time is 23:59:59.64 on the server day;
		' formatted to seconds for the query it becomes 23:59:59, which covers the whole day.
		DateTime2.Value = m_datServerTime.Date.AddHours(23.9999)
		' Headers are clickable, and so sortable through ListView1_ColumnClick, only when the
		' column configuration was read successfully.
		If ReadReportConfigSub(ListView1) = True Then
			ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
		Else
			ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
		End If
		'
		InitBasicItem()
		'
		RefreshRoomChangeList()
		Exit Sub
LoadOfficeForm_Error:
		Err.Clear()
	End Sub

	Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
		On Error GoTo ListView1_ColumnClick_Error

		ListViewSetOrder(ListView1, e.Column)
		Exit Sub
ListView1_ColumnClick_Error:
		Err.Clear()
	End Sub

	Private Sub ReSizeForm()
		On Error GoTo ReSizeForm_Error

		' The group boxes stretch to the right and bottom edges, and the list is inset 4 pixels in
		' width and 10 in height inside GroupBox2.
		GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
		GroupBox2.Width = GroupBox1.Width
		GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top

		ListView1.Width = GroupBox2.Width - 4
		ListView1.Height = GroupBox2.Height - 10
		Exit Sub
ReSizeForm_Error:
		Err.Clear()
	End Sub

	Private Sub frmReportRoomChangeList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
		ReSizeForm()
	End Sub

	Private Sub InitBasicItem()
		On Error GoTo InitBasicItem_Error
		'
		ComboBox1.Items.Add("<所有>")
		'
		sqlstr = "SELECT a.Use_Name AS Item_Name FROM User_QuanXian a,User_Group b WHERE a.Group_No=b.Group_No AND (b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR b.Chain_No='<所有>')"
		sqlstr = sqlstr & " ORDER BY Item_Name ASC"
		' mds is cleared before it is reassigned, and cleared again after use, so no rows carry
		' over into the next query.
		If mds IsNot Nothing Then
			mds.Clear()
		End If
		mds = GetDateSet(sqlstr, True, False)
		If mds IsNot Nothing Then
			If mds.Tables.Count > 0 Then
				If mds.Tables(0).Rows.Count > 0 Then
					For i = 0 To mds.Tables(0).Rows.Count - 1
						' Rows with a null name are skipped instead of being added as empty
						' entries.
						If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
							ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i).Item("Item_Name")))
						End If
					Next i
				End If
			End If
			mds.Clear()
		End If
		ComboBox1.Text = "<所有>"
		Exit Sub
InitBasicItem_Error:
		Err.Clear()
	End Sub

	Private Sub RefreshRoomChangeList()
		On Error GoTo RefreshRoomChangeList_Error

		Dim nLoop, nIndex As Integer
		Dim objItem As ListViewItem
		Dim strFind As String
		Dim dblValue As Double
		Dim datTemp As Date

		' The selected index is saved so the same position can be reselected after reloading; with
		' nothing selected it stays 0 and the first row is selected.
		nIndex = 0
		If ListView1.SelectedItems.Count > 0 Then
			nIndex = ListView1.SelectedItems(0).Index
		End If
		' 清空列表中所有内容
		ListView1.Items.Clear()
		' The wait indicator is hidden again on both the success path and the error path.
		UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
		'
		sqlstr = "SELECT * FROM TR_RoomChange_List" _
			& " WHERE TradeTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") _
			& "' AND TradeTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss")
		sqlstr = sqlstr & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

		If Trim(ComboBox1.Text) <> "<所有>" Then
			sqlstr = sqlstr & " AND TradeMan='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
		End If
		' Quotes in the search text are doubled. The text must match the operator, order number
		' and room numbers exactly, but only needs to be part of the customer name or remarks:
		' "Li" matches a CustomName of "Li Wei" but not a TradeMan of "Lin".
		If Trim(TextBox1.Text).Length > 0 Then
			strFind = Replace(Trim(TextBox1.Text), "'", "''")
			sqlstr = sqlstr & " AND (TradeMan='" & strFind _
				& "' OR Order_No='" & strFind _
				& "' OR CustomName LIKE '%" & strFind _
				& "%' OR OldRoomNo='" & strFind _
				& "' OR NewRoomNo='" & strFind _
				& "' OR Remarks LIKE '%" & strFind & "%')"
		End If
		' 获取数据集
		If mds IsNot Nothing Then
			mds.Clear()
		End If
		mds = GetDateSet(sqlstr, True, False)
		If mds IsNot Nothing Then
			If mds.Tables.Count > 0 Then
				nLoop = mds.Tables(0).Rows.Count
				If nLoop > 0 Then
					nLoop = nLoop - 1
					For i = 0 To nLoop
						objItem = New ListViewItem
						If IsDBNull(mds.Tables(0).Rows(i).Item("Order_No")) = False Then
							objItem.Text = Trim(mds.Tables(0).Rows(i).Item("Order_No"))
						Else
							' Null columns become a single space, so every row has the same number
							' of subitems and each value stays under its header.
							objItem.Text = " "
						End If

						If IsDBNull(mds.Tables(0).Rows(i).Item("CustomName")) = False Then
							'
							strFind = Trim(mds.Tables(0).Rows(i).Item("CustomName"))
							' The customer name is passed through CreateGuestInformPSW with mode 0
							' before display rather than being shown as stored.
							strFind = main_ParamList.CreateGuestInformPSW(0, strFind)
							'
							objItem.SubItems.Add(strFind)
						Else
							objItem.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(i).Item("OldRoomNo")) = False Then
							objItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("OldRoomNo")))
						Else
							objItem.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(i).Item("OldRoomType")) = False Then
							objItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("OldRoomType")))
						Else
							objItem.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(i).Item("OldRoomPrice")) = False Then
							' Prices are converted to Double and shown in the default number
							' format, with no fixed decimals.
							dblValue = mds.Tables(0).Rows(i).Item("OldRoomPrice")
							objItem.SubItems.Add(Trim(dblValue.ToString))
						Else
							objItem.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(i).Item("NewRoomNo")) = False Then
							objItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("NewRoomNo")))
						Else
							objItem.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(i).Item("NewRoomType")) = False Then
							objItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("NewRoomType")))
						Else
							objItem.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(i).Item("NewRoomPrice")) = False Then
							dblValue = mds.Tables(0).Rows(i).Item("NewRoomPrice")
							objItem.SubItems.Add(Trim(dblValue.ToString))
						Else
							objItem.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(i).Item("TradeTime")) = False Then
							datTemp = mds.Tables(0).Rows(i).Item("TradeTime")
							' The trade time is shown only to the minute, although the filter
							' compares it to the second.
							objItem.SubItems.Add(datTemp.ToString("yyyy-MM-dd HH:mm"))
						Else
							objItem.SubItems.Add(" ")
						End If
						If IsDBNull(mds.Tables(0).Rows(i).Item("TradeMan")) = False Then
							objItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("TradeMan")))
						Else
							objItem.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(i).Item("Remarks")) = False Then
							objItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Remarks")))
						Else
							objItem.SubItems.Add(" ")
						End If

						If IsDBNull(mds.Tables(0).Rows(i).Item("ListNo")) = False Then
							' ListNo is kept in the row Tag, with "0" when it is null; Button5
							' passes this value to frmRPTChangeRoom.
							objItem.Tag = Trim(mds.Tables(0).Rows(i).Item("ListNo").ToString)
						Else
							objItem.Tag = "0"
						End If

						If IsDBNull(mds.Tables(0).Rows(i).Item("BListNo")) = False Then
							' BListNo is kept on the second column's Tag; Button4 passes it
							' together with the order number.
							objItem.SubItems(1).Tag = Trim(mds.Tables(0).Rows(i).Item("BListNo").ToString)
						Else
							objItem.SubItems(1).Tag = "0"
						End If
						ListView1.Items.Add(objItem)
					Next
				End If
			End If
			mds.Clear()
		End If

		' The earlier position is reselected only if the new list is long enough; otherwise no row
		' is selected.
		If ListView1.Items.Count > nIndex Then
			ListView1.Items(nIndex).Selected = True
		End If
		UcWaiterFor1.Visible = False
		Exit Sub
RefreshRoomChangeList_Error:
		UcWaiterFor1.Visible = False
		' Unlike the other handlers, a failed refresh is reported to the user before the error is
		' cleared.
		MsgBox("刷新数据失败:" & Err.Description, MsgBoxStyle.Exclamation)
		Err.Clear()
	End Sub

	Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
		RefreshRoomChangeList()
	End Sub

	Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
		On Error GoTo Button2_Click_Error

		Dim frmSet As New frmListViewPrintSet
		' 输入打印设置信息
		frmSet.m_objListView = ListView1
		frmSet.m_strReportTitle = Me.Text
		' The subtitle is built from the filter controls as they are now, which may differ from
		' the values used by the last refresh.
		frmSet.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd") _
			& "至" & DateTime2.Value.ToString("yyyy-MM-dd") _
			& ", 操作员:" & Trim(ComboBox1.Text) _
			& ", 查找:" & Trim(TextBox1.Text) _
			& ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") _
			& ", 打印人:" & Trim(main_ParamList.m_strUserName)
		frmSet.ShowDialog()
		' The column configuration is read again only when the print dialog saved its settings.
		If frmSet.m_blnSaveConfitFlag = True Then
			If ReadReportConfigSub(ListView1) = True Then
				ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
			Else
				ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
			End If
		End If
		frmSet.Dispose()
		frmSet = Nothing
		Exit Sub
Button2_Click_Error:
		Err.Clear()
	End Sub

	Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
		' Pressing Enter in the search box runs the same refresh as Button1.
		If e.KeyCode = Keys.Enter Then
			Call Button1_Click(sender, e)
		End If
	End Sub

	Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
		On Error GoTo Button4_Click_Error

		If ListView1.Items.Count > 0 _
			AndAlso ListView1.SelectedItems.Count > 0 Then
			' The order number comes from the first column's text and BListNo from the second
			' column's Tag.
			ShowOrderConsume(Trim(ListView1.SelectedItems(0).Text), Trim(ListView1.SelectedItems(0).SubItems(1).Tag), False, False, Nothing, False)
		End If
		Exit Sub
Button4_Click_Error:
		Err.Clear()
	End Sub

	Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
		On Error GoTo ComboBox1_SelectedIndexChanged_Error

		' After an operator is chosen, focus moves to the search box so that Enter can start the
		' refresh.
		TextBox1.Focus()
		Exit Sub
ComboBox1_SelectedIndexChanged_Error:
		Err.Clear()
	End Sub

	Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
		Me.Close()
	End Sub

	Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
		On Error GoTo DateTime1_ValueChanged_Error
		' When long searches are not allowed, a start date earlier than m_datReportServerDay is
		' moved onto that day and keeps its time of day.
		If main_ParamList.m_blnReportFindLongDay = False Then
			If DateTime1.Value < main_ParamList.m_datReportServerDay Then
				DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
			End If
		End If
		Exit Sub
DateTime1_ValueChanged_Error:
		Err.Clear()
	End Sub

	Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
		On Error GoTo Button5_Click_Error

		If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
			Dim frm As New frmRPTChangeRoom()
			frm.m_strListNo = Trim(ListView1.SelectedItems(0).Tag)
			frm.ShowDialog()
			frm.Dispose()
			frm = Nothing
		End If

		Exit Sub
Button5_Click_Error:
		Err.Clear()
	End Sub
End Class
