' Fills the current-bookings list view with pending orders (Order_State 0) of the current chain,
' filtered by the form's combo boxes, check boxes, date pickers and search text. RefreshOrderAll
' first runs a per-order payment-sum query into m_Val, then runs a detail query. It turns each
' returned row into a ListViewItem with one subitem per column, fetches each order's balance
' through GetOrderDispotValue, and colors the row by its booked count and room-selection state.
' The same filters are written out once for each query. After a successful run the earlier
' selection is restored by index, and m_blnHaveRef(0) is set.
Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Shows the order count after each refresh, as the text "单据数: " followed by the number of list
    ''' items.
    ''' </summary>
    Friend WithEvents LabelBC1 As System.Windows.Forms.Label
    ''' <summary>
    ''' When checked, both queries keep only orders whose CheckInTime is later than today's date
    ''' string held in strTime.
    ''' </summary>
    Friend WithEvents CheckBox2 As DevComponents.DotNetBar.Controls.CheckBoxX

    ''' <summary>
    ''' Holds the per-order payment sums from the first query; each refresh clears the old contents,
    ''' then replaces the dataset with the new result.
    ''' </summary>
    Private m_Val As DataSet
    ''' <summary>
    ''' Declared with upper bound 5, so it holds six flags, indexes 0 to 5; RefreshOrderAll sets
    ''' only index 0.
    ''' </summary>
    Private m_blnHaveRef(5) As Boolean    '已经刷新过数据

#Region "   单据列表相关工作过程"
    '刷新单据
    Private Sub RefreshOrderAll()
        ' Any runtime error from here on jumps to L0, so a failed query or conversion ends the
        ' refresh with a message, keeping whatever rows were already added.
        On Error GoTo L0

        ' strT and strTime are reused: strT first holds the escaped search text and later each
        ' order's balance string, while strTime first holds today's date for the arrival filter
        ' and later each row's room-selection text.
        Dim strT, strTime, strSQL As String
        Dim dTime As Date
        Dim intStar As Integer
        Dim mItem As ListViewItem
        Dim mCount As Integer
        Dim mS, mIndex As Integer
        Dim strCustom_Type As String

        Dim dtimeNow As Date = Now
        ' Date-only text in yyyy-MM-dd form, compared with CheckInTime in both queries when
        ' CheckBox2 is checked.
        strTime = dtimeNow.ToString("yyyy-MM-dd")

        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' The selection is remembered by position, not by order number, so after the rebuild the
        ' same index is reselected even if a different order now sits there.
        intStar = 0
        If ListView1.SelectedItems.Count > 0 Then   '若有单子被选中,则记录被选单据的索引号
            intStar = ListView1.SelectedItems(0).Index
        End If

        ListView1.Items.Clear()

        ' The "<所有>" entry means no filter. Single quotes are doubled so the text can sit inside
        ' an SQL string literal, e.g. a'b becomes a''b.
        strCustom_Type = Trim(ComboBox1.Text)
        If strCustom_Type = "<所有>" Then strCustom_Type = ""
        strCustom_Type = strCustom_Type.Replace("'", "''")

        '--------------刷新预订的单子-------------------------------
        If Not m_Val Is Nothing Then
            m_Val.Clear()
        End If

        If Trim(ComboBox3.Text) = "<所有>" Then
            sqlstr = "SELECT a.Order_No,SUM(b.PayFor_Value)AS SumPayFor FROM TR_Order_Inform a,TR_Consume_List b" _
                     & " WHERE b.Order_No=a.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        Else
            ' A room-type filter checks TR_Book_RoomType, so only orders with a booked row of that
            ' type qualify.
            sqlstr = "SELECT a.Order_No,SUM(b.PayFor_Value)AS SumPayFor FROM TR_Order_Inform a,TR_Consume_List b" _
                     & " WHERE b.Order_No=a.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
            ' EXISTS is used instead of a join so that each consumption row is counted once; a
            ' join would repeat it for every matching booked row and inflate SumPayFor.
            sqlstr = sqlstr & " AND EXISTS (SELECT 1 FROM TR_Book_RoomType c WHERE c.Order_No=a.Order_No AND c.Room_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "')"
        End If
        ' Only pending orders are summed, and consumption rows with a zero amount are left out of
        ' the sum.
        sqlstr = sqlstr & "AND a.Order_State=0 AND b.PayFor_Value<>0"
        If strCustom_Type.Length > 0 Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & strCustom_Type & "'"
        End If
        If CheckBox1.Checked = True Then
            ' The start date is cut to the day, so the range begins at that day's start, while the
            ' end value keeps its time of day.
            sqlstr = String.Concat(sqlstr, " AND a.MadeTime>='", DateTimeA1.Value.ToString("yyyy-MM-dd"), "' AND a.MadeTime<='", DateTimeA2.Value.ToString("yyyy-MM-dd HH:mm:ss"), "'")
        End If
        If CheckBox2.Checked = True Then
            sqlstr = sqlstr & " AND a.CheckInTime>'" & strTime & "'"
        End If
        '根据条件筛选记录
        strT = Trim(TextBox1.Text)
        strT = strT.Replace("'", "''")
        If strT.Length > 0 Then
            strSQL = Trim(ComboBox2.Text)
            If strSQL = "<所有>" Then
                ' Order_No has only a leading wildcard, so it matches order numbers that end with
                ' the text, while the other text columns match it anywhere. Member and agreement
                ' numbers need an exact match. For example, "123" matches order A0123 and any name
                ' containing 123.
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strT & "' OR a.Custom_Name LIKE '%" & strT & "%' OR a.Book_LinkMan LIKE '%" & strT & "%'"
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & strT & "%' OR a.Vip_SubNo='" & strT & "' OR a.Custom_No='" & strT & "'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & strT & "%' OR a.Remarks LIKE '%" & strT & "%')"
            ElseIf strSQL = "单号" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strT & "')"
            ElseIf strSQL = "名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & strT & "%' OR a.Book_LinkMan LIKE '%" & strT & "%')"
            ElseIf strSQL = "会员号" Then
                sqlstr = sqlstr & " AND (a.Vip_SubNo='" & strT & "')"
            ElseIf strSQL = "协议号" Then
                sqlstr = sqlstr & " AND (a.Custom_No='" & strT & "')"
            ElseIf strSQL = "联系人" Then
                sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & strT & "%')"
            ElseIf strSQL = "联系电话" Then
                sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" & strT & "%')"
            ElseIf strSQL = "公司名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & strT & "%')"
            ElseIf strSQL = "备注说明" Then
                sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & strT & "%')"
            End If
        End If
        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Replace(Trim(ComboBox4.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Replace(Trim(ComboBox5.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Replace(Trim(ComboBox7.Text), "'", "''") & "'"
        End If
        ' Grouping by order number gives one SumPayFor row per order.
        sqlstr = sqlstr & " GROUP BY a.Order_No Order By a.Order_No ASC"
        m_Val = GetDateSet(sqlstr, True, False)

        '------------查询“预订中”的单--------------------
        strCustom_Type = Trim(ComboBox1.Text)
        If strCustom_Type = "<所有>" Then strCustom_Type = ""
        strCustom_Type = strCustom_Type.Replace("'", "''")
        ' This column list is repeated in the GROUP BY added for the room-type filter, so a column
        ' added here must be added there too.
        sqlstr = "SELECT a.Order_No,a.MadeTime,a.Custom_Name,a.Custom_Type,a.Book_Type,a.CheckInTime,a.CheckOutTime,a.CheckDays,a.WillTime,a.BookCount,a.Book_LinkMan,a.Book_LinkTel,a.SelRoomState,a.Vip_SubNo,a.Custom_No,a.Custom_Company,a.Remarks,a.SelRoomCount,a.SalerName"
        If Trim(ComboBox3.Text) = "<所有>" Then
            If strCustom_Type.Length > 0 Then
                sqlstr = sqlstr & " FROM TR_Order_Inform a WHERE a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0 AND a.Custom_Type='" & strCustom_Type & "'"
            Else
                sqlstr = sqlstr & " FROM TR_Order_Inform a WHERE a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0"
            End If
        Else
            If strCustom_Type.Length > 0 Then
                ' With a room-type filter, the order table is joined to its booked room types,
                ' which yields one row per matching booked row.
                sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Book_RoomType b WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0 AND a.Custom_Type='" & strCustom_Type & "'"
            Else
                sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Book_RoomType b WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0"
            End If
            sqlstr = sqlstr & " AND b.Room_Type='" & Replace(Trim(ComboBox3.Text), "'", "''") & "'"
        End If
        If CheckBox1.Checked = True Then
            sqlstr = String.Concat(sqlstr, " AND a.MadeTime>='", DateTimeA1.Value.ToString("yyyy-MM-dd"), "' AND a.MadeTime<='", DateTimeA2.Value.ToString("yyyy-MM-dd HH:mm:ss"), "'")
        End If
        If CheckBox2.Checked = True Then
            sqlstr = sqlstr & " AND a.CheckInTime>'" & strTime & "'"
        End If
        '根据条件筛选记录
        strT = Trim(TextBox1.Text)
        strT = strT.Replace("'", "''")
        If strT.Length > 0 Then
            strSQL = Trim(ComboBox2.Text)
            If strSQL = "<所有>" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strT & "' OR a.Custom_Name LIKE '%" & strT & "%' OR a.Book_LinkMan LIKE '%" & strT & "%'"
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & strT & "%' OR a.Vip_SubNo='" & strT & "' OR a.Custom_No='" & strT & "'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & strT & "%' OR a.Remarks LIKE '%" & strT & "%')"
            ElseIf strSQL = "单号" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strT & "')"
            ElseIf strSQL = "名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & strT & "%' OR a.Book_LinkMan LIKE '%" & strT & "%')"
            ElseIf strSQL = "会员号" Then
                sqlstr = sqlstr & " AND (a.Vip_SubNo='" & strT & "')"
            ElseIf strSQL = "协议号" Then
                sqlstr = sqlstr & " AND (a.Custom_No='" & strT & "')"
            ElseIf strSQL = "联系人" Then
                sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & strT & "%')"
            ElseIf strSQL = "联系电话" Then
                sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" & strT & "%')"
            ElseIf strSQL = "公司名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & strT & "%')"
            ElseIf strSQL = "备注说明" Then
                sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & strT & "%')"
            End If
        End If
        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Replace(Trim(ComboBox4.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Replace(Trim(ComboBox5.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Replace(Trim(ComboBox7.Text), "'", "''") & "'"
        End If
        If Trim(ComboBox3.Text) <> "<所有>" Then
            ' Collapses the rows repeated by the room-type join, so an order with several booked
            ' rows of the chosen type appears once in the list.
            sqlstr = sqlstr & " GROUP BY a.Order_No,a.MadeTime,a.Custom_Name,a.Custom_Type,a.Book_Type,a.CheckInTime,a.CheckOutTime,a.CheckDays,a.WillTime,a.BookCount,a.Book_LinkMan,a.Book_LinkTel,a.SelRoomState,a.Vip_SubNo,a.Custom_No,a.Custom_Company,a.Remarks,a.SelRoomCount,a.SalerName"
        End If
        ' Sorts by arrival date or customer type when chosen; any other text falls back to sorting
        ' by order number.
        Dim mst As String = Trim(ComboBox6.Text)
        If mst = "抵店日期" Then
            sqlstr = sqlstr & " Order By a.CheckInTime ASC"
        ElseIf mst = "客源类型" Then
            sqlstr = sqlstr & " Order By a.Custom_Type ASC"
        Else
            sqlstr = sqlstr & " Order By a.Order_No ASC"
        End If
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                mCount = mds.Tables(0).Rows.Count
                If mCount > 0 Then
                    mCount = mCount - 1
                    ' mCount has been turned into the last row index, so the loop covers rows 0 to
                    ' Rows.Count - 1.
                    For mIndex = 0 To mCount
                        mItem = New ListViewItem
                        '单号
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Order_No")) = False Then
                            mItem.Text = Trim(mds.Tables(0).Rows(mIndex).Item("Order_No"))
                        Else
                            ' A null order number becomes a single space, and that space is also
                            ' what GetOrderDispotValue receives next.
                            mItem.Text = " "
                        End If
                        '余款
                        strT = GetOrderDispotValue(mItem.Text)
                        '单据制作时间
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("MadeTime")) = False Then
                            dTime = CDate(mds.Tables(0).Rows(mIndex).Item("MadeTime"))
                            ' Mid from position 3 drops the first two year digits, so the
                            ' 16-character stamp is shown as 14 characters with a two-digit year.
                            mItem.SubItems.Add(Mid(dTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '客人称呼
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Custom_Name")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("Custom_Name")))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '客源类型
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Custom_Type")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("Custom_Type")))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '预订类型
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Book_Type")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("Book_Type")))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '预计抵店时间
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("CheckInTime")) = False Then
                            dTime = CDate(mds.Tables(0).Rows(mIndex).Item("CheckInTime"))
                            mItem.SubItems.Add(Mid(dTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '预计离店时间
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("CheckOutTime")) = False Then
                            dTime = CDate(mds.Tables(0).Rows(mIndex).Item("CheckOutTime"))
                            mItem.SubItems.Add(Mid(dTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '入住天数
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("CheckDays")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("CheckDays").ToString))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '保留时间
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("WillTime")) = False Then
                            dTime = CDate(mds.Tables(0).Rows(mIndex).Item("WillTime"))
                            ' Only the hour and minute of the hold time are shown.
                            mItem.SubItems.Add(dTime.ToString("HH:mm"))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '预订间数
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("BookCount")) = False Then
                            ' mS keeps the booked count for the row coloring below. A null count
                            ' sets it to 0, so that order is painted as a stopped booking.
                            mS = CInt(mds.Tables(0).Rows(mIndex).Item("BookCount"))
                            mItem.SubItems.Add(Trim(mS.ToString))
                        Else
                            mS = 0
                            mItem.SubItems.Add(" ")
                        End If
                        '选房状态
                        strTime = " "
                        ' Any state value other than 0, 1 or 2 leaves the single-space text.
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("SelRoomState")) = False Then
                            Select Case mds.Tables(0).Rows(mIndex).Item("SelRoomState")
                                Case 0
                                    strTime = "未选房"
                                Case 1
                                    strTime = "已选房"
                                    mItem.BackColor = Color.Linen
                                    mItem.UseItemStyleForSubItems = True
                                Case 2
                                    strTime = "已离店"
                            End Select
                        End If
                        mItem.SubItems.Add(strTime)
                        '已分配房间数
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("SelRoomCount")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("SelRoomCount").ToString))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '联系人
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Book_LinkMan")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("Book_LinkMan")))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '联系人电话
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Book_LinkTel")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("Book_LinkTel")))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '余款
                        If CDbl(strT) = 0 Then
                            mItem.SubItems.Add(" ")
                        Else
                            mItem.SubItems.Add(Trim(strT.ToString))
                        End If
                        '会员号(短)
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Vip_SubNo")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("Vip_SubNo")))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '协议编号
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Custom_No")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("Custom_No")))    '协议编号
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '客户销售员
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("SalerName")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("SalerName")))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '公司名称
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Custom_Company")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("Custom_Company")))
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '备注说明
                        If IsDBNull(mds.Tables(0).Rows(mIndex).Item("Remarks")) = False Then
                            mItem.SubItems.Add(Trim(mds.Tables(0).Rows(mIndex).Item("Remarks")))    '备注说明
                        Else
                            mItem.SubItems.Add(" ")
                        End If
                        '终止预订的单为土色
                        If mS = 0 Then
                            ' A zero booked count overrides the room-selection state, so the whole
                            ' row is SeaShell.
                            mItem.BackColor = Color.SeaShell
                            mItem.UseItemStyleForSubItems = True
                        Else
                            If strTime = "未选房" Then
                                ' State 0 paints the whole row Cyan.
                                mItem.BackColor = Color.Cyan
                                mItem.UseItemStyleForSubItems = True
                            Else
                                ' Otherwise the row keeps the list's own color and only the three
                                ' counted cells turn Linen. This needs UseItemStyleForSubItems
                                ' False, and it replaces the full-row Linen set earlier for state
                                ' 1.
                                mItem.BackColor = ListView1.BackColor
                                mItem.SubItems(9).BackColor = Color.Linen
                                mItem.SubItems(11).BackColor = Color.Linen
                                mItem.SubItems(14).BackColor = Color.Linen
                                mItem.UseItemStyleForSubItems = False
                            End If
                        End If
                        ListView1.Items.Add(mItem)
                    Next
                End If
            End If
            ' The dataset is emptied once its rows have been copied into list items.
            mds.Clear()
        End If
        ' Counts list items, so it reflects only the detail query, not the payment-sum query.
        LabelBC1.Text = "单据数: " & Trim(ListView1.Items.Count.ToString)

        ' If the list is now shorter, nothing is selected. For example, if index 5 was selected
        ' before and only 3 orders remain, no item is selected.
        If ListView1.Items.Count > intStar Then
            ListView1.Items(intStar).Selected = True
        End If

        ' The wait indicator is closed on both the success and the error path.
        UcWaiterFor1.CloseWaitFor()
        ' Set only on the success path.
        m_blnHaveRef(0) = True
        Return

L0:
        ' Error path: the error is shown in a message and the refreshed flag is left
        ' unchanged.
        UcWaiterFor1.CloseWaitFor()
        ' Shows the runtime error's description; Err.Clear then resets the error object before the
        ' method returns.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
        Return
    End Sub

#End Region

End Class
