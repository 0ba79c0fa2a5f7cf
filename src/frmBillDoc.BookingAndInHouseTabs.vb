' Fills the bill form's booking list and in-house list from TR_Order_Inform rows of the current
' chain. Each of the two refresh methods builds one SQL SELECT from the same inputs: ComboBox1's
' customer type, TextBox1's search text and ComboBox2's search field. It runs the query through
' GetDateSet into the form-level mds, turns each row into a ListViewItem and colours the item by
' row state. Both methods overwrite the shared sqlstr and mds and empty mds when done. On success
' each sets its own slot in m_blnHaveRef, 0 for bookings and 1 for in-house.
Imports DevComponents.DotNetBar
Partial Public Class frmBillDoc
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Search box read by both refresh methods. Its trimmed text is quote-doubled and matched
    ''' against the field chosen in ComboBox2; blank text adds no search condition at all.
    ''' </summary>
    Friend WithEvents TextBox1 As DevComponents.DotNetBar.Controls.TextBoxX

    ''' <summary>
    ''' Rebuilds ListView1 with the bookings (Order_State=0) for the current chain. It applies the
    ''' customer-type filter from ComboBox1 and the search text from TextBox1 under the field chosen
    ''' in ComboBox2.
    ''' </summary>
    Private Sub RefreshOrderInformA()
        ' Any error jumps to L1. There the wait overlay is closed and the error is shown to the
        ' user; the list may be left partly filled.
        On Error GoTo L1

        ' The wait overlay opened here is closed on both exit paths, at the normal end and in the
        ' L1 handler, so a change that adds an early Exit Sub must close it too.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Dim dteData As DateTime
        Dim intBookCount As Integer
        Dim intOldSelectIndex As Integer

        ' The selection index is taken before Clear so it can be reapplied after reloading. With
        ' nothing selected it stays 0, so a non-empty reloaded list gets its first row selected.
        intOldSelectIndex = 0
        If ListView1.SelectedItems.Count > 0 Then
            intOldSelectIndex = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()

        Dim objItem As ListViewItem
        Dim intCount As Integer
        Dim intRow As Integer
        Dim strData As String

        ' The all-entries choice '<所有>' becomes an empty string, which skips the Custom_Type
        ' condition below.
        strData = Trim(ComboBox1.Text)
        If strData = "<所有>" Then strData = ""
        sqlstr = "SELECT Order_No,MadeTime,Custom_Name,Custom_Type,Book_Type,CheckInTime,CheckOutTime,CheckDays,WillTime,BookCount,Book_LinkMan,Book_LinkTel,SelRoomState,Vip_SubNo,Custom_No,Custom_Company,Remarks"
        sqlstr = sqlstr & " FROM TR_Order_Inform WHERE Order_State=0 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If strData.Length > 0 Then
            ' Doubling single quotes keeps a value with an apostrophe as one SQL literal: ab'c is
            ' sent as 'ab''c' instead of ending the string early.
            sqlstr = sqlstr & " AND Custom_Type='" & Replace(strData, "'", "''") & "'"
        End If

        strData = Trim(TextBox1.Text)
        If strData.Length > 0 Then
            Dim strSearchType As String
            Dim strSearchText As String

            ' The quoted search text is built once and reused by every branch. Order, member and
            ' agreement numbers use exact equality, while names, phone, company and remarks use
            ' LIKE with % on both sides, so the text may appear anywhere in those fields.
            strSearchText = Replace(strData, "'", "''")
            strSearchType = Trim(ComboBox2.Text)
            ' With '<所有>' the eight field tests are ORed inside one parenthesised group, so a row
            ' matching any one of them passes while the state, chain and customer-type conditions
            ' still apply to all rows.
            If strSearchType = "<所有>" Then
                sqlstr = sqlstr & " AND(Order_No='" & strSearchText & "' OR Custom_Name LIKE '%" & strSearchText & "%' OR Book_LinkMan LIKE '%" & strSearchText & "%'"
                sqlstr = sqlstr & " OR Book_LinkTel LIKE '%" & strSearchText & "%' OR Vip_SubNo='" & strSearchText & "' OR Custom_No='" & strSearchText & "'"
                sqlstr = sqlstr & " OR Custom_Company LIKE '%" & strSearchText & "%' OR Remarks LIKE '%" & strSearchText & "%')"
            ElseIf strSearchType = "单号" Then
                sqlstr = sqlstr & " AND(Order_No='" & strSearchText & "')"
            ElseIf strSearchType = "房号" Then
            ElseIf strSearchType = "名称" Then
                sqlstr = sqlstr & " AND(Custom_Name LIKE '%" & strSearchText & "%')"
            ElseIf strSearchType = "会员号" Then
                sqlstr = sqlstr & " AND(Vip_SubNo='" & strSearchText & "')"
            ElseIf strSearchType = "协议号" Then
                sqlstr = sqlstr & " AND(Custom_No='" & strSearchText & "')"
            ElseIf strSearchType = "证件号" Then
            ElseIf strSearchType = "联系电话" Then
                sqlstr = sqlstr & " AND(Book_LinkTel LIKE '%" & strSearchText & "%')"
            ElseIf strSearchType = "公司名称" Then
                sqlstr = sqlstr & " AND(Custom_Company LIKE '%" & strSearchText & "%')"
            ElseIf strSearchType = "详细地址" Then
            ElseIf strSearchType = "省市地区" Then
            ElseIf strSearchType = "备注说明" Then
                sqlstr = sqlstr & " AND(Remarks LIKE '%" & strSearchText & "%')"
            End If
        End If
        ' Ordering by order number gives the same row order on every refresh, which lets the index
        ' restored at the end land on the same position in the sorted list.
        sqlstr = sqlstr & " Order By Order_No ASC"

        ' GetDateSet fills the form-level mds. A Nothing result or a dataset without tables skips
        ' the loop and leaves the list empty.
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then

                    ' Rows.Count becomes the last index for the For loop; with 3 rows intRow runs
                    ' 0, 1, 2.
                    intCount = intCount - 1

                    For intRow = 0 To intCount
                        objItem = New ListViewItem

                        ' Each column follows the same pattern: a DBNull value adds a single
                        ' space, so every row keeps the same number of subitems and later columns
                        ' stay under their headers.
                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Order_No")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(intRow).Item("Order_No"))
                        Else
                            objItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("MadeTime")) Then
                            dteData = mds.Tables(0).Rows(intRow).Item("MadeTime")
                            ' Mid from position 3 drops the two century digits, so the
                            ' 16-character yyyy-MM-dd HH:mm text becomes the 14-character yy-MM-dd
                            ' HH:mm text shown in the cell.
                            objItem.SubItems.Add(Mid(dteData.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Custom_Name")) Then
                            strData = Trim(mds.Tables(0).Rows(intRow).Item("Custom_Name"))
                            ' Names and contact details pass through
                            ' main_ParamList.CreateGuestInformPSW before display, with mode 0 for
                            ' the customer and contact names and mode 2 for the phone number.
                            strData = main_ParamList.CreateGuestInformPSW(0, strData)
                            objItem.SubItems.Add(strData)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Custom_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Custom_Type")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Book_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Book_Type")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("CheckInTime")) Then
                            dteData = mds.Tables(0).Rows(intRow).Item("CheckInTime")
                            objItem.SubItems.Add(Mid(dteData.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("CheckOutTime")) Then
                            dteData = mds.Tables(0).Rows(intRow).Item("CheckOutTime")
                            objItem.SubItems.Add(Mid(dteData.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("CheckDays")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("CheckDays").ToString))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("WillTime")) Then
                            dteData = mds.Tables(0).Rows(intRow).Item("WillTime")
                            ' Only hour and minute of WillTime are shown, without any date part.
                            objItem.SubItems.Add(dteData.ToString("HH:mm"))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("BookCount")) Then
                            ' The count is kept in intBookCount as well as displayed, because the
                            ' colouring rule at the end of the row depends on it.
                            intBookCount = mds.Tables(0).Rows(intRow).Item("BookCount")
                            objItem.SubItems.Add(Trim(intBookCount.ToString))
                        Else
                            ' The reset matters because intBookCount is reused across rows.
                            ' Without it, a null count would inherit the previous row's value and
                            ' pick the wrong colour.
                            intBookCount = 0
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Book_LinkMan")) Then
                            strData = Trim(mds.Tables(0).Rows(intRow).Item("Book_LinkMan"))
                            strData = main_ParamList.CreateGuestInformPSW(0, strData)
                            objItem.SubItems.Add(strData)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Book_LinkTel")) Then
                            strData = Trim(mds.Tables(0).Rows(intRow).Item("Book_LinkTel"))
                            strData = main_ParamList.CreateGuestInformPSW(2, strData)
                            objItem.SubItems.Add(strData)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' strData now carries the room-state text to the colouring step at the end
                        ' of the row. The columns added after this write their text directly and
                        ' leave strData alone, which keeps that value intact. SelRoomState values
                        ' other than 0, 1 or 2 leave a single space.
                        strData = " "
                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("SelRoomState")) Then
                            Select Case mds.Tables(0).Rows(intRow).Item("SelRoomState")
                                Case 0
                                    strData = "未选房"
                                Case 1
                                    strData = "已选房"
                                    objItem.BackColor = Color.Linen
                                    objItem.UseItemStyleForSubItems = True
                                Case 2
                                    strData = "已离店"
                            End Select
                        End If
                        objItem.SubItems.Add(strData)

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Vip_SubNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Vip_SubNo")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Custom_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Custom_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Custom_Company")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Custom_Company")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Remarks")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Remarks")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' Colour precedence works as follows. A zero or missing BookCount paints
                        ' the whole row SeaShell. Otherwise an unselected-room state paints it
                        ' Cyan. Otherwise the row takes the list's background and only the
                        ' BookCount cell is highlighted. For example, BookCount 2 with
                        ' SelRoomState 1 gives a plain row with a Linen count cell.
                        If intBookCount = 0 Then
                            objItem.BackColor = Color.SeaShell
                            objItem.UseItemStyleForSubItems = True
                        Else
                            If strData = "未选房" Then
                                objItem.BackColor = Color.Cyan
                                objItem.UseItemStyleForSubItems = True
                            Else
                                objItem.BackColor = ListView1.BackColor
                                ' Subitem 9 is the BookCount cell: subitem 0 is the item text
                                ' (Order_No), and eight columns are added before the count in
                                ' fixed order. Adding or removing a column ahead of it shifts this
                                ' index. UseItemStyleForSubItems must be False for the per-cell
                                ' colour to show.
                                objItem.SubItems(9).BackColor = Color.Linen
                                objItem.UseItemStyleForSubItems = False
                            End If
                        End If

                        ListView1.Items.Add(objItem)
                    Next
                End If
            End If
            ' Clearing empties the shared dataset once the items are built, so its rows are not
            ' held until the next query.
            mds.Clear()
        End If

        ' If the reloaded list is shorter than the old index, nothing is selected. For example,
        ' old index 5 with 3 new rows leaves no selection.
        If ListView1.Items.Count > intOldSelectIndex Then
            ListView1.Items(intOldSelectIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' The refreshed flag is set only on the success path; an error that jumps to L1 leaves
        ' slot 0 as it was.
        m_blnHaveRef(0) = True
        Exit Sub
L1:
        UcWaiterFor1.CloseWaitFor()
        ' Err is cleared after the message so the handled error does not remain in Err once the
        ' Sub returns.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub


    ''' <summary>
    ''' Rebuilds ListView2 with the in-house orders (Order_State=1) for the current chain. It uses the
    ''' same filter and search rules as the booking list, but with a different column set and
    ''' colouring.
    ''' </summary>
    Private Sub RefreshOrderInformB()
        ' Errors go to L1, which closes the overlay and shows the error. The list can be left
        ' partly filled.
        On Error GoTo L1
        ' The overlay is closed both at the normal end and in L1, as in the booking refresh.
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        Dim dteData As DateTime
        Dim intOldSelectIndex As Integer

        ' As in the booking list, the old index defaults to 0, so with no prior selection the
        ' first reloaded row becomes selected.
        intOldSelectIndex = 0
        If ListView2.SelectedItems.Count > 0 Then
            intOldSelectIndex = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()

        Dim objItem As ListViewItem
        Dim intCount As Integer
        Dim intRow As Integer
        Dim strData As String

        strData = Trim(ComboBox1.Text)
        If strData = "<所有>" Then strData = ""
        ' This column set drops Book_Type, CheckDays, WillTime, BookCount and SelRoomState and
        ' adds TempFlag, so ListView2's subitem layout differs from ListView1's.
        sqlstr = "SELECT Order_No,MadeTime,Custom_Name,Custom_Type,CheckInTime,CheckOutTime,Book_LinkMan,Book_LinkTel,TempFlag,Vip_SubNo,Custom_No,Custom_Company,Remarks"
        ' Order_State=1 is what separates this list from the booking list. Both are limited to
        ' the current chain.
        sqlstr = sqlstr & " FROM TR_Order_Inform WHERE Order_State=1 AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' The customer-type and search conditions repeat the booking list's line for line, so a
        ' change to one filter has to be made in both methods for the two lists to filter alike.
        If strData.Length > 0 Then
            sqlstr = sqlstr & " AND Custom_Type='" & Replace(strData, "'", "''") & "'"
        End If

        strData = Trim(TextBox1.Text)
        If strData.Length > 0 Then
            Dim strSearchType As String
            Dim strSearchText As String

            strSearchText = Replace(strData, "'", "''")
            strSearchType = Trim(ComboBox2.Text)
            If strSearchType = "<所有>" Then
                sqlstr = sqlstr & " AND(Order_No='" & strSearchText & "' OR Custom_Name LIKE '%" & strSearchText & "%' OR Book_LinkMan LIKE '%" & strSearchText & "%'"
                sqlstr = sqlstr & " OR Book_LinkTel LIKE '%" & strSearchText & "%' OR Vip_SubNo='" & strSearchText & "' OR Custom_No='" & strSearchText & "'"
                sqlstr = sqlstr & " OR Custom_Company LIKE '%" & strSearchText & "%' OR Remarks LIKE '%" & strSearchText & "%')"
            ElseIf strSearchType = "单号" Then
                sqlstr = sqlstr & " AND(Order_No='" & strSearchText & "')"
            ElseIf strSearchType = "房号" Then
            ElseIf strSearchType = "名称" Then
                sqlstr = sqlstr & " AND(Custom_Name LIKE '%" & strSearchText & "%')"
            ElseIf strSearchType = "会员号" Then
                sqlstr = sqlstr & " AND(Vip_SubNo='" & strSearchText & "')"
            ElseIf strSearchType = "协议号" Then
                sqlstr = sqlstr & " AND(Custom_No='" & strSearchText & "')"
            ElseIf strSearchType = "证件号" Then
            ElseIf strSearchType = "联系电话" Then
                sqlstr = sqlstr & " AND(Book_LinkTel LIKE '%" & strSearchText & "%')"
            ElseIf strSearchType = "公司名称" Then
                sqlstr = sqlstr & " AND(Custom_Company LIKE '%" & strSearchText & "%')"
            ElseIf strSearchType = "详细地址" Then
            ElseIf strSearchType = "省市地区" Then
            ElseIf strSearchType = "备注说明" Then
                sqlstr = sqlstr & " AND(Remarks LIKE '%" & strSearchText & "%')"
            End If
        End If
        sqlstr = sqlstr & " Order By Order_No ASC"

        ' GetDateSet replaces mds. A Nothing result or an empty table set leaves ListView2 empty
        ' after the Clear above.
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then

                    ' Rows.Count is turned into the last row index, so the loop visits rows 0
                    ' through Count-1.
                    intCount = intCount - 1

                    For intRow = 0 To intCount
                        objItem = New ListViewItem

                        ' DBNull columns again get a single space, so the subitem count per row
                        ' stays fixed and each value stays under its header.
                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Order_No")) Then
                            objItem.Text = Trim(mds.Tables(0).Rows(intRow).Item("Order_No"))
                        Else
                            objItem.Text = " "
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("MadeTime")) Then
                            dteData = mds.Tables(0).Rows(intRow).Item("MadeTime")
                            ' The same Mid(…, 3) trimming as in the booking list removes the
                            ' century digits from the made, check-in and check-out times.
                            objItem.SubItems.Add(Mid(dteData.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Custom_Name")) Then
                            strData = Trim(mds.Tables(0).Rows(intRow).Item("Custom_Name"))
                            ' The same CreateGuestInformPSW modes apply here: 0 for the customer
                            ' and contact names, 2 for the phone.
                            strData = main_ParamList.CreateGuestInformPSW(0, strData)
                            objItem.SubItems.Add(strData)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Custom_Type")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Custom_Type")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("CheckInTime")) Then
                            dteData = mds.Tables(0).Rows(intRow).Item("CheckInTime")
                            objItem.SubItems.Add(Mid(dteData.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("CheckOutTime")) Then
                            dteData = mds.Tables(0).Rows(intRow).Item("CheckOutTime")
                            objItem.SubItems.Add(Mid(dteData.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Book_LinkMan")) Then
                            strData = Trim(mds.Tables(0).Rows(intRow).Item("Book_LinkMan"))
                            strData = main_ParamList.CreateGuestInformPSW(0, strData)
                            objItem.SubItems.Add(strData)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Book_LinkTel")) Then
                            strData = Trim(mds.Tables(0).Rows(intRow).Item("Book_LinkTel"))
                            strData = main_ParamList.CreateGuestInformPSW(2, strData)
                            objItem.SubItems.Add(strData)
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' strData is reset to a space and becomes the label only when TempFlag is
                        ' present and greater than 0; a null, zero or negative flag leaves the
                        ' space. The value survives to the colouring check because the later
                        ' columns add their text directly.
                        strData = " "
                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("TempFlag")) Then
                            If mds.Tables(0).Rows(intRow).Item("TempFlag") > 0 Then
                                strData = "临时账"
                            End If
                        End If
                        objItem.SubItems.Add(strData)

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Vip_SubNo")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Vip_SubNo")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Custom_No")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Custom_No")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Custom_Company")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Custom_Company")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(intRow).Item("Remarks")) Then
                            objItem.SubItems.Add(Trim(mds.Tables(0).Rows(intRow).Item("Remarks")))
                        Else
                            objItem.SubItems.Add(" ")
                        End If

                        ' Only rows with that label are coloured Cyan; all other rows keep the
                        ' default item style.
                        If strData = "临时账" Then
                            objItem.BackColor = Color.Cyan
                            objItem.UseItemStyleForSubItems = True
                        End If

                        ListView2.Items.Add(objItem)
                    Next
                End If
            End If
            ' The shared dataset is emptied after the items are built, as in the booking refresh.
            mds.Clear()
        End If

        ' The earlier selection index is reapplied only when the reloaded list still has that many
        ' rows; otherwise no row is selected.
        If ListView2.Items.Count > intOldSelectIndex Then
            ListView2.Items(intOldSelectIndex).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' Slot 1 marks the in-house list as refreshed. It is set only when no error reached L1.
        m_blnHaveRef(1) = True
        Exit Sub
L1:
        UcWaiterFor1.CloseWaitFor()
        ' Err.Description is shown in an exclamation box and Err is cleared, so the handled error
        ' does not remain after the Sub returns.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

End Class
