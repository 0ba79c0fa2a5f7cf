' Builds the in-house rows of the room-type list and handles the query, close, tab-change and
' print buttons. RefreshBookRoomTypeTJB builds one SQL query from the filter combos, search box
' and date pickers, loads it through GetDateSet into the shared mds dataset, and appends a spacer
' row, a caption row, a header row and one row per matching room to ListView6. ButtonX1 reloads
' the user's permissions, clears all six m_blnHaveRef flags and refreshes the selected tab. A tab
' change refreshes a tab only while its flag is False and m_blnIsFristRef is not set. Printing
' passes the selected tab's ListView to frmListViewPrintSet and rereads its column settings when
' the dialog reports they were saved.
Partial Public Class frmBookManage
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' While True, SuperTabControl1_SelectedTabChanged returns at once, so switching tabs loads
    ''' nothing.
    ''' </summary>
    Private m_blnIsFristRef As Boolean

    ''' <summary>
    ''' Appends rows to ListView6 without clearing it, so any rows already there stay above the new
    ''' block. If the query returns nothing, fails or has no rows, not even the caption and header
    ''' rows are added.
    ''' </summary>
    Private Sub RefreshBookRoomTypeTJB()
        On Error GoTo ErrorHandler

        Dim DateA As DateTime
        Dim ccA As Double, i As Integer
        Dim Mytemp As Integer
        Dim SaveN0TN As Integer
        Dim k As Integer
        Dim MyItem As ListViewItem
        Dim RowCount As Integer
        Dim m_strCustomType As String
        Dim m_strStartDate As String, m_strEndDate As String
        Dim m_strCurrentDate As String, m_strDay0 As String

        Mytemp = 0
        SaveN0TN = 0

        ' "<所有>" is the "all" choice, so it turns into an empty string and the Custom_Type filter
        ' below is skipped.
        m_strCustomType = Trim$(ComboBox1.Text)
        If m_strCustomType = "<所有>" Then
            m_strCustomType = ""
        End If

        'list6
        sqlstr = "SELECT b.ListNo,b.Room_No,a.Order_No,a.MadeTime,b.Man_Name,a.Custom_Type,a.Custom_Source,b.SelectRoomTime,b.Cancel_Date,b.Sited_Days,b.Sited_TimeFlag,b.Sited_FreeFlag,"
        sqlstr = sqlstr & "b.Room_BillState,b.Room_Type,b.Man_Count,b.RoomPrice,b.Man_TelNo,a.Remarks,a.SalerName,a.Book_LinkMan"
        ' Only orders with Order_State 1 and rooms with Room_BillState 2 in the current chain are
        ' returned. The optional filters that follow are each appended with AND.
        sqlstr = sqlstr & " FROM TR_Order_Inform a,TR_Order_Room_List b WHERE a.Order_No=b.Order_No And a.Order_State=1 AND a.Chain_No='" & Trim$(main_ParamList.m_strCurrentChainNo) & "' And b.Room_BillState=2"

        If Trim$(ComboBox3.Text) <> "<所有>" Then
            ' Single quotes are doubled so the combo text stays inside one SQL string literal. The
            ' other filters below do the same.
            sqlstr = sqlstr & " AND b.Room_Type='" & Replace(Trim$(ComboBox3.Text), "'", "''") & "'"
        End If

        If m_strCustomType.Length > 0 Then
            sqlstr = sqlstr & " AND a.Custom_Type='" & Replace(m_strCustomType, "'", "''") & "'"
        End If

        ' The start is cut to the minute. The end gets ":59" seconds so the whole last minute is
        ' included, e.g. a picker showing 14:30 gives "… 14:30:59". m_strCurrentDate is the start
        ' day at 18:00.
        m_strStartDate = Me.DateTimeF1.Value.ToString("yyyy-MM-dd HH:mm")
        m_strEndDate = Me.DateTimeF2.Value.ToString("yyyy-MM-dd HH:mm") & ":59"
        m_strCurrentDate = Me.DateTimeF1.Value.ToString("yyyy-MM-dd") & " 18:00"

        ' The four OR branches keep a room that spans the whole range, that arrives inside the
        ' range and leaves after its end, that arrived before the start and leaves between 18:00
        ' of the start day and the end, or that arrives after the start and leaves before the end.
        sqlstr = sqlstr & " And ((b.SelectRoomTime<='" & m_strStartDate & "' And b.Cancel_Date>='" & m_strEndDate & "')"
        sqlstr = sqlstr & " Or (b.SelectRoomTime>='" & m_strStartDate & "' And b.SelectRoomTime<='" & m_strEndDate & "' And b.Cancel_Date>='" & m_strEndDate & "')"
        sqlstr = sqlstr & " Or (b.SelectRoomTime<='" & m_strStartDate & "' And b.Cancel_Date>='" & m_strCurrentDate & "' And b.Cancel_Date<'" & m_strEndDate & "')"
        sqlstr = sqlstr & " Or (b.SelectRoomTime>='" & m_strStartDate & "' And b.Cancel_Date<'" & m_strEndDate & "'))"

        '检查查询条件状况
        m_strCustomType = Replace(Trim$(TextBox1.Text), "'", "''")
        If Len(m_strCustomType) > 0 Then
            m_strDay0 = Trim$(ComboBox2.Text)

            If m_strDay0 = "<所有>" Then
                ' With "<所有>" the text is matched against every field at once. Order_No uses only
                ' a leading %, so it matches order numbers that end with the text, while Vip_SubNo
                ' and Custom_No must match exactly.
                sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & m_strCustomType & "'"
                sqlstr = sqlstr & " OR b.Man_Name LIKE '%" & m_strCustomType & "%' OR b.Man_TelNo LIKE '%" & m_strCustomType & "%'"
                sqlstr = sqlstr & " OR a.Vip_SubNo='" & m_strCustomType & "' OR a.Custom_No='" & m_strCustomType & "'"
                sqlstr = sqlstr & " OR a.Book_LinkMan LIKE '%" & m_strCustomType & "%' OR a.Book_LinkTel LIKE '%" & m_strCustomType & "%'"
                sqlstr = sqlstr & " OR a.Custom_Company LIKE '%" & m_strCustomType & "%' OR a.Remarks LIKE '%" & m_strCustomType & "%')"
            Else
                ' Each named field choice narrows the search to its own columns. A choice not
                ' listed here adds no condition, so the text is then ignored.
                If m_strDay0 = "单号" Then
                    sqlstr = sqlstr & " AND (a.Order_No LIKE '%" & m_strCustomType & "')"
                ElseIf m_strDay0 = "名称" Then
                    sqlstr = sqlstr & " AND (a.Custom_Name LIKE '%" & m_strCustomType & "%' OR b.Man_Name LIKE '%" & m_strCustomType & "%')"
                ElseIf m_strDay0 = "会员号" Then
                    sqlstr = sqlstr & " AND (a.Vip_SubNo='" & m_strCustomType & "')"
                ElseIf m_strDay0 = "协议号" Then
                    sqlstr = sqlstr & " AND (a.Custom_No='" & m_strCustomType & "')"
                ElseIf m_strDay0 = "联系人" Then
                    sqlstr = sqlstr & " AND (a.Book_LinkMan LIKE '%" & m_strCustomType & "%' OR b.Man_Name LIKE '%" & m_strCustomType & "%')"
                ElseIf m_strDay0 = "联系电话" Then
                    sqlstr = sqlstr & " AND (b.Man_TelNo LIKE '%" & m_strCustomType & "%' OR a.Book_LinkTel LIKE '%" & m_strCustomType & "%')"
                ElseIf m_strDay0 = "公司名称" Then
                    sqlstr = sqlstr & " AND (a.Custom_Company LIKE '%" & m_strCustomType & "%')"
                ElseIf m_strDay0 = "备注说明" Then
                    sqlstr = sqlstr & " AND (a.Remarks LIKE '%" & m_strCustomType & "%')"
                End If
            End If
        End If

        If Trim$(ComboBox4.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Book_Type='" & Replace(Trim$(ComboBox4.Text), "'", "''") & "'"
        End If
        If Trim$(ComboBox5.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.Custom_Source='" & Replace(Trim$(ComboBox5.Text), "'", "''") & "'"
        End If

        If Trim$(ComboBox7.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND a.SalerName='" & Replace(Trim$(ComboBox7.Text), "'", "''") & "'"
        End If

        ' The sort follows ComboBox6. Any choice other than the two named ones sorts by order
        ' number.
        m_strCurrentDate = Trim$(ComboBox6.Text)
        If m_strCurrentDate = "抵店日期" Then
            sqlstr = sqlstr & " Order By a.CheckInTime ASC"
        ElseIf m_strCurrentDate = "客源类型" Then
            sqlstr = sqlstr & " Order By a.Custom_Type ASC"
        Else
            sqlstr = sqlstr & " ORDER BY a.Order_No ASC"
        End If

        ' The result goes into the form-level mds. Each exit path clears it, so data from one
        ' refresh is not left behind for the next.
        mds = GetDateSet(sqlstr, True, False)
        If mds Is Nothing Then Exit Sub

        If mds.Tables.Count <= 0 Then
            mds.Clear()
            Exit Sub
        End If

        RowCount = mds.Tables(0).Rows.Count
        If RowCount <= 0 Then
            mds.Clear()
            Exit Sub
        End If

        ' RowCount becomes the index of the last row, so the loop below runs from 0 to RowCount
        ' inclusive.
        RowCount = RowCount - 1

        ' A blank spacer row with 17 cells: the item text plus 16 subitems, the same width as a
        ' data row. Tag "NotAll" and SubItems(2).Tag "*" mark it as a non-data row, while data
        ' rows get "+".
        MyItem = New ListViewItem
        MyItem.Text = " "
        MyItem.Tag = "NotAll"
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems(2).Tag = "*"
        ListView6.Items.Add(MyItem)

        MyItem = New ListViewItem
        ' A group caption row. Its SubItems(2) later receives the room count.
        MyItem.Text = "+以下住房占用"
        MyItem.Tag = "NotAll"
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems.Add(" ")
        MyItem.SubItems(2).Tag = "*"
        MyItem.UseItemStyleForSubItems = True
        MyItem.BackColor = Color.Linen
        MyItem.SubItems(1).BackColor = Color.Linen
        MyItem.SubItems(2).BackColor = Color.Linen
        ListView6.Items.Add(MyItem)

        ' The caption row was just added last, so its index is Mytemp - 1. For example, if
        ' ListView6 started empty, Mytemp is 2 and the caption sits at index 1.
        Mytemp = ListView6.Items.Count

        ' A header row whose 17 captions are in the same order as the cells each data row adds
        ' below.
        MyItem = New ListViewItem
        MyItem.Text = "单号"
        MyItem.Tag = ""
        MyItem.SubItems.Add("登记时间")
        MyItem.SubItems.Add("宾客名称")
        MyItem.SubItems.Add("客源类型")
        MyItem.SubItems.Add("渠道名称")
        MyItem.SubItems.Add("入住时间")
        MyItem.SubItems.Add("预离时间")
        MyItem.SubItems.Add("天数")
        MyItem.SubItems.Add("方式")
        MyItem.SubItems.Add("房型")
        MyItem.SubItems.Add("房号")
        MyItem.SubItems.Add("房价")
        MyItem.SubItems.Add("联系人")
        MyItem.SubItems.Add("电话")
        MyItem.SubItems.Add("主单备注")
        MyItem.SubItems.Add("营销员")
        MyItem.SubItems(2).Tag = "*"
        MyItem.UseItemStyleForSubItems = True
        MyItem.BackColor = Color.WhiteSmoke
        ListView6.Items.Add(MyItem)

        ' Each cell gets the trimmed column value, or a single space when the value is DBNull, so
        ' every row keeps 17 cells aligned with the header.
        For k = 0 To RowCount
            MyItem = New ListViewItem
            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Order_No")) Then
                MyItem.Text = Trim$(mds.Tables(0).Rows(k).Item("Order_No"))
            Else
                MyItem.Text = " "
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("MadeTime")) Then
                DateA = mds.Tables(0).Rows(k).Item("MadeTime")
                ' Mid$ from position 3 drops the first two year digits, turning "yyyy-MM-dd HH:mm"
                ' into "yy-MM-dd HH:mm". SelectRoomTime and Cancel_Date are shortened the same
                ' way.
                MyItem.SubItems.Add(Mid$(DateA.ToString("yyyy-MM-dd HH:mm"), 3))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Man_Name")) Then
                MyItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("Man_Name")))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Custom_Type")) Then
                MyItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("Custom_Type")))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Custom_Source")) Then
                MyItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("Custom_Source")))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SelectRoomTime")) Then
                DateA = mds.Tables(0).Rows(k).Item("SelectRoomTime")
                MyItem.SubItems.Add(Mid$(DateA.ToString("yyyy-MM-dd HH:mm"), 3))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Cancel_Date")) Then
                DateA = mds.Tables(0).Rows(k).Item("Cancel_Date")
                MyItem.SubItems.Add(Mid$(DateA.ToString("yyyy-MM-dd HH:mm"), 3))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sited_Days")) Then
                MyItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("Sited_Days").ToString))
            Else
                MyItem.SubItems.Add(" ")
            End If

            ' The mode defaults to 日租. A positive Sited_TimeFlag gives 钟点 and takes priority. Only
            ' when that flag is not positive does a positive Sited_FreeFlag give 免费. A null
            ' Sited_TimeFlag keeps 日租 without looking at the free flag.
            m_strDay0 = "日租"
            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sited_TimeFlag")) Then
                i = mds.Tables(0).Rows(k).Item("Sited_TimeFlag")
                If i > 0 Then
                    m_strDay0 = "钟点"
                Else
                    If Not IsDBNull(mds.Tables(0).Rows(k).Item("Sited_FreeFlag")) Then
                        If mds.Tables(0).Rows(k).Item("Sited_FreeFlag") > 0 Then
                            m_strDay0 = "免费"
                        End If
                    End If
                End If
            End If
            MyItem.SubItems.Add(m_strDay0)

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Room_Type")) Then
                MyItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("Room_Type")))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Room_No")) Then
                MyItem.SubItems.Add(mds.Tables(0).Rows(k).Item("Room_No"))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("RoomPrice")) Then
                ' The price passes through a Double, so its text follows Double.ToString under the
                ' current culture, e.g. 280.00 shows as "280".
                ccA = mds.Tables(0).Rows(k).Item("RoomPrice")
                MyItem.SubItems.Add(Trim$(ccA.ToString))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Book_LinkMan")) Then
                MyItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("Book_LinkMan")))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Man_TelNo")) Then
                MyItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("Man_TelNo")))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("Remarks")) Then
                MyItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("Remarks")))
            Else
                MyItem.SubItems.Add(" ")
            End If

            If Not IsDBNull(mds.Tables(0).Rows(k).Item("SalerName")) Then
                MyItem.SubItems.Add(Trim$(mds.Tables(0).Rows(k).Item("SalerName")))
            Else
                MyItem.SubItems.Add(" ")
            End If

            ' SaveN0TN counts data rows for the caption row's total.
            SaveN0TN = SaveN0TN + 1
            ' The row Tag holds ListNo and SubItems(1).Tag holds the room number. A DBNull value
            ' gives an empty string here through ToString.
            MyItem.Tag = Trim$(mds.Tables(0).Rows(k).Item("ListNo").ToString)
            MyItem.SubItems(1).Tag = Trim$(mds.Tables(0).Rows(k).Item("Room_No").ToString)
            MyItem.SubItems(2).Tag = "+"
            ListView6.Items.Add(MyItem)
        Next

        If Mytemp > 0 Then
            ' Writes the count into the caption row, e.g. three rooms give "3 间".
            ListView6.Items(Mytemp - 1).SubItems(2).Text = Trim$(SaveN0TN.ToString) & " 间"
        End If

        mds.Clear()

        Exit Sub
' Any runtime error ends the refresh silently. Rows already added stay in ListView6, and mds is
' not cleared on this path.
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reloads permissions first so changes take effect. It then marks all six tabs stale and
    ''' reloads the selected one, so the other tabs reload when they are next opened.
    ''' </summary>
    Private Sub ButtonX1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX1.Click
        On Error GoTo ErrorHandler

        RefreshUserQuanXian()
        m_blnHaveRef(0) = False
        m_blnHaveRef(1) = False
        m_blnHaveRef(2) = False
        m_blnHaveRef(3) = False
        m_blnHaveRef(4) = False
        m_blnHaveRef(5) = False

        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                RefreshOrderAll()
            Case 1
                RefreshBookWillComeOrder()
            Case 2
                RefreshOrderNoCome()
            Case 3
                RefreshBookCancelList()
            Case 4
                RefreshBookCheckInList()
            Case 5
                RefreshBookRoomTypeTJ()
        End Select

        main_ParamList.m_blnHaveRefreshFormFlag(0) = False  '不在自动刷新了
        If Me.TextBox1.Enabled = True Then Me.TextBox1.Focus()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    Private Sub ButtonX3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX3.Click
        Me.Close()
    End Sub

    Private Sub SuperTabControl1_SelectedTabChanged(ByVal sender As System.Object, ByVal e As DevComponents.DotNetBar.SuperTabStripSelectedTabChangedEventArgs) Handles SuperTabControl1.SelectedTabChanged
        On Error GoTo ErrorHandler

        ' Only tabs whose m_blnHaveRef flag is False are reloaded. Returning to an already loaded
        ' tab keeps its existing rows.
        If m_blnIsFristRef = True Then Exit Sub
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                If m_blnHaveRef(0) = False Then RefreshOrderAll()
            Case 1
                If m_blnHaveRef(1) = False Then RefreshBookWillComeOrder()
            Case 2
                If m_blnHaveRef(2) = False Then RefreshOrderNoCome()
            Case 3
                If m_blnHaveRef(3) = False Then RefreshBookCancelList()
            Case 4
                If m_blnHaveRef(4) = False Then RefreshBookCheckInList()
            Case 5
                If m_blnHaveRef(5) = False Then RefreshBookRoomTypeTJ()
        End Select

        If Me.TextBox1.Enabled = True Then Me.TextBox1.Focus()

        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Opens the print settings dialog for whichever tab's ListView is selected, titled with that
    ''' tab's text.
    ''' </summary>
    Private Sub ButtonX2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonX2.Click
        On Error GoTo ErrorHandler

        Dim YmPrintSet As New frmListViewPrintSet

        YmPrintSet.m_strReportTitle = SuperTabControl1.SelectedTab.Text
        Select Case SuperTabControl1.SelectedTabIndex
            Case 0
                YmPrintSet.m_objListView = Me.ListView1
            Case 1
                YmPrintSet.m_objListView = Me.ListView2
            Case 2
                YmPrintSet.m_objListView = Me.ListView3
            Case 3
                YmPrintSet.m_objListView = Me.ListView4
            Case 4
                YmPrintSet.m_objListView = Me.ListView5
            Case 5
                YmPrintSet.m_objListView = Me.ListView6
        End Select
        ' The subtitle records the current filters, the operator and the current time as they
        ' stand when printing starts, not as they were at the last refresh.
        YmPrintSet.m_strReportSubTitle = "客源:" & Trim$(ComboBox1.Text) & ", 房型:" & Trim$(ComboBox3.Text) & ", 查询条件:" & Trim$(ComboBox2.Text) & _
        ",查询内容:" & Trim$(TextBox1.Text) & ",操作员:" & Trim$(main_ParamList.m_strUserName) & ",打印时间:" & Now

        YmPrintSet.ShowDialog()
        YmPrintSet.Dispose()

        ' When the dialog reports saved settings, the list's report configuration is reread. Its
        ' headers are clickable only if ReadReportConfigSub returns True.
        If YmPrintSet.m_blnSaveConfitFlag = True Then
            If ReadReportConfigSub(YmPrintSet.m_objListView) = True Then
                YmPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                YmPrintSet.m_objListView.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        YmPrintSet = Nothing
        If Me.TextBox1.Enabled = True Then Me.TextBox1.Focus()
        Exit Sub
ErrorHandler:
        Err.Clear()
    End Sub
    '重新读取当前用户的权限,刷新时使权限修改生效
    Private Sub RefreshUserQuanXian()
        ' Val turns the group number into a number before it is placed in the SQL. If the query
        ' returns Nothing, main_user keeps the permissions it already held.
        Dim objDS As DataSet = GetDateSet("SELECT Modul_Name,Modul_Caption,Use_Flag FROM Sys_Group_Quanxian WHERE Group_No=" & Val(main_ParamList.m_strUsrGroupNo), True, False)
        If objDS IsNot Nothing Then main_user = objDS
    End Sub

End Class
