' Loads one booking, or one booked-room line, from the database into the check-in edit form and
' fills its header, booker, room, price and guest controls. InitOrderBillRoomInform picks one of
' two queries based on m_strBListNo: the order header alone when it is "0", otherwise the
' room-list row joined to its order header. Both queries return the same shared column names, so
' one block of reading code fills the header in either case. The room and guest part runs only for
' a room-list row and is blanked otherwise. Results go into form controls and into form-level
' fields such as m_datServerTime, m_strRoomNo, m_fltRoomPrice and m_intIsMainRoom, and the method
' then calls GetAgencyInform, SaveManInformToBack and RefreshWeiXinRoomCode in that order.
Imports System.Data.SqlClient
Imports DevComponents.DotNetBar

Partial Public Class frmCheckInEdit
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Reads a single row (only Rows(0) is used) and copies each column into its control, mostly
    ''' with the same pattern: a DBNull check, then Trim, with an empty string or a fixed default
    ''' when the column is null. Date pickers are the exception, because they are only assigned when
    ''' the column has a value, so a null leaves whatever date the picker already showed.
    ''' </summary>
    Private Sub InitOrderBillRoomInform()
        ' Any runtime error, such as a failed conversion of a column value or a date outside a
        ' picker's range, jumps to TryToError. The rest of the filling is abandoned there, and so
        ' are the three trailing calls.
        On Error GoTo TryToError
        Dim blnOrder As Boolean
        Dim fltPrice As Double
        Dim strTradeMan As String = ""

        ' These resets run before the query so that stale values from a previous load are gone
        ' even when the query returns no row. Controls not reset here keep their old contents when
        ' no row comes back.
        LabelAG1.Text = ""
        LabelAG2.Text = ""

        ' CheckBox2.Tag carries the TimeID of the room line as a string. "0" is the value left
        ' when there is no room line or the column is null.
        CheckBox2.Tag = "0"
        CheckBox7.Checked = False
        CheckBox8.Checked = False

        ' Starts at 0 so that an order-only load, an empty result or an error leaves the main-room
        ' marker cleared rather than inherited from the previous load.
        m_intIsMainRoom = 0

        ' A list number of "0" means there is no room line, so only the order header table is
        ' queried and blnOrder records that mode for the room section further down.
        If m_strBListNo = "0" Then
            blnOrder = True
            ' Columns that only exist on the room list are replaced by constants with the same
            ' aliases ('' AS Comp_No, 0 AS TimeID, '' AS TradeMan and so on). This lets the shared
            ' reading code below index them by name in either mode without a missing-column error.
            sqlstr = "SELECT b.MadeTime,b.MadeMan,b.Order_State,b.Custom_Type,b.Custom_Name,b.Custom_Company,b.Book_LinkMan,b.Book_LinkTel,b.Book_Type,b.Remarks As MBRemarks,b.Custom_Source,"
            sqlstr = sqlstr + "b.Man_Count AS MBManCount,b.Lady_Count,b.CheckInTime,b.CheckOutTime,b.Vip_SubNo,b.Custom_No,b.SalerName,''AS Comp_No,0 AS AddNextFlag,GETDATE() AS ServerTime,0 AS RZDelayHour,0 AS ZDDelayHour"
            ' Single quotes in the order number are doubled so the value stays inside the SQL
            ' string literal. For example, O'1 becomes 'O''1'.
            sqlstr = sqlstr + ",b.intGuaran,0 AS TimeID,0 AS IsMainRoom,b.RoomViewFlag,0 As Breakfast,b.OTAOrderNo,'' AS TradeMan,0 AS SecrecyFlag FROM TR_Order_Inform b WHERE b.Order_No='" + Trim(m_strOrderNo).Replace("'", "''") + "'"
        Else
            blnOrder = False
            ' a.* brings in every room-list column (Room_No, Room_Price, Man_Name and the rest)
            ' that the room section reads by name. This happens only in this branch.
            sqlstr = "SELECT a.*,b.MadeTime,b.MadeMan,b.Order_State,b.Custom_Type,b.Custom_Name,b.Custom_Company,b.Book_LinkMan,b.Book_LinkTel,b.Book_Type,b.Remarks As MBRemarks,b.Custom_Source,"
            sqlstr = sqlstr + "b.Man_Count AS MBManCount,b.Lady_Count,b.CheckInTime,b.CheckOutTime,b.Vip_SubNo,b.Custom_No,b.SalerName,a.Comp_No,a.AddNextFlag,GETDATE() AS ServerTime,a.RZDelayHour,a.ZDDelayHour"
            ' Val turns the list number into a number before it is put into the SQL text. For
            ' example, " 15 " becomes 15, and text with no leading digits becomes 0.
            sqlstr = sqlstr + ",b.intGuaran,a.TimeID,a.IsMainRoom,b.RoomViewFlag,a.Breakfast,b.OTAOrderNo,a.TradeMan,a.SecrecyFlag FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND a.ListNo=" + CStr(Val(Trim(m_strBListNo)))
        End If
        ' The previous result set is cleared before being replaced by the new query result.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            ' Set as soon as a result set object comes back, even if it has no rows, so it
            ' reflects that the query could run rather than that data was found.
            m_blnHaveLinkServer = True

            ' With no table or no row, nothing below is filled, and the form keeps the earlier
            ' resets plus whatever the other controls already held.
            If mds.Tables.Count > 0 AndAlso mds.Tables(0).Rows.Count > 0 Then

                If Not IsDBNull(mds.Tables(0).Rows(0)("ServerTime")) Then
                    ' GETDATE() in the same query gives the database server's clock, read at the
                    ' moment of loading rather than from the local machine.
                    m_datServerTime = mds.Tables(0).Rows(0)("ServerTime")
                End If

                ' The header shows the order number from m_strOrderNo, not from the row. The
                ' status label defaults to the checked-in text when Order_State is null or outside
                ' 0 to 3.
                LabelT1.Text = "单号: " + Trim(m_strOrderNo)
                LabelT2.Text = "入住"
                If Not IsDBNull(mds.Tables(0).Rows(0)("Order_State")) Then
                    ' Order_State codes map to labels: 0 booked, 1 checked in, 2 cancelled, 3
                    ' completed. Any other value keeps the default set just above.
                    Select Case mds.Tables(0).Rows(0)("Order_State")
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

                If Not IsDBNull(mds.Tables(0).Rows(0)("MadeTime")) Then
                    m_datOrderMadeTime = CDate(mds.Tables(0).Rows(0)("MadeTime"))
                    ' Formatted to the minute, for example a MadeTime of 2:05:30 PM shows as HH:mm
                    ' 14:05 after the date.
                    LabelT3.Text = "登记: " + m_datOrderMadeTime.ToString("yyyy-MM-dd HH:mm")
                End If

                ' TradeMan is read before MadeMan because it is appended to the receptionist
                ' label. In order-only mode the query supplies '' here, so nothing is appended.
                If Not IsDBNull(mds.Tables(0).Rows(0)("TradeMan")) Then
                    strTradeMan = Trim(mds.Tables(0).Rows(0)("TradeMan"))
                Else
                    strTradeMan = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("MadeMan")) Then
                    LabelT4.Text = "接待: " + Trim(mds.Tables(0).Rows(0)("MadeMan"))
                Else
                    LabelT4.Text = "接待:"
                End If
                ' For example, MadeMan "A" and TradeMan "B" give the receptionist label text
                ' followed by "A \ B". An empty TradeMan leaves just "A".
                If strTradeMan.Length > 0 Then
                    LabelT4.Text = LabelT4.Text + " \ " + strTradeMan
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("Custom_Type")) Then
                    ' A null customer type falls back to the walk-in guest label instead of
                    ' calling DisplayCustomType.
                    DisplayCustomType(Trim(mds.Tables(0).Rows(0)("Custom_Type")))
                Else
                    ComboBox2.Text = "散客"
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("Custom_Name")) Then
                    TextBoxMB1.Text = Trim(mds.Tables(0).Rows(0)("Custom_Name"))
                Else
                    TextBoxMB1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("Book_LinkMan")) Then
                    TextBoxMB2.Text = Trim(mds.Tables(0).Rows(0)("Book_LinkMan"))
                Else
                    TextBoxMB2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("Book_LinkTel")) Then
                    TextBoxMB3.Text = Trim(mds.Tables(0).Rows(0)("Book_LinkTel"))
                Else
                    TextBoxMB3.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("Custom_Company")) Then
                    TextBoxMB4.Text = Trim(mds.Tables(0).Rows(0)("Custom_Company"))
                Else
                    TextBoxMB4.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("MBRemarks")) Then
                    ' Line feeds are widened to CR+LF so that multi-line remarks stored with bare
                    ' LF show as separate lines in the text box.
                    Dim strTemp As String = mds.Tables(0).Rows(0)("MBRemarks")
                    strTemp = strTemp.Replace(vbLf, vbCrLf)
                    TextBoxMB5.Text = strTemp
                Else
                    TextBoxMB5.Text = ""
                End If
                ' Counts are shown through ToString, so a numeric 3 becomes "3". A null count
                ' gives an empty input rather than 0.
                If Not IsDBNull(mds.Tables(0).Rows(0)("MBManCount")) Then
                    IntInputMB1.Text = Trim(mds.Tables(0).Rows(0)("MBManCount").ToString)
                Else
                    IntInputMB1.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("Lady_Count")) Then
                    IntInputMB2.Text = Trim(mds.Tables(0).Rows(0)("Lady_Count").ToString)
                Else
                    IntInputMB2.Text = ""
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("Book_Type")) Then
                    ComboBoxMB1.Text = Trim(mds.Tables(0).Rows(0)("Book_Type"))
                Else
                    ComboBoxMB1.Text = ""
                End If

                ' These booking dates are only assigned when present, so a null check-in or
                ' check-out time leaves the picker on its previous value.
                If Not IsDBNull(mds.Tables(0).Rows(0)("CheckInTime")) Then
                    DateTimeMB1.Value = mds.Tables(0).Rows(0)("CheckInTime")
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("CheckOutTime")) Then
                    DateTimeMB2.Value = mds.Tables(0).Rows(0)("CheckOutTime")
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("Vip_SubNo")) Then
                    LabelV1.Text = Trim(mds.Tables(0).Rows(0)("Vip_SubNo"))
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("Custom_No")) Then
                    LabelX1.Text = Trim(mds.Tables(0).Rows(0)("Custom_No"))
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("SalerName")) Then
                    ' The stored salesperson is added to the list before being set as the text, so
                    ' the value shows even when it is not among the entries already loaded in the
                    ' combo.
                    ComboBoxS1.Items.Add(Trim(mds.Tables(0).Rows(0)("SalerName")))
                    ComboBoxS1.Text = Trim(mds.Tables(0).Rows(0)("SalerName"))
                End If

                If Not IsDBNull(mds.Tables(0).Rows(0)("Custom_Source")) Then
                    ComboBox7.Items.Add(Trim(mds.Tables(0).Rows(0)("Custom_Source")))
                    ComboBox7.Text = Trim(mds.Tables(0).Rows(0)("Custom_Source"))
                End If


                ' Both flags are only ever set to True here, because CheckBox7 and CheckBox8 were
                ' cleared at the start of the method. A null or non-positive value leaves them
                ' unchecked.
                If Not IsDBNull(mds.Tables(0).Rows(0)("intGuaran")) Then
                    If mds.Tables(0).Rows(0)("intGuaran") > 0 Then
                        CheckBox7.Checked = True
                    End If
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("RoomViewFlag")) Then
                    If mds.Tables(0).Rows(0)("RoomViewFlag") > 0 Then
                        CheckBox8.Checked = True
                    End If
                End If
                If Not IsDBNull(mds.Tables(0).Rows(0)("OTAOrderNo")) Then
                    TextBoxMB7.Text = Trim(mds.Tables(0).Rows(0)("OTAOrderNo"))
                Else
                    TextBoxMB7.Text = ""
                End If
                ' Room and guest fields exist only in the room-list query. Reading them in
                ' order-only mode would fail on the missing columns, so this branch is limited to
                ' the room-list case and the Else branch blanks the same controls.
                If blnOrder = False Then
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_No")) Then
                        m_strRoomNo = Trim(mds.Tables(0).Rows(0)("Room_No"))
                        LabelR1.Text = m_strRoomNo
                    Else
                        LabelR1.Text = ""
                    End If
                    LabelR2.Text = "入住"
                    ' Room_BillState codes: 0 pre-assigned, 1 reserved, 2 checked in, 3 checked
                    ' out, 4 cancelled. Anything else keeps the checked-in default set just above.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_BillState")) Then
                        Select Case mds.Tables(0).Rows(0)("Room_BillState")
                            Case 0
                                LabelR2.Text = "预排"
                            Case 1
                                LabelR2.Text = "预订"
                            Case 2
                                LabelR2.Text = "入住"
                            Case 3
                                LabelR2.Text = "退房"
                            Case 4
                                LabelR2.Text = "取消"
                        End Select
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_Type")) Then
                        m_strRoomType = Trim(mds.Tables(0).Rows(0)("Room_Type"))
                        LabelR3.Text = m_strRoomType
                    Else
                        LabelR3.Text = ""
                    End If
                    ' m_fltRoomPrice, m_fltRoomPriceT and m_fltRoomPriceS are kept as fields for
                    ' use beyond this method. Nulls become 0, so later code sees a number in every
                    ' case.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_Price")) Then
                        m_fltRoomPrice = mds.Tables(0).Rows(0)("Room_Price")
                    Else
                        m_fltRoomPrice = 0
                    End If
                    ' LabelR4 shows the price as plain ToString, for example 198.5 as "198.5" with
                    ' no currency or fixed decimals.
                    LabelR4.Text = Trim(m_fltRoomPrice.ToString)
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RateName")) Then
                        LabelR5.Text = Trim(mds.Tables(0).Rows(0)("RateName"))
                    Else
                        LabelR5.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_PriceT")) Then
                        m_fltRoomPriceT = mds.Tables(0).Rows(0)("Room_PriceT")
                    Else
                        m_fltRoomPriceT = 0
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_PriceS")) Then
                        m_fltRoomPriceS = mds.Tables(0).Rows(0)("Room_PriceS")
                    Else
                        m_fltRoomPriceS = 0
                    End If
                    ' RoomPrice, without the underscore, is a different column from Room_Price. It
                    ' fills the editable price box, and a null gives "0" rather than an empty box.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RoomPrice")) Then
                        fltPrice = mds.Tables(0).Rows(0)("RoomPrice")
                        TextBox2.Text = Trim(fltPrice.ToString)
                    Else
                        TextBox2.Text = "0"
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_Service")) Then
                        TextBox3.Text = Trim(mds.Tables(0).Rows(0)("Room_Service").ToString)
                    Else
                        TextBox3.Text = "0"
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Room_BedCount")) Then
                        ' A null bed count becomes 0 in m_intRoomBedCount.
                        m_intRoomBedCount = mds.Tables(0).Rows(0)("Room_BedCount")
                    Else
                        m_intRoomBedCount = 0
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("Into_Date")) Then
                        DateTime3.Value = mds.Tables(0).Rows(0)("Into_Date")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Cancel_Date")) Then
                        DateTime4.Value = mds.Tables(0).Rows(0)("Cancel_Date")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SelectRoomTime")) Then
                        DateTime2.Value = mds.Tables(0).Rows(0)("SelectRoomTime")
                    End If

                    ' A null stay length defaults to one day.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sited_Days")) Then
                        TextBox1.Text = Trim(mds.Tables(0).Rows(0)("Sited_Days").ToString)
                    Else
                        TextBox1.Text = "1"
                    End If
                    ' Each Sited_* flag is treated as on only when greater than 0. Zero, negative
                    ' or null values uncheck the box, so none of these boxes keeps a stale state.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sited_LongFlag")) Then
                        If mds.Tables(0).Rows(0)("Sited_LongFlag") > 0 Then
                            CheckBox3.Checked = True
                        Else
                            CheckBox3.Checked = False
                        End If
                    Else
                        CheckBox3.Checked = False
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sited_TimeFlag")) Then
                        If mds.Tables(0).Rows(0)("Sited_TimeFlag") > 0 Then
                            CheckBox2.Checked = True
                        Else
                            CheckBox2.Checked = False
                        End If
                    Else
                        CheckBox2.Checked = False
                    End If

                    ' TimeID is stored as text in CheckBox2.Tag. For example, 7 becomes "7", and
                    ' null returns the tag to "0".
                    If Not IsDBNull(mds.Tables(0).Rows(0)("TimeID")) Then
                        CheckBox2.Tag = Trim(mds.Tables(0).Rows(0)("TimeID").ToString)
                    Else
                        CheckBox2.Tag = "0"
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sited_FreeFlag")) Then
                        If mds.Tables(0).Rows(0)("Sited_FreeFlag") > 0 Then
                            CheckBox1.Checked = True
                        Else
                            CheckBox1.Checked = False
                        End If
                    Else
                        CheckBox1.Checked = False
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sited_FazeFlag")) Then
                        If mds.Tables(0).Rows(0)("Sited_FazeFlag") > 0 Then
                            CheckBox4.Checked = True
                        Else
                            CheckBox4.Checked = False
                        End If
                    Else
                        CheckBox4.Checked = False
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Sited_AddBedFlag")) Then
                        If mds.Tables(0).Rows(0)("Sited_AddBedFlag") > 0 Then
                            CheckBox5.Checked = True
                        Else
                            CheckBox5.Checked = False
                        End If
                    Else
                        CheckBox5.Checked = False
                    End If

                    ' Same LF to CR+LF widening as the booking remarks, applied to both room-level
                    ' multi-line notes.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RoomBorrowTemp")) Then
                        Dim strTemp As String = mds.Tables(0).Rows(0)("RoomBorrowTemp")
                        strTemp = strTemp.Replace(vbLf, vbCrLf)
                        TextBoxM10.Text = strTemp
                    Else
                        TextBoxM10.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Remarks")) Then
                        Dim strTemp As String = mds.Tables(0).Rows(0)("Remarks")
                        strTemp = strTemp.Replace(vbLf, vbCrLf)
                        TextBoxM11.Text = strTemp
                    Else
                        TextBoxM11.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Name")) Then
                        TextBoxM1.Text = Trim(mds.Tables(0).Rows(0)("Man_Name"))
                    Else
                        TextBoxM1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Sex")) Then
                        ComboBox1.Text = Trim(mds.Tables(0).Rows(0)("Man_Sex"))
                    Else
                        ComboBox1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Count")) Then
                        ComboBox6.Text = Trim(mds.Tables(0).Rows(0)("Man_Count").ToString)
                    Else
                        ComboBox6.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Nationality")) Then
                        ComboBox3.Text = Trim(mds.Tables(0).Rows(0)("Man_Nationality"))
                    Else
                        ComboBox3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Nation")) Then
                        ComboBox4.Text = Trim(mds.Tables(0).Rows(0)("Man_Nation"))
                    Else
                        ComboBox4.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_IDType")) Then
                        ComboBox5.Text = Trim(mds.Tables(0).Rows(0)("Man_IDType"))
                    Else
                        ComboBox5.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_IDNo")) Then
                        TextBoxM2.Text = Trim(mds.Tables(0).Rows(0)("Man_IDNo"))
                    Else
                        TextBoxM2.Text = ""
                    End If
                    ' The birth date is only written when present. A null leaves the picker's
                    ' previous date, unlike the text fields next to it, which are emptied.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Borth")) Then
                        DateTime1.Value = mds.Tables(0).Rows(0)("Man_Borth")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Area")) Then
                        TextBoxM3.Text = Trim(mds.Tables(0).Rows(0)("Man_Area"))
                    Else
                        TextBoxM3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Address")) Then
                        TextBoxM5.Text = Trim(mds.Tables(0).Rows(0)("Man_Address"))
                    Else
                        TextBoxM5.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Company")) Then
                        TextBoxM6.Text = Trim(mds.Tables(0).Rows(0)("Man_Company"))
                    Else
                        TextBoxM6.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_Reason")) Then
                        TextBoxM7.Text = Trim(mds.Tables(0).Rows(0)("Man_Reason"))
                    Else
                        TextBoxM7.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_From")) Then
                        TextBoxM8.Text = Trim(mds.Tables(0).Rows(0)("Man_From"))
                    Else
                        TextBoxM8.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_To")) Then
                        TextBoxM9.Text = Trim(mds.Tables(0).Rows(0)("Man_To"))
                    Else
                        TextBoxM9.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_TelNo")) Then
                        TextBoxM4.Text = Trim(mds.Tables(0).Rows(0)("Man_TelNo"))
                    Else
                        TextBoxM4.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_NameA")) Then
                        TextBoxA1.Text = Trim(mds.Tables(0).Rows(0)("Man_NameA"))
                    Else
                        TextBoxA1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_SexA")) Then
                        ComboBoxA1.Text = Trim(mds.Tables(0).Rows(0)("Man_SexA"))
                    Else
                        ComboBoxA1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_BorthA")) Then
                        DateTimeA.Value = mds.Tables(0).Rows(0)("Man_BorthA")
                    End If
                    ' For the two extra guests (A and B), ID type and nation are added to their
                    ' combo lists before being shown, like the salesperson combo. Name, sex, ID
                    ' number, address and phone are set directly.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_IDTypeA")) Then
                        ComboBoxA2.Items.Add(Trim(mds.Tables(0).Rows(0)("Man_IDTypeA")))
                        ComboBoxA2.Text = Trim(mds.Tables(0).Rows(0)("Man_IDTypeA"))
                    Else
                        ComboBoxA2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_IDNoA")) Then
                        TextBoxA2.Text = Trim(mds.Tables(0).Rows(0)("Man_IDNoA"))
                    Else
                        TextBoxA2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_AddressA")) Then
                        TextBoxA3.Text = Trim(mds.Tables(0).Rows(0)("Man_AddressA"))
                    Else
                        TextBoxA3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_TelNoA")) Then
                        TextBoxA4.Text = Trim(mds.Tables(0).Rows(0)("Man_TelNoA"))
                    Else
                        TextBoxA4.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_NationA")) Then
                        ComboBoxA3.Items.Add(Trim(mds.Tables(0).Rows(0)("Man_NationA")))
                        ComboBoxA3.Text = Trim(mds.Tables(0).Rows(0)("Man_NationA"))
                    Else
                        ComboBoxA3.Text = ""
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_NameB")) Then
                        TextBoxB1.Text = Trim(mds.Tables(0).Rows(0)("Man_NameB"))
                    Else
                        TextBoxB1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_SexB")) Then
                        ComboBoxB1.Text = Trim(mds.Tables(0).Rows(0)("Man_SexB"))
                    Else
                        ComboBoxB1.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_BorthB")) Then
                        DateTimeB.Value = mds.Tables(0).Rows(0)("Man_BorthB")
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_IDTypeB")) Then
                        ComboBoxB2.Items.Add(Trim(mds.Tables(0).Rows(0)("Man_IDTypeB")))
                        ComboBoxB2.Text = Trim(mds.Tables(0).Rows(0)("Man_IDTypeB"))
                    Else
                        ComboBoxB2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_IDNoB")) Then
                        TextBoxB2.Text = Trim(mds.Tables(0).Rows(0)("Man_IDNoB"))
                    Else
                        TextBoxB2.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_AddressB")) Then
                        TextBoxB3.Text = Trim(mds.Tables(0).Rows(0)("Man_AddressB"))
                    Else
                        TextBoxB3.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_TelNoB")) Then
                        TextBoxB4.Text = Trim(mds.Tables(0).Rows(0)("Man_TelNoB"))
                    Else
                        TextBoxB4.Text = ""
                    End If
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Man_NationB")) Then
                        ComboBoxB3.Items.Add(Trim(mds.Tables(0).Rows(0)("Man_NationB")))
                        ComboBoxB3.Text = Trim(mds.Tables(0).Rows(0)("Man_NationB"))
                    Else
                        ComboBoxB3.Text = ""
                    End If


                    ' The company number goes into LabelAG1, which was emptied at the start.
                    ' Agency details tied to it are looked up afterwards by GetAgencyInform.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Comp_No")) Then
                        LabelAG1.Text = Trim(mds.Tables(0).Rows(0)("Comp_No"))
                    End If


                    ' Cleared first and only set when AddNextFlag is positive, so a null value
                    ' counts as off.
                    CheckBox6.Checked = False
                    If Not IsDBNull(mds.Tables(0).Rows(0)("AddNextFlag")) Then
                        If mds.Tables(0).Rows(0)("AddNextFlag") > 0 Then
                            CheckBox6.Checked = True
                        End If
                    End If

                    ' Both delay-hour fields default to 0 when null, so later use always has a
                    ' whole-number value.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("RZDelayHour")) Then
                        m_intVipDelayHourRZ = mds.Tables(0).Rows(0)("RZDelayHour")
                    Else
                        m_intVipDelayHourRZ = 0
                    End If

                    If Not IsDBNull(mds.Tables(0).Rows(0)("ZDDelayHour")) Then
                        m_intVipDelayHourZD = mds.Tables(0).Rows(0)("ZDDelayHour")
                    Else
                        m_intVipDelayHourZD = 0
                    End If

                    ' Overwrites the 0 set at the top with the room line's own value when one is
                    ' present.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("IsMainRoom")) Then
                        m_intIsMainRoom = mds.Tables(0).Rows(0)("IsMainRoom")
                    Else
                        m_intIsMainRoom = 0
                    End If

                    ' A positive count is shown as the count followed by the breakfast text, for
                    ' example 2 gives "2早餐", while 0 or less gives the no-breakfast text. A null
                    ' leaves ComboBox8 as it was.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("Breakfast")) Then
                        If mds.Tables(0).Rows(0)("Breakfast") > 0 Then
                            ComboBox8.Text = Trim(mds.Tables(0).Rows(0)("Breakfast").ToString) + "早餐"
                        Else
                            ComboBox8.Text = "无早餐"
                        End If
                    End If

                    ' The secrecy flag follows the same rule as the other room flags: checked only
                    ' for values above 0.
                    If Not IsDBNull(mds.Tables(0).Rows(0)("SecrecyFlag")) Then
                        If mds.Tables(0).Rows(0)("SecrecyFlag") > 0 Then
                            CheckBox9.Checked = True
                        Else
                            CheckBox9.Checked = False
                        End If
                    Else
                        CheckBox9.Checked = False
                    End If


                Else
                    ' Order-only mode: LabelR2 shows that no room is chosen, and every room and
                    ' guest control the other branch fills is emptied so nothing from a previously
                    ' loaded room line remains. Date pickers and m_strRoomNo are not touched.
                    LabelR1.Text = ""
                    LabelR2.Text = "未选房"
                    LabelR3.Text = ""
                    LabelR4.Text = ""
                    LabelR5.Text = ""
                    TextBox2.Text = ""
                    TextBox3.Text = ""
                    CheckBox1.Checked = False
                    CheckBox2.Checked = False
                    CheckBox3.Checked = False
                    CheckBox4.Checked = False
                    CheckBox5.Checked = False
                    CheckBox6.Checked = False
                    CheckBox9.Checked = False

                    TextBoxM10.Text = ""
                    TextBoxM11.Text = ""
                    TextBoxM1.Text = ""
                    ComboBox1.Text = ""
                    ComboBox6.Text = ""
                    ComboBox3.Text = ""
                    ComboBox4.Text = ""
                    ComboBox5.Text = ""
                    TextBoxM2.Text = ""
                    TextBoxM3.Text = ""
                    TextBoxM4.Text = ""
                    TextBoxM5.Text = ""
                    TextBoxM6.Text = ""
                    TextBoxM7.Text = ""
                    TextBoxM8.Text = ""
                    TextBoxM9.Text = ""
                    TextBoxA1.Text = ""
                    ComboBoxA1.Text = ""
                    ComboBoxA2.Text = ""
                    TextBoxA2.Text = ""
                    TextBoxA3.Text = ""
                    TextBoxA4.Text = ""

                    TextBoxB1.Text = ""
                    ComboBoxB1.Text = ""
                    ComboBoxB2.Text = ""
                    TextBoxB2.Text = ""
                    TextBoxB3.Text = ""
                    TextBoxB4.Text = ""
                    ComboBoxA3.Text = ""
                    ComboBoxB3.Text = ""
                    ' In order-only mode the breakfast combo is always set to the no-breakfast
                    ' text.
                    ComboBox8.Text = "无早餐"
                End If
            End If
        End If

        ' These three calls run after the controls are filled, in this order, whether or not a row
        ' was found. An error earlier in the method skips all three.
        GetAgencyInform()
        SaveManInformToBack()
        RefreshWeiXinRoomCode()
        Exit Sub

' The error is cleared and the method ends with no message, leaving the form partly filled up to
' the control that failed.
TryToError:
        Err.Clear()
    End Sub

End Class
