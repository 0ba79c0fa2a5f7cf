' Prepares the order-editing form in stages: it fills the four lookup combo boxes, loads one
' order's header fields from TR_Order_Inform, and then sets which buttons are enabled and how the
' two SMS buttons are coloured. InitBasicItem clears the combo lists and resets their text, so it
' has to run before InitOrderBillRoomInform, which adds and selects each order's stored values.
' InitOrderBillRoomInform writes the state text in LabelT2 and sets m_intSMSSendState.
' RefreshButtonEnabled reads LabelT2 and RefreshSMSButton reads m_intSMSSendState, so both are
' only accurate after the loader has run. The loading methods share the sqlstr and mds fields, and
' any runtime error is cleared silently, leaving the rest of that method's work undone.
Option Strict Off
Option Explicit On
Imports DevComponents.DotNetBar
Imports System.Drawing

Partial Public Class frmBookEdit
	Inherits DevComponents.DotNetBar.OfficeForm
	
	''' <summary>
	''' Works in layers. It first enables a baseline set of buttons, then a read-only form disables
	''' most of them and returns at once, then a new order or the order's state narrows the set, and
	''' finally per-user permission checks can only switch buttons off.
	''' </summary>
	Private Sub RefreshButtonEnabled()
		On Error GoTo ErrorHandler
		
		Button1.Enabled = True
		Me.Button5.Enabled = True
		
		Button3.Enabled = True
		Button4.Enabled = True
		Button6.Enabled = True
		Button8.Enabled = True
		Button9.Enabled = True
		
		ButtonR0.Enabled = True
		ButtonR1.Enabled = True
		ButtonR2.Enabled = True
		ButtonR3.Enabled = True
		ButtonR4.Enabled = True
		ButtonR5.Enabled = True
		ButtonR6.Enabled = True
        Me.ButtonX5.Enabled = True
        Me.ButtonSMS1.Enabled = True
        Me.ButtonSMS2.Enabled = True

		' ButtonX1 and ButtonX4 start disabled. ButtonX1 is switched on only for the "预订" and "入住"
		' states, and ButtonX4 only for "预订".
		ButtonX1.Enabled = False
		ButtonX4.Enabled = False
		
		' This branch exits before the permission checks and before ButtonX4.Visible is set, so
		' those steps never run for a read-only form. Button9 is not in this list, so it keeps the
		' True set above.
		If m_blnReadOnlyFlag = True Then
			Button1.Enabled = False
			Me.Button5.Enabled = False
			
			Button4.Enabled = False
			Button3.Enabled = False
			Button6.Enabled = False
			Button8.Enabled = False
			
			ButtonR0.Enabled = False
			ButtonR1.Enabled = False
			ButtonR2.Enabled = False
			ButtonR3.Enabled = False
			ButtonR4.Enabled = False
			ButtonR5.Enabled = False
			ButtonR6.Enabled = False
            Me.ButtonX5.Enabled = False
            Me.ButtonSMS1.Enabled = False
            Me.ButtonSMS2.Enabled = False

            Me.ButtonT2.Enabled = False
            Me.ButtonX4.Enabled = False
            Exit Sub
        End If
        ' ButtonT2 is enabled only once the read-only check has passed. The "取消" or "完成" states,
        ' or the men_bar345 permission, can still turn it off.
        ButtonT2.Enabled = True
		
		' A new order has no saved record yet, so every button outside this list stays enabled:
		' Button1, ButtonX5 and ButtonT2.
		If m_blnNewFlag = True Then
			Me.Button5.Enabled = False
			Button4.Enabled = False
			Button3.Enabled = False
			Button6.Enabled = False
            Button8.Enabled = False
            Me.ButtonSMS1.Enabled = False
            Me.ButtonSMS2.Enabled = False

			Button9.Enabled = False
			ButtonR0.Enabled = False
			ButtonR1.Enabled = False
			ButtonR2.Enabled = False
			ButtonR3.Enabled = False
			ButtonR4.Enabled = False
			ButtonR5.Enabled = False
            ButtonR6.Enabled = False
            ButtonX4.Enabled = False
		Else
			' LabelT2 holds the state text written by InitOrderBillRoomInform. Text that matches
			' no case, such as an empty label, leaves the baseline settings unchanged.
			Select Case Trim(LabelT2.Text)
				Case "预订"
					ButtonX1.Enabled = True
                    ButtonX4.Enabled = True
                ' For "入住", ButtonR2 is the only R button left enabled. Button1, Button5, Button9,
                ' ButtonX5 and both SMS buttons keep the baseline True.
                Case "入住"
					Button3.Enabled = False
					Button4.Enabled = False
					Button6.Enabled = False
					Button8.Enabled = False
					ButtonR0.Enabled = False
					ButtonR1.Enabled = False
					ButtonR2.Enabled = True
					ButtonR3.Enabled = False
					ButtonR4.Enabled = False
					ButtonR5.Enabled = False
					ButtonR6.Enabled = False
					
					ButtonX1.Enabled = True
				' "取消" leaves Button9 and ButtonSMS2 enabled, while "完成" below also disables
				' ButtonSMS2.
				Case "取消"
					Me.Button1.Enabled = False
					Me.Button5.Enabled = False
					
					Me.Button4.Enabled = False
					Me.Button3.Enabled = False
					Me.Button6.Enabled = False
					Me.Button8.Enabled = False
					Me.ButtonR0.Enabled = False
					Me.ButtonR1.Enabled = False
					Me.ButtonR2.Enabled = False
					Me.ButtonR3.Enabled = False
					Me.ButtonR4.Enabled = False
					Me.ButtonR5.Enabled = False
					Me.ButtonR6.Enabled = False
					Me.ButtonX5.Enabled = False
					
                    Me.ButtonSMS1.Enabled = False
                    Me.ButtonT2.Enabled = False
                Case "完成"
					Me.Button1.Enabled = False
					Me.Button5.Enabled = False
					
					Me.Button4.Enabled = False
					Me.Button3.Enabled = False
					Me.Button6.Enabled = False
					Me.Button8.Enabled = False
					Me.ButtonR0.Enabled = False
					Me.ButtonR1.Enabled = False
					Me.ButtonR2.Enabled = False
					Me.ButtonR3.Enabled = False
					Me.ButtonR4.Enabled = False
					Me.ButtonR5.Enabled = False
					Me.ButtonR6.Enabled = False
                    Me.ButtonX5.Enabled = False
                    Me.ButtonSMS1.Enabled = False
                    Me.ButtonSMS2.Enabled = False

                    Me.ButtonT2.Enabled = False
            End Select

            ' Applies to every existing order whatever its state. A non-empty m_strDefRoomNo turns
            ' off ButtonR0 to ButtonR3 even where a state case had left one of them on.
            If m_strDefRoomNo.Length > 0 Then
                Me.ButtonR0.Enabled = False
                Me.ButtonR1.Enabled = False
                Me.ButtonR2.Enabled = False
                Me.ButtonR3.Enabled = False
            End If
		End If
		
		' These checks run after all the state logic, so a missing permission disables its button
		' for both new and existing orders and nothing here re-enables one.
		If GetUserLimits("men_bar384") = False Then
			Button4.Enabled = False
		End If
		If GetUserLimits("men_bar400") = False Then
			Me.Button5.Enabled = False
		End If
		
		If GetUserLimits("men_bar337") = False Then
			ButtonR6.Enabled = False
		End If
		
        If GetUserLimits("men_bar345") = False Then
            ButtonT2.Enabled = False
        End If
        ' Visibility of ButtonX4 depends on a global parameter and is independent of its Enabled
        ' value set above.
        If main_ParamList.m_blnBookCheckInNoShowMsgBox = True Then
            ButtonX4.Visible = True
        Else
            ButtonX4.Visible = False
        End If

		Exit Sub
' Any error jumps here, so the buttons keep whatever values were assigned before the failing line.
ErrorHandler: 
		Err.Clear()
		
	End Sub
	
	''' <summary>
	''' Uses the values 1 and 2 to mark one SMS button blue each and 3 to mark both. Any other
	''' value, for example 0 or 7, leaves both black.
	''' </summary>
	Private Sub RefreshSMSButton()
		If m_intSMSSendState = 1 Then
            ButtonSMS1.TextColor = Color.Blue
            ButtonSMS2.TextColor = Color.Black
		ElseIf m_intSMSSendState = 2 Then 
            ButtonSMS1.TextColor = Color.Black
            ButtonSMS2.TextColor = Color.Blue
		ElseIf m_intSMSSendState = 3 Then 
            ButtonSMS1.TextColor = Color.Blue
            ButtonSMS2.TextColor = Color.Blue
		Else
            ButtonSMS1.TextColor = Color.Black
            ButtonSMS2.TextColor = Color.Black
		End If
	End Sub
	
	''' <summary>
	''' A single query fetches all four item types, and each row is routed to its combo box by
	''' Item_Type.
	''' </summary>
	Private Sub InitBasicItem()
		On Error GoTo ErrorHandler
		Dim strItemType As String
		Dim strItemName As String
		Dim i As Integer
		Dim intRecCount As Integer
		
		' Each list is cleared and gets a blank first entry, so the user can pick an empty value
		' and repeated calls do not stack items.
		ComboBoxMB1.Items.Clear()
		ComboBoxMB2.Items.Clear()
		ComboBoxMB3.Items.Clear()
        ComboBoxS1.Items.Clear()

        ComboBoxMB1.Items.Add("")
        ComboBoxMB2.Items.Add("")
        ComboBoxMB3.Items.Add("")
        ComboBoxS1.Items.Add("")

        ' Matches items for the current chain or with an empty Chain_No, which are shared by all
        ' chains. Single quotes are doubled to keep the SQL literal intact.
        sqlstr = "SELECT Item_Type,Item_Name,OrderNo FROM TR_Basic_Item WHERE (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo).Replace("'", "''")
        sqlstr = sqlstr & "' Or Chain_No='') AND (Item_Type='客源类型' Or Item_Type='预订方式' OR Item_Type='营销员' OR Item_Type='客源渠道')"
        ' Because the rows are ordered by type first, each combo box receives its items in OrderNo
        ' order, with ties broken by name.
        sqlstr = sqlstr & " ORDER BY Item_Type ASC,OrderNo ASC,Item_Name ASC"
        ' mds is a shared field reused by both loaders. Its previous contents are cleared before
        ' it is replaced.
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                intRecCount = mds.Tables(0).Rows.Count()
                If intRecCount > 0 Then
                    For i = 0 To intRecCount - 1
                        ' A DBNull type or name becomes "". A row whose type matches no case below
                        ' is skipped, but a null name with a valid type still adds an empty entry.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Type")) = False Then
                            strItemType = Trim(mds.Tables(0).Rows(i).Item("Item_Type"))
                        Else
                            strItemType = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Item_Name")) = False Then
                            strItemName = Trim(mds.Tables(0).Rows(i).Item("Item_Name"))
                        Else
                            strItemName = ""
                        End If
                        Select Case strItemType
                            Case "客源类型"
                                ComboBoxMB2.Items.Add(strItemName)
                            Case "预订方式"
                                ComboBoxMB1.Items.Add(strItemName)
                            Case "客源渠道"
                                ComboBoxMB3.Items.Add(strItemName)
                            Case "营销员"
                                ComboBoxS1.Items.Add(strItemName)
                        End Select
                    Next
                End If
            End If
            mds.Clear()
        End If
        
		' A new order gets default booking and customer-type text. An existing order gets blanks
		' here, which InitOrderBillRoomInform then fills from the record.
		If m_blnNewFlag = False Then
			ComboBoxMB1.Text = ""
			ComboBoxMB2.Text = ""
		Else
			ComboBoxMB1.Text = "电话预订"
			ComboBoxMB2.Text = "散客"
		End If
		ComboBoxMB3.Text = ""
        ComboBoxS1.Text = ""
		
		Exit Sub
ErrorHandler: 
		Err.Clear()
	End Sub
	
	''' <summary>
	''' Reads the single row for m_strOrderNo. If no row comes back, every label and field keeps its
	''' previous content.
	''' </summary>
	Private Sub InitOrderBillRoomInform()
		On Error GoTo ErrorHandler
		Dim strValue As String
		
		sqlstr = "SELECT MadeTime,MadeMan,Order_State,Custom_Type,Custom_Name,Custom_Company,Book_LinkMan,Book_Type,CheckInTime,CheckOutTime,WillTime,"
		sqlstr = sqlstr & "CheckDays,Lady_Count,Man_Count,Book_LinkTel,Remarks,Custom_No,Vip_SubNo,SalerName,intGuaran,intSMS,Custom_Source,RateName"
		' Single quotes in the order number are doubled so the WHERE literal stays intact.
		sqlstr = sqlstr & ",OTAOrderNo FROM TR_Order_Inform WHERE Order_No='" & Trim(m_strOrderNo).Replace("'", "''") & "'"
        If mds Is Nothing = False Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                If mds.Tables(0).Rows.Count > 0 Then

                    LabelT1.Text = "单号: " & Trim(m_strOrderNo)
                    ' "入住" is the fallback. Only Order_State values 0 to 3 overwrite it, so a null
                    ' or any other value makes RefreshButtonEnabled treat the order as "入住".
                    LabelT2.Text = "入住"

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Order_State")) = False Then
                        ' Under Option Strict Off, the database value is compared with the integer
                        ' cases by implicit conversion.
                        Select Case mds.Tables(0).Rows(0).Item("Order_State")
                            Case 0
                                LabelT2.Text = "预订"
                            Case 1
                                LabelT2.Text = "入住"
                            Case 2
                                LabelT2.Text = "取消"
                            Case 3
                                LabelT2.Text = "完成"
                        End Select
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("MadeTime")) = False Then
                        ' The time is kept in m_datOrderMadeTime as well as shown, formatted as
                        ' year-month-day and 24-hour hours:minutes.
                        m_datOrderMadeTime = mds.Tables(0).Rows(0).Item("MadeTime")
                        LabelT3.Text = "登记: " & m_datOrderMadeTime.ToString("yyyy-MM-dd HH:mm")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("MadeMan")) = False Then
                        LabelT4.Text = "接待: " & Trim(mds.Tables(0).Rows(0).Item("MadeMan"))
                    Else
                        LabelT4.Text = "接待:"
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Name")) = False Then
                        TextBoxMB1.Text = Trim(mds.Tables(0).Rows(0).Item("Custom_Name"))
                    Else
                        TextBoxMB1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Book_LinkMan")) = False Then
                        TextBoxMB2.Text = Trim(mds.Tables(0).Rows(0).Item("Book_LinkMan"))
                    Else
                        TextBoxMB2.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Book_LinkTel")) = False Then
                        TextBoxMB3.Text = Trim(mds.Tables(0).Rows(0).Item("Book_LinkTel"))
                    Else
                        TextBoxMB3.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Company")) = False Then
                        TextBoxMB4.Text = Trim(mds.Tables(0).Rows(0).Item("Custom_Company"))
                    Else
                        TextBoxMB4.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Remarks")) = False Then
                        ' Stored line feeds are turned into CR-LF pairs so the text box displays
                        ' the line breaks.
                        strValue = mds.Tables(0).Rows(0).Item("Remarks")
                        strValue = strValue.Replace(vbLf, vbCrLf)
                        TextBoxMB5.Text = strValue
                    Else
                        TextBoxMB5.Text = ""
                    End If


                    If IsDBNull(mds.Tables(0).Rows(0).Item("Book_Type")) = False Then
                        ' The stored value is added to the list before being selected, so it still
                        ' shows even when it was not among the items InitBasicItem loaded.
                        ComboBoxMB1.Items.Add(Trim(mds.Tables(0).Rows(0).Item("Book_Type")))
                        ComboBoxMB1.Text = Trim(mds.Tables(0).Rows(0).Item("Book_Type"))
                    Else
                        ComboBoxMB1.Text = ""
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Type")) = False Then
                        ComboBoxMB2.Items.Add(Trim(mds.Tables(0).Rows(0).Item("Custom_Type")))
                        ComboBoxMB2.Text = Trim(mds.Tables(0).Rows(0).Item("Custom_Type"))
                    Else
                        ComboBoxMB2.Text = ""
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("Custom_Source")) = False Then
                        ComboBoxMB3.Items.Add(Trim(mds.Tables(0).Rows(0).Item("Custom_Source")))
                        ComboBoxMB3.Text = Trim(mds.Tables(0).Rows(0).Item("Custom_Source"))
                    Else
                        ComboBoxMB3.Text = ""
                    End If

                    ' The date pickers are left unchanged when a column is null.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckInTime")) = False Then
                        DateTimeMB1.Value = mds.Tables(0).Rows(0).Item("CheckInTime")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckOutTime")) = False Then
                        DateTimeMB2.Value = mds.Tables(0).Rows(0).Item("CheckOutTime")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("WillTime")) = False Then
                        DateTimeMB3.Value = mds.Tables(0).Rows(0).Item("WillTime")
                    End If
                    ' A null CheckDays shows as "1", while null guest counts become 0.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("CheckDays")) = False Then
                        TextBoxMB6.Text = Trim(mds.Tables(0).Rows(0).Item("CheckDays").ToString())
                    Else
                        TextBoxMB6.Text = "1"
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Man_Count")) = False Then
                        IntInputMB1.Value = mds.Tables(0).Rows(0).Item("Man_Count")
                    Else
                        IntInputMB1.Value = 0
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Lady_Count")) = False Then
                        IntInputMB2.Value = mds.Tables(0).Rows(0).Item("Lady_Count")
                    Else
                        IntInputMB2.Value = 0
                    End If

                    ' These fields, like SalerName, RateName and OTAOrderNo below, are not cleared
                    ' on null and keep whatever text they had before.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Vip_SubNo")) = False Then
                        LabelV1.Text = Trim(mds.Tables(0).Rows(0).Item("Vip_SubNo"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("Custom_No")) = False Then
                        LabelX1.Text = Trim(mds.Tables(0).Rows(0).Item("Custom_No"))
                    End If

                    If IsDBNull(mds.Tables(0).Rows(0).Item("SalerName")) = False Then
                        ComboBoxS1.Items.Add(Trim(mds.Tables(0).Rows(0).Item("SalerName")))
                        ComboBoxS1.Text = Trim(mds.Tables(0).Rows(0).Item("SalerName"))
                    End If
                    CheckBox1.Checked = False
                    ' The box is ticked only for an intGuaran above zero. Null, zero or a negative
                    ' value leaves it unticked.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("intGuaran")) = False Then
                        If mds.Tables(0).Rows(0).Item("intGuaran") > 0 Then
                            CheckBox1.Checked = True
                        End If
                    End If
                    ' A null intSMS keeps the previous state. RefreshSMSButton has to be called
                    ' afterwards for the button colours to show the new value.
                    If IsDBNull(mds.Tables(0).Rows(0).Item("intSMS")) = False Then
                        m_intSMSSendState = mds.Tables(0).Rows(0).Item("intSMS")
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("RateName")) = False Then
                        TextBoxP1.Text = Trim(mds.Tables(0).Rows(0).Item("RateName"))
                    End If
                    If IsDBNull(mds.Tables(0).Rows(0).Item("OTAOrderNo")) = False Then
                        TextBoxMB7.Text = Trim(mds.Tables(0).Rows(0).Item("OTAOrderNo"))
                    End If
                End If
            End If
            ' The rows are discarded once they have been copied, since mds is reused by the next
            ' query.
            mds.Clear()
        End If


		Exit Sub
ErrorHandler: 
		Err.Clear()
	End Sub
End Class
