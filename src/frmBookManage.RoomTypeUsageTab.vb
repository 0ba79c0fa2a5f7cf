' Fills a booking list with one row for each active order and booked room type whose stay overlaps
' a chosen time window, then appends a totals row. RefreshBookRoomTypeTJ builds two queries from
' the same filter controls. The first counts rooms already listed for each order and room type,
' and keeps them in the shared m_Val data set. The second reads the booked room types into mds,
' and each of its rows becomes a list row. Each row's listed-over-booked figure comes from
' GetHadSelRoomCount, called with the order-number-plus-room-type key that both queries produce,
' so m_Val is loaded before the rows are built. Afterwards the further summary routines run and
' the tab's refresh flag is set.
Imports HotelRoomT6.mdlPublic
Imports HotelRoomT6.mdlDataBase
Imports System.Data.SqlClient

Imports DevComponents.DotNetBar
Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "定义全局变量"

    ''' <summary>
    ''' Read after RefreshBookRoomTypeTJSumB returns, to decide whether RefreshBookRoomTypeTJB runs;
    ''' nothing in this routine assigns it.
    ''' </summary>
    Dim intSitedRoomCount As Integer
#End Region

    ''' <summary>
    ''' Start and end of the reporting window; both queries turn their values into text bounds for
    ''' the stay-overlap test.
    ''' </summary>
    Friend WithEvents DateTimeF1 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    Friend WithEvents DateTimeF2 As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ''' <summary>
    ''' Shows the number of booking rows, not counting the totals row.
    ''' </summary>
    Friend WithEvents LabelBC5 As System.Windows.Forms.Label

#Region "房类汇总统计"
    ''' <summary>
    ''' Rebuilds ListView6 from scratch on every call and keeps only the index of the previously
    ''' selected row. Any runtime error jumps to errHand, so a failure in either query or while
    ''' reading a row stops the fill at that point.
    ''' </summary>
    Private Sub RefreshBookRoomTypeTJ()
        On Error GoTo errHand
        Dim intListSel As Integer
        Dim dteWillTime As Date
        Dim curRoomPrice As Double
        Dim ListI As Integer
        Dim strRoomTypeX As String
        Dim intHadSel As Integer
        Dim intCount As Integer
        Dim lstItemX As ListViewItem
        Dim strCustomType As String
        Dim strOrderNoTime As String
        Dim strOrderNoTime1 As String
        Dim strOrderNoTime2 As String
        ' Running totals for the count column: element 0 sums the listed-room counts from
        ' GetHadSelRoomCount, and element 1 sums the booked Room_Count values.
        Dim intTJsz(1) As Integer
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)

        ' Index 0 is the default when nothing is selected; the index is reapplied after the refill
        ' only if the list still has that many rows.
        intListSel = 0
        If ListView6.SelectedItems.Count > 0 Then
            intListSel = ListView6.SelectedItems(0).Index
        End If
        ListView6.Items.Clear()

        ' strCustomType holds three inputs in turn: this customer-type filter, then the search
        ' text, then the sort choice. That is why it is read again from ComboBox1 before the
        ' second query.
        strCustomType = Trim(ComboBox1.Text)
        ' "<所有>" in any filter combo means no condition is added for that field.
        If strCustomType = "<所有>" Then strCustomType = ""

        ' Window bounds. With F1 at 14:00 and F2 at 12:30, the start is that day's 14:00, the end
        ' is "12:30:59" so the whole last minute counts, and the cutoff is 20:00 on F1's day.
        strOrderNoTime = DateTimeF1.Value.ToString("yyyy-MM-dd HH:mm")
        strOrderNoTime2 = DateTimeF2.Value.ToString("yyyy-MM-dd HH:mm") & ":59"
        strOrderNoTime1 = DateTimeF1.Value.ToString("yyyy-MM-dd") & " 20:00"

        ' The previous counts in the shared m_Val are emptied before the new count query replaces
        ' them.
        If Not m_Val Is Nothing Then m_Val.Clear()
        ' Counts TR_Order_Room_List rows for each order and room type. The key joins the order
        ' number and room type with no separator, matching the key the second query returns, so
        ' each list row can look up its count.
        sqlstr = "Select (a.Order_No+b.Room_Type)AS OrderNoRoomType,COUNT(b.ListNo)AS RoomCount"
        ' Only orders with Order_State 0 in the current chain are counted. Text from the filter
        ' combos has its single quotes doubled so it stays inside the SQL string literals.
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No And a.Order_State=0 AND a.Chain_No='" & Trim(mdlPublic.main_ParamList.m_strCurrentChainNo) & "'"
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Room_Type='" & Trim(ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If strCustomType.Length > 0 Then sqlstr = sqlstr & " AND a.Custom_Type='" & strCustomType.Replace("'", "''") & "'"
        ' Four OR'd cases decide overlap: the stay covers the whole window; it starts inside the
        ' window and lasts to its end or later; it began before the window and ends after 20:00 on
        ' the start day but before the window end; or it starts at or after the window start and
        ' ends before the window end. A stay that began earlier and ended at 18:00 on the start
        ' day matches none of them.
        sqlstr = sqlstr & " And ((a.CheckInTime<='" & strOrderNoTime & "' And a.CheckOutTime>='" & strOrderNoTime2 & "')"

        sqlstr = sqlstr & " Or (a.CheckInTime>='" & strOrderNoTime & "' And a.CheckInTime<='" & strOrderNoTime2 & "' And a.CheckOutTime>='" & strOrderNoTime2 & "')"
        sqlstr = sqlstr & " Or (a.CheckInTime<='" & strOrderNoTime & "' And a.CheckOutTime>'" & strOrderNoTime1 & "' And a.CheckOutTime<'" & strOrderNoTime2 & "')"
        sqlstr = sqlstr & " Or (a.CheckInTime>='" & strOrderNoTime & "' And a.CheckOutTime<'" & strOrderNoTime2 & "'))"

        ' Search text. Its quotes are doubled once here, so every branch below embeds it directly.
        strCustomType = Trim(TextBox1.Text).Replace("'", "''")
        If strCustomType.Length > 0 Then
            Dim strCustomType2 As String
            strCustomType2 = Trim(ComboBox2.Text)
            ' With "<所有>", the text is searched across all the listed fields. Order_No uses only a
            ' leading wildcard, so it matches numbers ending in the text, while Vip_SubNo and
            ' Custom_No need an exact match. A choice not listed here adds no search condition.
            If strCustomType2 = "<所有>" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strCustomType & "' OR a.Custom_Name LIKE '%" & strCustomType & "%' OR a.Book_LinkMan LIKE '%" & strCustomType & "%'"
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & strCustomType & "%' OR a.Vip_SubNo='" & strCustomType & "' OR a.Custom_No='" & strCustomType & "'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & strCustomType & "%' OR a.Remarks LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "单号" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strCustomType & "')"
            ElseIf strCustomType2 = "名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & strCustomType & "%' OR a.Book_LinkMan LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "会员号" Then
                sqlstr = sqlstr & " AND (a.Vip_SubNo='" & strCustomType & "')"
            ElseIf strCustomType2 = "协议号" Then
                sqlstr = sqlstr & " AND (a.Custom_No='" & strCustomType & "')"
            ElseIf strCustomType2 = "联系人" Then
                sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "联系电话" Then
                sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "公司名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "备注说明" Then
                sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & strCustomType & "%')"
            End If
        End If

        ' Booking type, customer source and salesperson filters, each skipped when its combo shows
        ' "<所有>".
        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Trim(ComboBox4.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Trim(ComboBox5.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Trim(ComboBox7.Text).Replace("'", "''") & "'"
        End If

        sqlstr = sqlstr & " GROUP BY a.Order_No,b.Room_Type ORDER BY OrderNoRoomType ASC"
        ' The result stays in the shared m_Val for the GetHadSelRoomCount lookups made while the
        ' rows are built.
        m_Val = GetDateSet(sqlstr, True, False)

        ' Reset because strCustomType now holds the search text from the first query.
        strCustomType = Trim(ComboBox1.Text)
        If strCustomType = "<所有>" Then strCustomType = ""

        ' Reads booked room types from TR_Book_RoomType under the same filters, giving one list
        ' row per order and booked room type together with the same OrderNoRoomType key.
        sqlstr = "SELECT a.Order_No,a.MadeTime,a.Custom_Name,a.Custom_Type,a.Book_Type,a.CheckInTime,a.CheckOutTime,a.CheckDays,a.WillTime,b.Room_Type,b.Room_Count,b.RoomPrice,a.Book_LinkMan,a.Book_LinkTel,a.Remarks,(a.Order_No+b.Room_Type)AS OrderNoRoomType,a.SalerName"
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Book_RoomType b WHERE a.Order_No=b.Order_No And a.Order_State=0 AND a.Chain_No='" & Trim(mdlPublic.main_ParamList.m_strCurrentChainNo) & "'"
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Room_Type='" & Trim(ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If strCustomType.Length > 0 Then sqlstr = sqlstr & " AND a.Custom_Type='" & strCustomType.Replace("'", "''") & "'"
        ' Same overlap test as the count query; the two must change together, or the counts and
        ' the rows would cover different sets of orders.
        sqlstr = sqlstr & " And ((a.CheckInTime<='" & strOrderNoTime & "' And a.CheckOutTime>='" & strOrderNoTime2 & "')"

        sqlstr = sqlstr & " Or (a.CheckInTime>='" & strOrderNoTime & "' And a.CheckInTime<='" & strOrderNoTime2 & "' And a.CheckOutTime>='" & strOrderNoTime2 & "')"
        sqlstr = sqlstr & " Or (a.CheckInTime<='" & strOrderNoTime & "' And a.CheckOutTime>'" & strOrderNoTime1 & "' And a.CheckOutTime<'" & strOrderNoTime2 & "')"
        sqlstr = sqlstr & " Or (a.CheckInTime>='" & strOrderNoTime & "' And a.CheckOutTime<'" & strOrderNoTime2 & "'))"

        strCustomType = Trim(TextBox1.Text).Replace("'", "''")
        If strCustomType.Length > 0 Then
            Dim strCustomType2 As String
            strCustomType2 = Trim(ComboBox2.Text)
            If strCustomType2 = "<所有>" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strCustomType & "' OR a.Custom_Name LIKE '%" & strCustomType & "%' OR a.Book_LinkMan LIKE '%" & strCustomType & "%'"
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & strCustomType & "%' OR a.Vip_SubNo='" & strCustomType & "' OR a.Custom_No='" & strCustomType & "'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & strCustomType & "%' OR a.Remarks LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "单号" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & strCustomType & "')"
            ElseIf strCustomType2 = "名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & strCustomType & "%' OR a.Book_LinkMan LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "会员号" Then
                sqlstr = sqlstr & " AND (a.Vip_SubNo='" & strCustomType & "')"
            ElseIf strCustomType2 = "协议号" Then
                sqlstr = sqlstr & " AND (a.Custom_No='" & strCustomType & "')"
            ElseIf strCustomType2 = "联系人" Then
                sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "联系电话" Then
                sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "公司名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & strCustomType & "%')"
            ElseIf strCustomType2 = "备注说明" Then
                sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & strCustomType & "%')"
            End If
        End If

        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Trim(ComboBox4.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Trim(ComboBox5.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Trim(ComboBox7.Text).Replace("'", "''") & "'"
        End If

        ' Sort choice: "抵店日期" sorts by CheckInTime, "客源类型" by Custom_Type, and anything else by
        ' Order_No.
        strCustomType = Trim(ComboBox6.Text)
        If strCustomType = "抵店日期" Then
            sqlstr = sqlstr & " Order By a.CheckInTime ASC"
        ElseIf strCustomType = "客源类型" Then
            sqlstr = sqlstr & " Order By a.Custom_Type ASC"
        Else
            sqlstr = sqlstr & " ORDER BY a.Order_No ASC"
        End If

        mds = GetDateSet(sqlstr, True, False)
        ' Totals start at zero on every refresh, including when the query returns nothing.
        intTJsz(0) = 0
        intTJsz(1) = 0
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCount = mds.Tables(0).Rows.Count
                If intCount > 0 Then
                    ' intCount becomes the last row index. The For bounds are evaluated once when
                    ' the loop starts, so reusing intCount for Room_Count inside the loop does not
                    ' change how many rows are read.
                    intCount = intCount - 1
                    For ListI = 0 To intCount
                        lstItemX = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("Order_No")) Then
                            lstItemX.Text = Trim(mds.Tables(0).Rows(ListI).Item("Order_No"))
                        Else
                            ' Null columns become a single space so every row keeps the same
                            ' column positions.
                            lstItemX.Text = " "
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("MadeTime")) Then
                            dteWillTime = mds.Tables(0).Rows(ListI).Item("MadeTime")
                            ' Mid from position 3 drops the first two characters of the four-digit
                            ' year, so times show as yy-MM-dd HH:mm.
                            lstItemX.SubItems.Add(Mid(dteWillTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("Custom_Name")) Then
                            lstItemX.SubItems.Add(Trim(mds.Tables(0).Rows(ListI).Item("Custom_Name")))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("Custom_Type")) Then
                            lstItemX.SubItems.Add(Trim(mds.Tables(0).Rows(ListI).Item("Custom_Type")))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("Book_Type")) Then
                            lstItemX.SubItems.Add(Trim(mds.Tables(0).Rows(ListI).Item("Book_Type")))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("CheckInTime")) Then
                            dteWillTime = mds.Tables(0).Rows(ListI).Item("CheckInTime")
                            lstItemX.SubItems.Add(Mid(dteWillTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("CheckOutTime")) Then
                            dteWillTime = mds.Tables(0).Rows(ListI).Item("CheckOutTime")
                            lstItemX.SubItems.Add(Mid(dteWillTime.ToString("yyyy-MM-dd HH:mm"), 3))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("CheckDays")) Then
                            lstItemX.SubItems.Add(Trim(mds.Tables(0).Rows(ListI).Item("CheckDays").ToString))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("WillTime")) Then
                            dteWillTime = mds.Tables(0).Rows(ListI).Item("WillTime")
                            ' Only the clock time of WillTime is shown.
                            lstItemX.SubItems.Add(dteWillTime.ToString("HH:mm"))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("Room_Type")) Then
                            lstItemX.SubItems.Add(Trim(mds.Tables(0).Rows(ListI).Item("Room_Type")))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("OrderNoRoomType")) Then
                            strRoomTypeX = Trim(mds.Tables(0).Rows(ListI).Item("OrderNoRoomType"))
                        Else
                            strRoomTypeX = ""
                        End If
                        ' An empty key gives 0 listed rooms without calling GetHadSelRoomCount.
                        If strRoomTypeX.Length > 0 Then
                            intHadSel = GetHadSelRoomCount(strRoomTypeX)
                        Else
                            intHadSel = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("Room_Count")) Then
                            ' A null Room_Count counts as 0 booked rooms.
                            intCount = mds.Tables(0).Rows(ListI).Item("Room_Count")
                        Else
                            intCount = 0
                        End If
                        ' The column shows listed/booked. For example, 2 listed of 3 booked shows
                        ' "2/3" and adds 2 and 3 to the totals. When both are below 1, the cell is
                        ' blank and the totals are left alone.
                        If intHadSel < 1 And intCount < 1 Then
                            lstItemX.SubItems.Add(" ")
                        Else
                            intTJsz(0) = intTJsz(0) + intHadSel
                            intTJsz(1) = intTJsz(1) + intCount
                            lstItemX.SubItems.Add(Trim(intHadSel.ToString) & "/" & Trim(intCount.ToString))
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("RoomPrice")) Then
                            curRoomPrice = mds.Tables(0).Rows(ListI).Item("RoomPrice")
                            lstItemX.SubItems.Add(Trim(curRoomPrice.ToString))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("Book_LinkMan")) Then
                            lstItemX.SubItems.Add(Trim(mds.Tables(0).Rows(ListI).Item("Book_LinkMan")))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("Book_LinkTel")) Then
                            lstItemX.SubItems.Add(Trim(mds.Tables(0).Rows(ListI).Item("Book_LinkTel")))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("Remarks")) Then
                            lstItemX.SubItems.Add(Trim(mds.Tables(0).Rows(ListI).Item("Remarks")))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(ListI).Item("SalerName")) Then
                            lstItemX.SubItems.Add(Trim(mds.Tables(0).Rows(ListI).Item("SalerName")))
                        Else
                            lstItemX.SubItems.Add(" ")
                        End If

                        ListView6.Items.Add(lstItemX)
                    Next
                End If
            End If
            ' mds is emptied once the rows are built; m_Val keeps its counts until the next
            ' refresh clears it.
            mds.Clear()
        End If

        ' Taken before the totals row is added, so it is the number of booking rows reported in
        ' LabelBC5.
        ListI = ListView6.Items.Count
        lstItemX = New ListViewItem
        lstItemX.Text = "合计:"
        ' The "NotAll" tag, and the "*" tag on subitem 2, set this row apart from booking rows;
        ' nothing in this routine reads them.
        lstItemX.Tag = "NotAll"
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        ' The total sits at subitem index 10, the same column as each row's listed/booked count.
        lstItemX.SubItems.Add(Trim(intTJsz(0).ToString) & "/" & Trim(intTJsz(1).ToString))
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems.Add(" ")
        lstItemX.SubItems(2).Tag = "*"
        ' With item style used for subitems, the Linen background covers every cell of the totals
        ' row.
        lstItemX.UseItemStyleForSubItems = True
        lstItemX.BackColor = System.Drawing.Color.Linen
        ListView6.Items.Add(lstItemX)

        If ListView6.Items.Count > 0 Then
            ' The summary routines run only after the list, including its totals row, is complete.
            RefreshBookRoomTypeTJSum()
        End If

        '已出租的单据数量
        RefreshBookRoomTypeTJSumB()

        '绘制已出租汇总统计
        If intSitedRoomCount > 0 Then
            RefreshBookRoomTypeTJB()
        End If

        LabelBC5.Text = "预订单据数: " & Trim(ListI.ToString)
        ' The same position is selected again, which may now be a different order or the totals
        ' row; if the list is now shorter, no row is selected.
        If ListView6.Items.Count > intListSel Then
            ListView6.Items(intListSel).Selected = True
        End If
        UcWaiterFor1.CloseWaitFor()
        ' Marks entry 5 of m_blnHaveRef as refreshed; the error path leaves it unset.
        m_blnHaveRef(5) = True
        Exit Sub
' Any failure ends up here. The wait indicator is closed and the error is shown in a
' message; the list may be left partly filled.
errHand:
        UcWaiterFor1.CloseWaitFor()
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
#End Region
End Class
