' Refreshes the expected-arrivals list in ListView2 with two queries that share the same filters,
' taken from the form's combo boxes, date pickers and keyword box. The first query lists pending
' orders (Order_State=0) of the current chain, one row each, with guest totals and room counts.
' The second appends every room already assigned to such orders (Room_BillState 0 or 1) under a
' blank row, a title row and a column-header row. Both queries go through GetDateSet into the
' shared mds dataset and the shared sqlstr string. A wait indicator stays open during the refresh,
' and m_blnHaveRef(1) is set only when the whole refresh succeeds.
Imports System.Math
Imports System.Data.SqlClient
Imports HotelRoomT6.mdlPublic
Imports HotelRoomT6.mdlDataBase

Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

#Region "刷新当前天数内的即将抵店单"
    ''' <summary>
    ''' Builds both SQL strings by concatenation, so each user-entered value is trimmed and has its
    ''' single quotes doubled before it is placed inside a quoted literal. "&lt;所有&gt;" in any combo
    ''' box means that filter is left out.
    ''' </summary>
    Private Sub RefreshBookWillComeOrder()
        ' Any runtime error jumps to errocc, including a failed query or a failed implicit
        ' conversion of a column value. Rows added before the error stay in the list, and
        ' m_blnHaveRef(1) keeps its old value.
        On Error GoTo errocc
        '-----------------------
        Dim aDate As Date
        ' Holds RoomPrice as a Double for display in the assigned-rooms section.
        Dim aValue As Double
        Dim aIndex As Integer
        ' Guest total for one order, computed as Man_Count plus Lady_Count.
        Dim iBookNum As Integer
        '-----------------------
        UcWaiterFor1.ShowWaitFor("正在连接远程服务,请稍后...", 0)
        '-----------------------
        aIndex = 0
        ' The selected position is saved before the list is cleared and restored by index at the
        ' end. The same position is reselected even if it now holds a different order. If nothing
        ' was selected, index 0 selects the first row.
        If ListView2.SelectedItems.Count > 0 Then
            aIndex = ListView2.SelectedItems(0).Index
        End If
        ListView2.Items.Clear()
        '-----------------------
        Dim aVGroupRoomNum As Integer
        Dim aVSiteRoomNum As Integer
        ' Holds BookCount, with 0 when the column is null. A value of 0 triggers the SeaShell
        ' highlight for that row.
        Dim aVBookRoomNum As Integer
        '-----------------------
        Dim aLvItem As ListViewItem
        Dim aRecordCount As Integer
        Dim aVLp As Integer
        '-----------------------
        Dim aVBookNo As String
        Dim aCustomType As String
        '-----------------------
        Dim aTempStr(5) As String

        '-----------------------
        '处理客源类型,第一个下拉框,与两个List列表的单号相关
        '-----------------------
        aCustomType = Replace(Trim(Me.ComboBox1.Text), "'", "''")
        ' An empty string here means no customer-type filter, so the Length checks below skip the
        ' Custom_Type condition.
        If aCustomType = "<所有>" Then aCustomType = ""
        '-----------
        sqlstr = "SELECT a.Order_No,a.Custom_Name,a.Custom_Type,a.Book_Type,a.Man_Count,a.Lady_Count,a.BookCount,a.CheckInTime,a.CheckOutTime,a.WillTime,a.MadeTime,a.Book_LinkTel,a.SalerName"
        '参数1:包房类别
        If Trim(Me.ComboBox3.Text) = "<所有>" Then
            ' There are four branches: room type "all" or specific, crossed with customer type set
            ' or not. Only a specific room type joins TR_Book_RoomType on Order_No.
            If aCustomType.Length > 0 Then
                aTempStr(0) = sqlstr
                aTempStr(1) = " FROM TR_Order_Inform a WHERE a.Chain_No='"
                aTempStr(2) = Trim(main_ParamList.m_strCurrentChainNo)
                aTempStr(3) = "' AND a.Order_State=0 AND a.Custom_Type='"
                aTempStr(4) = aCustomType
                aTempStr(5) = "'"
                sqlstr = String.Concat(aTempStr)
            Else
                sqlstr = sqlstr & " FROM TR_Order_Inform a WHERE a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0"
            End If
        Else
            ' With a room type chosen, an order with several TR_Book_RoomType rows of that type
            ' would repeat. The GROUP BY added later, on exactly the selected columns, collapses
            ' those repeats into one row per order.
            If aCustomType.Length > 0 Then
                aTempStr(0) = sqlstr
                aTempStr(1) = " FROM TR_Order_Inform a,TR_Book_RoomType b WHERE a.Order_No=b.Order_No AND a.Chain_No='"
                aTempStr(2) = Trim(main_ParamList.m_strCurrentChainNo)
                aTempStr(3) = "' AND a.Order_State=0 AND a.Custom_Type='"
                aTempStr(4) = aCustomType
                aTempStr(5) = "'"
                sqlstr = String.Concat(aTempStr)
            Else
                sqlstr += " FROM TR_Order_Inform a,TR_Book_RoomType b WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' AND a.Order_State=0"
            End If
            ' The room-type condition goes on the joined table b, so only orders that booked that
            ' room type remain.
            sqlstr += " AND b.Room_Type='" & Replace(Trim(Me.ComboBox3.Text), "'", "''") & "'"
        End If
        '参数2-3:抵店日期进行定位()
        aTempStr(0) = sqlstr
        ' The lower bound keeps only the date, while the upper bound keeps the full time. If
        ' DateTimeB1 shows 15:30, the search still starts at 00:00 of that day. If DateTimeB2
        ' shows 00:00:00, arrivals later on its day are excluded.
        aTempStr(1) = " AND a.CheckInTime>='"
        aTempStr(2) = Me.DateTimeB1.Value.ToString("yyyy-MM-dd")
        aTempStr(3) = "' AND a.CheckInTime<='"
        aTempStr(4) = Me.DateTimeB2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        aTempStr(5) = "'"
        sqlstr = String.Concat(aTempStr)

        '参数4:关键字模糊查寻()
        aCustomType = Trim(Me.TextBox1.Text).Replace("'", "''")
        ' An empty keyword adds no condition. If ComboBox2 holds text that matches none of the
        ' listed keys, no keyword condition is added either.
        If aCustomType.Length > 0 Then
            Dim bkey As String = Trim(ComboBox2.Text)
            '<所有>   : 搜索所有范围
            'CRS单号  : WHERE Order_No='******'匹配单号
            '宾客名称:Custom_Name LIKE '%%%%%%%%%%%%%'
            '会员号  : Vip_SubNo LIKE '%%%%%%%%%%%%%'
            '协议号  : Custom_No LIKE '%%%%%%%%%%%%%'
            '联系人  : Book_LinkMan LIKE '%%%%%%%%%%%%%'
            '联系电话: Book_LinkTel LIKE '%%%%%%%%%%%%%'
            '公司名称: Custom_Company LIKE '%%%%%%%%%%%%%%'
            '备注说明: Remarks LIKE '%%%%%%%%%%%%%%'
            If bkey = "<所有>" Then
                ' The OR alternatives are wrapped in one pair of parentheses so they combine as a
                ' single condition with the preceding ANDs. Order_No uses a leading wildcard only,
                ' so it matches numbers that end with the keyword. Vip_SubNo and Custom_No require
                ' exact equality here.
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & aCustomType & "' OR a.Custom_Name LIKE '%" & aCustomType & "%' OR a.Book_LinkMan LIKE '%" & aCustomType & "%'"
                '
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & aCustomType & "%' OR a.Vip_SubNo='" & aCustomType & "' OR a.Custom_No='" & aCustomType & "'"
                '
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & aCustomType & "%' OR a.Remarks LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "单号" Then
                ' This is a suffix match. The keyword "123" matches an order number ending in 123
                ' but not one ending in 1234.
                sqlstr += " AND (a.Order_No LIKE '%" & aCustomType & "')"
            ElseIf bkey = "名称" Then
                ' A name search checks both the customer name and the booking contact person.
                sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & aCustomType & "%' OR a.Book_LinkMan LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "会员号" Then
                ' Member and agreement numbers are compared by equality, so partial input finds
                ' nothing.
                sqlstr += " AND (a.Vip_SubNo='" & aCustomType & "')"
            ElseIf bkey = "协议号" Then
                sqlstr += " AND (a.Custom_No='" & aCustomType & "')"
            ElseIf bkey = "联系人" Then
                sqlstr += " AND (a.Book_LinkMan LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "联系电话" Then
                sqlstr += " AND (a.Book_LinkTel LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "公司名称" Then
                sqlstr += " AND (a.Custom_Company LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "备注说明" Then
                sqlstr += " AND (a.Remarks LIKE '%" & aCustomType & "%')"
            End If
        End If
        '参数5:预订方式:
        If Trim(Me.ComboBox4.Text) <> "<所有>" Then
            ' The booking-method filter compares the whole trimmed combo text.
            sqlstr += " AND a.Book_Type='" & Replace(Trim(Me.ComboBox4.Text), "'", "''") & "'"
        End If
        '参数6:客源来源:
        If Trim(Me.ComboBox5.Text) <> "<所有>" Then
            ' Customer-source filter, using the same quote doubling as the other combo filters.
            sqlstr += " AND a.Custom_Source='" & Replace(Trim(Me.ComboBox5.Text), "'", "''") & "'"
        End If
        '参数7:接单人员:
        If Trim(Me.ComboBox7.Text) <> "<所有>" Then
            ' Restricts the results to orders taken by the chosen salesperson name.
            sqlstr += " AND a.SalerName='" & Replace(Trim(Me.ComboBox7.Text), "'", "''") & "'"
        End If
        '参数8:分组或是分房(按房类分组,可不一样的方式定位)(按房间状态分组)
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            '按包房类型确定统计时,让单号不唯一,同一订单按包房类型分组
            sqlstr += " GROUP BY a.Order_No,a.Custom_Name,a.Custom_Type,a.Book_Type,a.Man_Count,a.Lady_Count,a.BookCount,a.CheckInTime,a.CheckOutTime,a.WillTime,a.MadeTime,a.Book_LinkTel,a.SalerName"
        End If
        '参数9:排序(按:客源类型，抵店日期与房间序号()
        aCustomType = Trim(Me.ComboBox6.Text)
        ' Two combo texts select a sort column. Any other text, including an empty one, falls back
        ' to sorting by order number.
        If aCustomType = "抵店日期" Then
            sqlstr += " Order By a.CheckInTime ASC"
        ElseIf aCustomType = "客源类型" Then
            sqlstr += " Order By a.Custom_Type ASC"
        Else
            sqlstr += " Order By a.Order_No ASC"
        End If
        '----------------------------
        mds = GetDateSet(sqlstr, True, False)
        '----------------------------
        If mds IsNot Nothing Then
            ' Rows are read only when a dataset with at least one table came back. Otherwise the
            ' list stays empty and the label shows 0.
            If mds.Tables.Count > 0 Then
                '
                aRecordCount = mds.Tables(0).Rows.Count
                '
                If aRecordCount > 0 Then
                    '
                    Call GetBookSelRoomCount()
                    '
                    aRecordCount -= 1
                    '
                    For aVLp = 0 To aRecordCount
                        ' Every branch below adds exactly one cell, using " " for nulls, so each
                        ' row has the same 14 columns as the header row of the second section.
                        aLvItem = New ListViewItem
                        '主单号
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Order_No")) Then
                            ' The trimmed order number is kept for the room-count lookup. A null
                            ' order number leaves it empty for that lookup.
                            aVBookNo = Trim(mds.Tables(0).Rows(aVLp).Item("Order_No"))
                            aLvItem.Text = aVBookNo
                        Else
                            aVBookNo = ""
                            aLvItem.Text = " "
                        End If

                        '客人姓名:Custom_Name
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Custom_Name")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Custom_Name")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '客源类型
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Custom_Type")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Custom_Type")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '预订方式
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Book_Type")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Book_Type")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '抵店人数
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Man_Count")) Then
                            ' Null counts are treated as 0 and the two values are added. For
                            ' example, Man_Count 2 with a null Lady_Count gives 2, and 2 plus 1
                            ' gives 3.
                            iBookNum = mds.Tables(0).Rows(aVLp).Item("Man_Count")
                        Else
                            iBookNum = 0
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Lady_Count")) Then
                            iBookNum += mds.Tables(0).Rows(aVLp).Item("Lady_Count")
                        End If
                        ' The column shows the combined guest count, not the two counts
                        ' separately.
                        aLvItem.SubItems.Add(Trim(iBookNum.ToString))

                        '预定房间数:BookCount
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("BookCount")) Then
                            ' aVBookRoomNum is set on both branches, so the highlight test further
                            ' down never uses a value left over from the previous row.
                            aVBookRoomNum = mds.Tables(0).Rows(aVLp).Item("BookCount")
                            aLvItem.SubItems.Add(Trim(aVBookRoomNum.ToString))
                        Else
                            aVBookRoomNum = 0
                            aLvItem.SubItems.Add(" ")
                        End If
                        ' GetBookSelRoomCount was called once before this loop, and the per-order
                        ' lookup here runs after it. On False both count cells stay blank, and the
                        ' old values in the two variables are not shown.
                        If GetOrderSelRoomCount(aVBookNo, aVGroupRoomNum, aVSiteRoomNum) Then
                            aLvItem.SubItems.Add(Trim(aVGroupRoomNum.ToString))
                            aLvItem.SubItems.Add(Trim(aVSiteRoomNum.ToString))
                        Else
                            aLvItem.SubItems.Add(" ")
                            aLvItem.SubItems.Add(" ")
                        End If
                        '抵店日期:CheckInTime
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("CheckInTime")) Then
                            ' Null dates show as a blank cell. Non-null values are converted
                            ' implicitly to Date before formatting.
                            aDate = mds.Tables(0).Rows(aVLp).Item("CheckInTime")
                            aLvItem.SubItems.Add(aDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '预离日期:CheckOutTime
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("CheckOutTime")) Then
                            aDate = mds.Tables(0).Rows(aVLp).Item("CheckOutTime")
                            aLvItem.SubItems.Add(aDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '抵店时间:WillTime
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("WillTime")) Then
                            aDate = mds.Tables(0).Rows(aVLp).Item("WillTime")
                            ' Only the time of day is shown for the expected arrival time. Its
                            ' date part is dropped.
                            aLvItem.SubItems.Add(aDate.ToString("HH:mm"))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '录单日期:MadeTime
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("MadeTime")) Then
                            aDate = mds.Tables(0).Rows(aVLp).Item("MadeTime")
                            ' Entry time of the order, shown to the minute like the arrival and
                            ' departure dates.
                            aLvItem.SubItems.Add(aDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '联系电话:Book_LinkTel
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Book_LinkTel")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Book_LinkTel")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '接单人:SalerName
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("SalerName")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("SalerName")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        ' Orders whose BookCount is 0 or null get a SeaShell background.
                        ' UseItemStyleForSubItems makes the color cover every column of the row.
                        If aVBookRoomNum = 0 Then
                            aLvItem.BackColor = Color.SeaShell
                            aLvItem.UseItemStyleForSubItems = True
                        End If
                        ListView2.Items.Add(aLvItem)
                    Next
                End If
            End If
            ' Clearing removes the rows of mds so the same dataset field can take the second
            ' query's result.
            mds.Clear()

        End If
        ' The count is taken before the assigned-rooms section is appended, so it equals the
        ' number of order rows only.
        LabelBC2.Text = "单据数: " & Trim(ListView2.Items.Count.ToString)
        '------------------------------
        '处理全部已排房间的记录(按条件分离)
        '------------------------------------------------------
        aCustomType = Trim(Me.ComboBox1.Text)
        If aCustomType = "<所有>" Then aCustomType = ""
        '-----------
        sqlstr = "SELECT a.Order_No,b.Man_Name,a.Custom_Type,a.Book_Type,b.Room_No,b.Room_BillState,b.RoomPrice,b.Sited_LongFlag,b.Sited_TimeFlag,b.Sited_FreeFlag,b.Into_Date,b.Cancel_Date,b.Sited_Days,b.SelectRoomTime,a.Book_LinkTel,a.SalerName"
        sqlstr += " FROM TR_Order_Room_List b,TR_Order_Inform a WHERE a.Order_No=b.Order_No AND a.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo)
        ' Only room states 0 and 1 are requested. All other states are left out of this section.
        sqlstr += "' AND (b.Room_BillState=0 OR b.Room_BillState=1) AND a.Order_State=0"
        '参数1:包房类别
        If Trim(Me.ComboBox3.Text) <> "<所有>" Then
            ' No GROUP BY is needed here because the room-type condition applies to the room row
            ' itself.
            sqlstr += " AND b.Room_Type='" & Replace(Trim(Me.ComboBox3.Text), "'", "''") & "'"
        End If
        '参数2:客源类型
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then
            ' The customer-type filter is taken directly from ComboBox1, with quotes doubled,
            ' rather than from the variable reset just above.
            sqlstr += " AND a.Custom_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"
        End If
        '参数3:预订方式
        If Trim(Me.ComboBox4.Text) <> "<所有>" Then
            sqlstr += " AND a.Book_Type='" & Replace(Trim(Me.ComboBox4.Text), "'", "''") & "'"
        End If
        '参数5:客源来(机场接机、高铁接人,可以按此条件排序,以方便安排司机,但按其他条件排序就将本条件置于次要条件)
        If Trim(Me.ComboBox5.Text) <> "<所有>" Then
            sqlstr += " AND a.Custom_Source='" & Replace(Trim(Me.ComboBox5.Text), "'", "''") & "'"
        End If
        '参数6:接单(可以查看不同人员的接单任务与效率(可排序,将本条件放于次要条件)
        If Trim(Me.ComboBox7.Text) <> "<所有>" Then
            sqlstr += " AND a.SalerName='" & Replace(Trim(Me.ComboBox7.Text), "'", "''") & "'"
        End If
        '参数4-5:抵店日期进行定位()
        aTempStr(0) = sqlstr
        ' The date window filters on the order's CheckInTime, not on the room's Into_Date, so this
        ' section covers the same orders as the first section.
        aTempStr(1) = " AND a.CheckInTime>='"
        aTempStr(2) = Me.DateTimeB1.Value.ToString("yyyy-MM-dd")
        aTempStr(3) = "' AND a.CheckInTime<='"
        aTempStr(4) = Me.DateTimeB2.Value.ToString("yyyy-MM-dd HH:mm:ss")
        aTempStr(5) = "'"
        sqlstr = String.Concat(aTempStr)

        '参数4:关键字模糊查寻()
        aCustomType = Trim(Me.TextBox1.Text).Replace("'", "''")
        ' The keyword filter repeats the first section's rules: suffix match on order number,
        ' equality on member and agreement numbers, and substring match elsewhere.
        If aCustomType.Length > 0 Then
            Dim bkey As String = Trim(ComboBox2.Text)
            '<所有>   : 搜索所有范围
            'CRS单号  : WHERE Order_No='******'匹配单号
            '宾客名称:Custom_Name LIKE '%%%%%%%%%%%%%'
            '会员号  : Vip_SubNo LIKE '%%%%%%%%%%%%%'
            '协议号  : Custom_No LIKE '%%%%%%%%%%%%%'
            '联系人  : Book_LinkMan LIKE '%%%%%%%%%%%%%'
            '联系电话: Book_LinkTel LIKE '%%%%%%%%%%%%%'
            '公司名称: Custom_Company LIKE '%%%%%%%%%%%%%%'
            '备注说明: Remarks LIKE '%%%%%%%%%%%%%%'
            If bkey = "<所有>" Then
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & aCustomType & "' OR a.Custom_Name LIKE '%" & aCustomType & "%' OR a.Book_LinkMan LIKE '%" & aCustomType & "%'"
                '
                sqlstr = sqlstr & " OR a.Book_LinkTel LIKE '%" & aCustomType & "%' OR a.Vip_SubNo='" & aCustomType & "' OR a.Custom_No='" & aCustomType & "'"
                '
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & aCustomType & "%' OR a.Remarks LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "单号" Then
                sqlstr += " AND (a.Order_No LIKE '%" & aCustomType & "')"
            ElseIf bkey = "名称" Then
                sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & aCustomType & "%' OR a.Book_LinkMan LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "会员号" Then
                sqlstr += " AND (a.Vip_SubNo='" & aCustomType & "')"
            ElseIf bkey = "协议号" Then
                sqlstr += " AND (a.Custom_No='" & aCustomType & "')"
            ElseIf bkey = "联系人" Then
                sqlstr += " AND (a.Book_LinkMan LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "联系电话" Then
                sqlstr += " AND (a.Book_LinkTel LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "公司名称" Then
                sqlstr += " AND (a.Custom_Company LIKE '%" & aCustomType & "%')"
            ElseIf bkey = "备注说明" Then
                sqlstr += " AND (a.Remarks LIKE '%" & aCustomType & "%')"
            End If
        End If
        '参数9:排序(按:客源类型，抵店日期与房间序号()
        aCustomType = Trim(Me.ComboBox6.Text)
        ' Room_BillState is the second sort key, so within equal first keys the state-0 rows come
        ' before the state-1 rows.
        If aCustomType = "抵店日期" Then
            sqlstr += " Order By a.CheckInTime ASC,b.Room_BillState ASC"
        ElseIf aCustomType = "客源类型" Then
            sqlstr += " Order By a.Custom_Type ASC,b.Room_BillState ASC"
        Else
            sqlstr += " ORDER BY a.Order_No,b.Room_BillState ASC"
        End If
        '
        If mds IsNot Nothing Then mds.Clear()
        ' The first result was already cleared, so mds now holds only the assigned-room rows.
        mds = GetDateSet(sqlstr, True, False)
        '-----------------------------------------------
        If mds IsNot Nothing Then
            If mds.Tables.Count > 0 Then
                ' The separator, title and header rows are added only when at least one assigned
                ' room exists. Otherwise the list holds order rows only.
                If mds.Tables(0).Rows.Count > 0 Then
                    '-----------------------
                    aLvItem = New ListViewItem
                    aLvItem.Text = " "
                    ' The Tag values mark the spacer and title rows apart from data rows, whose
                    ' Tag is never set in this method.
                    aLvItem.Tag = "NotAll"
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    ListView2.Items.Add(aLvItem)
                    '-----------------------
                    aLvItem = New ListViewItem
                    ' Title row announcing the assigned-rooms section.
                    aLvItem.Text = "+已排房信息+"
                    aLvItem.Tag = "Not"
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    aLvItem.SubItems.Add(" ")
                    ListView2.Items.Add(aLvItem)
                    '-----------------------
                    aLvItem = New ListViewItem
                    ' The second section's columns have different meanings from the first, so this
                    ' row supplies their titles. The last title is blank even though data rows put
                    ' the salesperson there.
                    aLvItem.Text = "单号"
                    aLvItem.SubItems.Add("宾客名称")
                    aLvItem.SubItems.Add("客源类型")
                    aLvItem.SubItems.Add("预订方式")
                    '
                    aLvItem.SubItems.Add("房号")
                    aLvItem.SubItems.Add("状态")
                    aLvItem.SubItems.Add("房价")
                    aLvItem.SubItems.Add("方式")
                    '
                    aLvItem.SubItems.Add("抵店日期")
                    aLvItem.SubItems.Add("预离日期")
                    aLvItem.SubItems.Add("天数")
                    aLvItem.SubItems.Add("排房时间")
                    aLvItem.SubItems.Add("联系电话")
                    aLvItem.SubItems.Add(" ")
                    ' Gainsboro is applied to the whole header row through
                    ' UseItemStyleForSubItems.
                    aLvItem.BackColor = Color.Gainsboro
                    aLvItem.UseItemStyleForSubItems = True
                    '
                    ListView2.Items.Add(aLvItem)
                    '------------------------
                    aRecordCount = mds.Tables(0).Rows.Count
                    '
                    For aVLp = 0 To aRecordCount - 1
                        ' Each room row also gets exactly 14 cells, with " " standing in for
                        ' nulls.
                        aLvItem = New ListViewItem
                        '主单号
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Order_No")) Then
                            aVBookNo = Trim(mds.Tables(0).Rows(aVLp).Item("Order_No"))
                            aLvItem.Text = aVBookNo
                        Else
                            aVBookNo = ""
                            aLvItem.Text = " "
                        End If
                        '宾客名称:Man_Name
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Man_Name")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Man_Name")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '客源类型
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Custom_Type")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Custom_Type")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '预订方式
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Book_Type")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Book_Type")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '房号:Room_No
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Room_No")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Room_No")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '状态:Room_BillState
                        aCustomType = " "
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Room_BillState")) Then
                            ' The match is made on the raw column value. Case 3 also colors the
                            ' whole row light blue.
                            Select Case mds.Tables(0).Rows(aVLp).Item("Room_BillState")
                                Case 0
                                    aCustomType = "预排"
                                Case 1
                                    aCustomType = "预订"
                                Case 2
                                    aCustomType = "入住"
                                Case 3
                                    aCustomType = "退房"
                                    aLvItem.BackColor = Color.LightSkyBlue
                                    aLvItem.UseItemStyleForSubItems = True
                                Case 4
                                    aCustomType = "取消"
                            End Select
                        End If
                        aLvItem.SubItems.Add(aCustomType)
                        '房价:RoomPrice
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("RoomPrice")) Then
                            ' The price is shown with Double's default ToString formatting, so no
                            ' fixed decimal places are applied.
                            aValue = mds.Tables(0).Rows(aVLp).Item("RoomPrice")
                            aLvItem.SubItems.Add(Trim(aValue.ToString))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '方式:长包/钟点/免费/日租
                        aCustomType = "日租"
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Sited_LongFlag")) Then
                            If mds.Tables(0).Rows(aVLp).Item("Sited_LongFlag") > 0 Then aCustomType = "长包"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Sited_TimeFlag")) Then
                            If mds.Tables(0).Rows(aVLp).Item("Sited_TimeFlag") > 0 Then aCustomType = "钟点"
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Sited_FreeFlag")) Then
                            If mds.Tables(0).Rows(aVLp).Item("Sited_FreeFlag") > 0 Then aCustomType = "免费"
                        End If
                        aLvItem.SubItems.Add(aCustomType)
                        '抵店日期:Into_Date
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Into_Date")) Then
                            ' Into_Date and Cancel_Date are the room's own dates, which can differ
                            ' from the order's dates shown in the first section.
                            aDate = mds.Tables(0).Rows(aVLp).Item("Into_Date")
                            aLvItem.SubItems.Add(aDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '预离日期:Cancel_Date
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Cancel_Date")) Then
                            aDate = mds.Tables(0).Rows(aVLp).Item("Cancel_Date")
                            aLvItem.SubItems.Add(aDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '天数:Sited_Days
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Sited_Days")) Then
                            ' The day count is shown as stored, without any number formatting.
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Sited_Days").ToString))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '排房时间:SelectRoomTime
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("SelectRoomTime")) Then
                            ' Time at which the room was assigned, shown to the minute.
                            aDate = mds.Tables(0).Rows(aVLp).Item("SelectRoomTime")
                            aLvItem.SubItems.Add(aDate.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '联系电话:Book_LinkTel
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("Book_LinkTel")) Then
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("Book_LinkTel")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '接单人:SalerName
                        If Not IsDBNull(mds.Tables(0).Rows(aVLp).Item("SalerName")) Then
                            ' The salesperson is taken from the order, so every room of one order
                            ' shows the same name.
                            aLvItem.SubItems.Add(Trim(mds.Tables(0).Rows(aVLp).Item("SalerName")))
                        Else
                            aLvItem.SubItems.Add(" ")
                        End If
                        '
                        ListView2.Items.Add(aLvItem)
                    Next
                End If
            End If
            ' Clears the rows so the shared dataset holds no stale data after the refresh.
            mds.Clear()
        End If
        ' The saved index is reapplied only if it still exists. After a refresh it may land on a
        ' spacer or header row.
        If ListView2.Items.Count > aIndex Then ListView2.Items(aIndex).Selected = True
        '--------------------------
        UcWaiterFor1.CloseWaitFor()
        '-----------------------
        m_blnHaveRef(1) = True
        ' Leaves before the handler so the success path never shows an error message.
        Exit Sub
errocc:
        ' The wait indicator is closed first, so it does not stay open behind the message box.
        UcWaiterFor1.CloseWaitFor()
        ' The error is reported to the user, and the list may be partly filled or empty.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        ' Resets the error state so a later On Error check in this form does not see this error.
        Err.Clear()
    End Sub
#End Region

End Class
