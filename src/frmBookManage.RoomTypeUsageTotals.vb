' Builds two room-type occupancy sections in ListView6 for the period between DateTimeF1 and
' DateTimeF2. The first comes from booked room-type lines on orders with Order_State 0. The second
' comes from listed rooms on orders with Order_State 1 and Room_BillState 2. Each method builds a
' SQL string in the form-level sqlstr from the same filter controls, runs it through GetDateSet
' into the shared mds, then appends a spacer row, a captioned header row, one row per room type
' and a total row. Neither method clears ListView6, so rows accumulate and the caller's call order
' decides which section comes first.
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports Microsoft.VisualBasic.Compatibility
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors.DateTimeAdv
Imports System.Data.SqlClient
Imports System.Math
Imports DevComponents.DotNetBar.Keyboard
Imports System.Runtime.CompilerServices

Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "定义全局变量"
#End Region

#Region "客房类型占用统计"
    ''' <summary>
    ''' Appends section I: rooms per room type held by bookings on orders with Order_State 0 whose
    ''' CheckInTime and CheckOutTime overlap the chosen period. Counts come from SUM(b.Room_Count),
    ''' so one booking line for 3 rooms adds 3 to its type. Any runtime error jumps to ErrHand and
    ''' is swallowed, and rows appended before the error stay in the list.
    ''' </summary>
    Private Sub RefreshBookRoomTypeTJSum()
        On Error GoTo ErrHand
        Dim aListViewItem As ListViewItem
        Dim i As Integer, n As Integer
        ' ComboBox1 holds the customer type. The <所有> entry means no restriction, so it becomes an
        ' empty string and the Length test further down skips the Custom_Type filter.
        Dim p_strCustomTypeSQL As String = Trim(ComboBox1.Text)
        If p_strCustomTypeSQL = "<所有>" Then p_strCustomTypeSQL = ""
        ' Joins order headers to their booked room-type lines and keeps only the current chain.
        ' Every later clause is appended with AND, so this base must come first and the GROUP BY
        ' must stay last.
        sqlstr = "SELECT b.Room_Type,SUM(b.Room_Count)AS SumRoomCount FROM TR_Order_Inform a,TR_Book_RoomType b" & _
                 " WHERE a.Order_No=b.Order_No AND a.Order_State=0 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        If Trim(ComboBox3.Text) <> "<所有>" Then
            ' Single quotes are doubled before combo text is embedded in a literal, so a value
            ' containing an apostrophe stays inside its quotes instead of ending the string early.
            sqlstr = sqlstr & " AND b.Room_Type='" & Trim(ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If p_strCustomTypeSQL.Length > 0 Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & p_strCustomTypeSQL.Replace("'", "''") & "'"
        End If
        Dim strCheckInTime As String, strCheckOutTime As String, strMsg As String
        Dim intBookCount As Integer = 0
        strCheckInTime = DateTimeF1.Value.ToString("yyyy-MM-dd HH:mm")
        ' The window end gets :59 appended so the bound covers the whole final minute. For
        ' example, a DateTimeF2 of 12:00 becomes 12:00:59.
        strCheckOutTime = DateTimeF2.Value.ToString("yyyy-MM-dd HH:mm") & ":59"
        ' strMsg is 20:00 on the start day. It is the lowest check-out allowed for stays that
        ' began before the window and end inside it, so such a stay checking out at 19:00 on the
        ' start day is not counted.
        strMsg = DateTimeF1.Value.ToString("yyyy-MM-dd") & " 20:00"
        ' Four OR'd cases follow, each comparing against these formatted strings. They match stays
        ' covering the whole window, stays starting inside it and running past its end, earlier
        ' stays ending inside it no sooner than strMsg, and stays starting at or after the window
        ' start that end before its end. With a window from 14:00 on day D to 12:00 on day D+1, a
        ' stay from 10:00 D to 11:00 D+1 meets the third case, and one from 15:00 D to 10:00 D+1
        ' meets the fourth.
        sqlstr = sqlstr & " And ((a.CheckInTime<='" & strCheckInTime & "' And a.CheckOutTime>='" & strCheckOutTime & "')"
        sqlstr = sqlstr & " Or (a.CheckInTime>='" & strCheckInTime & "' And a.CheckInTime<='" & strCheckOutTime & "' And a.CheckOutTime>='" & strCheckOutTime & "')"
        sqlstr = sqlstr & " Or (a.CheckInTime<='" & strCheckInTime & "' And a.CheckOutTime>='" & strMsg & "' And a.CheckOutTime<'" & strCheckOutTime & "')"
        sqlstr = sqlstr & " Or (a.CheckInTime>='" & strCheckInTime & "' And a.CheckOutTime<'" & strCheckOutTime & "'))"
        ' p_strCustomTypeSQL is reused for the search text from TextBox1. The text is
        ' quote-doubled here, so the keyword clauses below embed it without further escaping. An
        ' empty box adds no keyword filter at all.
        p_strCustomTypeSQL = Trim(TextBox1.Text).Replace("'", "''")
        If p_strCustomTypeSQL.Length > 0 Then
            Dim strKeyBook As String = Trim(ComboBox2.Text)
            ' ComboBox2 picks the column the text is matched against, and <所有> ORs all of them.
            ' Order_No has only a leading wildcard, so it matches order numbers ending with the
            ' text. Vip_SubNo and Custom_No need an exact match, and the other columns match the
            ' text anywhere.
            If strKeyBook = "<所有>" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & p_strCustomTypeSQL & "' OR a.Custom_Name LIKE '%" & p_strCustomTypeSQL & "%' OR a.Book_LinkMan LIKE '%" & p_strCustomTypeSQL & "%'"
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & p_strCustomTypeSQL & "%' OR a.Vip_SubNo='" & p_strCustomTypeSQL & "' OR a.Custom_No='" & p_strCustomTypeSQL & "'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & p_strCustomTypeSQL & "%' OR a.Remarks LIKE '%" & p_strCustomTypeSQL & "%')"
            Else
                ' A ComboBox2 value matching none of these cases appends nothing, so the search
                ' text is then ignored.
                Select Case strKeyBook
                    Case "单号"
                        sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & p_strCustomTypeSQL & "')"
                    Case "名称"
                        sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & p_strCustomTypeSQL & "%' OR a.Book_LinkMan LIKE '%" & p_strCustomTypeSQL & "%')"
                    Case "会员号"
                        sqlstr = sqlstr & " AND (a.Vip_SubNo='" & p_strCustomTypeSQL & "')"
                    Case "协议号"
                        sqlstr = sqlstr & " AND (a.Custom_No='" & p_strCustomTypeSQL & "')"
                    Case "联系人"
                        sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & p_strCustomTypeSQL & "%')"
                    Case "联系电话"
                        sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" & p_strCustomTypeSQL & "%')"
                    Case "公司名称"
                        sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & p_strCustomTypeSQL & "%')"
                    Case "备注说明"
                        sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & p_strCustomTypeSQL & "%')"
                End Select
            End If
        End If
        ' The book type, customer source and salesperson filters each apply only when their combo
        ' is not on <所有>.
        If Trim(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Trim(ComboBox4.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Trim(ComboBox5.Text).Replace("'", "''") & "'"
        End If
        If Trim(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Trim(ComboBox7.Text).Replace("'", "''") & "'"
        End If
        ' Grouping by Room_Type yields one result row per type, sorted by type name, and the list
        ' rows are drawn in that order.
        sqlstr = sqlstr & " GROUP BY b.Room_Type ORDER BY b.Room_Type ASC"
        ' The result lands in the shared mds. A Nothing result, or one with no tables or no rows,
        ' adds nothing to ListView6.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                n = mds.Tables(0).Rows.Count
                ' The whole section, header and total included, is drawn only when at least one
                ' room type comes back, so an empty result leaves no trace in the list.
                If n > 0 Then
                    ' This blank spacer row separates the section from rows already in the list.
                    ' Every row gets Text plus 16 subitems, so all rows have the same 17 cells,
                    ' and each row tags SubItems(2) with *.
                    aListViewItem = New ListViewItem
                    aListViewItem.Text = " "
                    ' The spacer and header rows carry the Tag NotAll, while the data and total
                    ' rows leave Tag unset.
                    aListViewItem.Tag = "NotAll"
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems(2).Tag = "*"
                    ListView6.Items.Add(aListViewItem)

                    aListViewItem = New ListViewItem
                    ' In the header row, the section caption sits in the first column, and
                    ' captions for the room-type and count columns sit in SubItems(1) and
                    ' SubItems(2).
                    aListViewItem.Text = "I.预订房占用"
                    aListViewItem.Tag = "NotAll"
                    aListViewItem.SubItems.Add("客房类型")
                    aListViewItem.SubItems.Add("占用房数")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems(2).Tag = "*"
                    ' UseItemStyleForSubItems must be off, or the per-subitem BackColor settings
                    ' below would not take effect.
                    aListViewItem.UseItemStyleForSubItems = False
                    aListViewItem.BackColor = Color.Linen
                    aListViewItem.SubItems(1).BackColor = Color.Linen
                    aListViewItem.SubItems(2).BackColor = Color.Linen
                    ListView6.Items.Add(aListViewItem)

                    ' intBookCount restarts at zero for this section. n is turned from a row count
                    ' into the last row index for the loop.
                    intBookCount = 0
                    n = n - 1
                    For i = 0 To n
                        aListViewItem = New ListViewItem
                        aListViewItem.Text = " "
                        ' A NULL Room_Type still produces a row, just with a blank type cell.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) = False Then
                            aListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_Type")))
                        Else
                            aListViewItem.SubItems.Add(" ")
                        End If
                        ' The count cell shows the sum followed by the 间 unit. The cell value is
                        ' converted implicitly to Integer when added to intBookCount. A NULL sum
                        ' leaves the cell blank and adds nothing to the total.
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumRoomCount")) = False Then
                            aListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SumRoomCount").ToString) & " 间")
                            intBookCount = intBookCount + mds.Tables(0).Rows(i).Item("SumRoomCount")
                        Else
                            aListViewItem.SubItems.Add(" ")
                        End If
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems(2).Tag = "*"
                        ListView6.Items.Add(aListViewItem)
                    Next
                    ' This is the total row. For two types with 3 and 5 rooms it shows 合计: and 8
                    ' 间, and only its first two subitems are shaded.
                    aListViewItem = New ListViewItem
                    aListViewItem.Text = " "
                    aListViewItem.SubItems.Add("合计:")
                    aListViewItem.SubItems.Add(Trim(intBookCount.ToString) & " 间")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems(2).Tag = "*"
                    aListViewItem.UseItemStyleForSubItems = False
                    aListViewItem.SubItems(1).BackColor = Color.Linen
                    aListViewItem.SubItems(2).BackColor = Color.Linen
                    ListView6.Items.Add(aListViewItem)
                End If
            End If
            ' The shared DataSet's data is emptied once the rows are drawn. On the error path this
            ' step is skipped.
            mds.Clear()
        End If
        Exit Sub
' Errors from the query or from building rows end here and are cleared, so the caller sees no
' failure.
ErrHand:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Appends section II: rooms in use per room type, counting one per Room_No row in
    ''' TR_Order_Room_List. Only orders with Order_State 1 and rooms with Room_BillState 2 are
    ''' counted. Besides these sources, the time columns and the 18:00 cutoff, the filters and row
    ''' layout match RefreshBookRoomTypeTJSum.
    ''' </summary>
    Private Sub RefreshBookRoomTypeTJSumB()
        On Error GoTo ErrHand
        Dim aListViewItem As ListViewItem
        Dim i As Integer, n As Integer
        Dim p_strCustomTypeSQL As String = Trim(ComboBox1.Text)
        If p_strCustomTypeSQL = "<所有>" Then p_strCustomTypeSQL = ""
        ' intSitedRoomCount is reset before the query. It therefore reads 0 after a call that
        ' finds nothing or fails before any row is counted, and otherwise holds the count across
        ' all room types.
        intSitedRoomCount = 0
        ' The base query counts room rows instead of summing a booked quantity. It adds the
        ' Room_BillState condition to the chain and state limits.
        sqlstr = "SELECT b.Room_Type,Count(b.Room_No)AS SumRoomCount FROM TR_Order_Inform a,TR_Order_Room_List b" & _
                 " WHERE a.Order_No=b.Order_No AND a.Order_State=1 AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And b.Room_BillState=2"
        If Trim(ComboBox3.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Room_Type='" & Trim(ComboBox3.Text).Replace("'", "''") & "'"
        End If
        If p_strCustomTypeSQL.Length > 0 Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & p_strCustomTypeSQL.Replace("'", "''") & "'"
        End If
        Dim strCheckInTime As String, strCheckOutTime As String, strMsg As String
        Dim intBookCount As Integer = 0
        strCheckInTime = DateTimeF1.Value.ToString("yyyy-MM-dd HH:mm")
        strCheckOutTime = DateTimeF2.Value.ToString("yyyy-MM-dd HH:mm") & ":59"
        ' The overlap test here runs on SelectRoomTime and Cancel_Date. A room that started before
        ' the window must end no earlier than 18:00 on the start day to be counted.
        strMsg = DateTimeF1.Value.ToString("yyyy-MM-dd") & " 18:00"
        ' These are the same four cases as in section I, with the window end again carrying :59 so
        ' the final minute is included.
        sqlstr = sqlstr & " And ((b.SelectRoomTime<='" & strCheckInTime & "' And b.Cancel_Date>='" & strCheckOutTime & "')"
        sqlstr = sqlstr & " Or (b.SelectRoomTime>='" & strCheckInTime & "' And b.SelectRoomTime<='" & strCheckOutTime & "' And b.Cancel_Date>='" & strCheckOutTime & "')"
        sqlstr = sqlstr & " Or (b.SelectRoomTime<='" & strCheckInTime & "' And b.Cancel_Date>='" & strMsg & "' And b.Cancel_Date<'" & strCheckOutTime & "')"
        sqlstr = sqlstr & " Or (b.SelectRoomTime>='" & strCheckInTime & "' And b.Cancel_Date<'" & strCheckOutTime & "'))"
        ' The search text is quote-doubled once here and embedded as-is by the keyword clauses
        ' that follow.
        p_strCustomTypeSQL = Trim(TextBox1.Text).Replace("'", "''")
        If p_strCustomTypeSQL.Length > 0 Then
            Dim strKeyBook As String = Trim(ComboBox2.Text)
            If strKeyBook = "<所有>" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & p_strCustomTypeSQL & "' OR a.Custom_Name LIKE '%" & p_strCustomTypeSQL & "%' OR a.Book_LinkMan LIKE '%" & p_strCustomTypeSQL & "%'"
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & p_strCustomTypeSQL & "%' OR a.Vip_SubNo='" & p_strCustomTypeSQL & "' OR a.Custom_No='" & p_strCustomTypeSQL & "'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & p_strCustomTypeSQL & "%' OR a.Remarks LIKE '%" & p_strCustomTypeSQL & "%')"
            Else
                Select Case strKeyBook
                    Case "单号"
                        sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & p_strCustomTypeSQL & "')"
                    Case "名称"
                        sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & p_strCustomTypeSQL & "%' OR a.Book_LinkMan LIKE '%" & p_strCustomTypeSQL & "%')"
                    Case "会员号"
                        sqlstr = sqlstr & " AND (a.Vip_SubNo='" & p_strCustomTypeSQL & "')"
                    Case "协议号"
                        sqlstr = sqlstr & " AND (a.Custom_No='" & p_strCustomTypeSQL & "')"
                    Case "联系人"
                        sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & p_strCustomTypeSQL & "%')"
                    Case "联系电话"
                        sqlstr = sqlstr & " AND (a.Book_LinkTel LIKE '%" & p_strCustomTypeSQL & "%')"
                    Case "公司名称"
                        sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & p_strCustomTypeSQL & "%')"
                    Case "备注说明"
                        sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & p_strCustomTypeSQL & "%')"
                End Select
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
        ' One row per room type, sorted by type name.
        sqlstr = sqlstr & " GROUP BY b.Room_Type ORDER BY b.Room_Type ASC"
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing = False Then
            If mds.Tables.Count > 0 Then
                n = mds.Tables(0).Rows.Count
                ' As in section I, nothing at all is appended when the query returns no room
                ' types.
                If n > 0 Then
                    aListViewItem = New ListViewItem
                    aListViewItem.Text = " "
                    aListViewItem.Tag = "NotAll"
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems(2).Tag = "*"
                    ListView6.Items.Add(aListViewItem)

                    aListViewItem = New ListViewItem
                    ' The section II caption goes in the first column of the header row, above the
                    ' room-type and count captions.
                    aListViewItem.Text = "II.住客房占用"
                    aListViewItem.Tag = "NotAll"
                    aListViewItem.SubItems.Add("客房类型")
                    aListViewItem.SubItems.Add("占用房数")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems(2).Tag = "*"
                    ' Turned off so the Linen shading on the header's subitems is shown.
                    aListViewItem.UseItemStyleForSubItems = False
                    aListViewItem.BackColor = Color.Linen
                    aListViewItem.SubItems(1).BackColor = Color.Linen
                    aListViewItem.SubItems(2).BackColor = Color.Linen
                    ListView6.Items.Add(aListViewItem)

                    intBookCount = 0
                    n = n - 1
                    For i = 0 To n
                        aListViewItem = New ListViewItem
                        aListViewItem.Text = " "
                        If IsDBNull(mds.Tables(0).Rows(i).Item("Room_Type")) = False Then
                            aListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("Room_Type")))
                        Else
                            aListViewItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i).Item("SumRoomCount")) = False Then
                            ' Each type's count goes into both intSitedRoomCount, which outlives
                            ' the call, and the local intBookCount used for this section's total
                            ' row. Both accumulate the same values, and a NULL count adds to
                            ' neither.
                            intSitedRoomCount = intSitedRoomCount + mds.Tables(0).Rows(i).Item("SumRoomCount")
                            intBookCount = intBookCount + mds.Tables(0).Rows(i).Item("SumRoomCount")
                            aListViewItem.SubItems.Add(Trim(mds.Tables(0).Rows(i).Item("SumRoomCount").ToString) & " 间")
                        Else
                            aListViewItem.SubItems.Add(" ")
                        End If
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems.Add(" ")
                        aListViewItem.SubItems(2).Tag = "*"
                        ListView6.Items.Add(aListViewItem)
                    Next
                    ' The total row shows the summed count with 间, with its first two subitems
                    ' shaded to match the header.
                    aListViewItem = New ListViewItem
                    aListViewItem.Text = " "
                    aListViewItem.SubItems.Add("合计:")
                    aListViewItem.SubItems.Add(Trim(intBookCount.ToString) & " 间")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems.Add(" ")
                    aListViewItem.SubItems(2).Tag = "*"
                    aListViewItem.UseItemStyleForSubItems = False
                    aListViewItem.SubItems(1).BackColor = Color.Linen
                    aListViewItem.SubItems(2).BackColor = Color.Linen
                    ListView6.Items.Add(aListViewItem)
                End If
            End If
            ' The shared DataSet is emptied only after a run that reached this point.
            mds.Clear()
        End If
        Exit Sub
' Any error is cleared silently, and intSitedRoomCount keeps whatever was counted before the
' error.
ErrHand:
        Err.Clear()
    End Sub
#End Region

End Class
