''' <summary>
''' Lists room records that were checked in or checked out within a chosen time window, for the
''' current chain. At load the form sets a default one-day window from the server date and the night
''' check time. It fills the two filter combos and then runs RefreshRoomChangeList. That method
''' builds one SQL query from the date pickers, combos and search box, and fills ListView1. Each
''' room record gets a main row, followed by up to two rows for its other guests, and a summary row
''' closes the list. Rows keep the list number and order number in their tags, so Button4 and a
''' double-click can open the check-in editor and refresh afterwards.
''' </summary>
Public Class frmReportCheckInList
    ''' <summary>
    ''' Server clock value read once at load and used only for its date part when building the
    ''' default window, so the default follows the server rather than the local clock.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmReportCheckInList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Errors here and in most handlers jump to PROC_ERR, which clears the error and exits
        ' without a message, so a failure part way can leave the form partly set up.
        On Error GoTo PROC_ERR

        ' An empty search box keeps the first refresh free of the text filter.
        TextBox1.Text = ""
        m_datServerTime = GetServerDate()
        ' Joins the server's date with the time-of-day of the night check setting by formatting
        ' both as text and parsing the result. Example: a night check time of 06:00:00 gives the
        ' server's current date at 06:00:00.
        Dim datToday As Date = CDate(m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        ' Setting DateTime1 fires DateTime1_ValueChanged, which may move the date forward when
        ' older reports are not allowed.
        DateTime1.Value = datToday
        ' 23.9999 hours is 23 h 59 min 59.64 s. With a 06:00:00 start, the end is 05:59:59.64 the
        ' next day. The query formats it to whole seconds (05:59:59), so the window covers just
        ' under one day and stops before the next start.
        DateTime2.Value = datToday.AddHours(23.9999)
        ' Header clicking, and with it column sorting, is enabled only when ReadReportConfigSub
        ' returns True for this list.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' Must run before the first refresh. RefreshRoomChangeList treats any ComboBox1 text other
        ' than "<所有>" as a filter, so an empty combo would filter on an empty customer-source
        ' value.
        Call InitBasicItem()

        Call RefreshRoomChangeList()
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo PROC_ERR
        ' Sorting is handed to ListViewSetOrder with the index of the clicked column.
        Call ListViewSetOrder(ListView1, e.Column)
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' GroupBox1 stretches to the right edge of the client area, GroupBox2 takes the same width and
    ''' runs to the bottom, and ListView1 fills GroupBox2 less 4 pixels of width and 10 of height.
    ''' Example: an 800x600 client area with GroupBox1.Left 8 and GroupBox2.Top 100 gives groups 792
    ''' wide, GroupBox2 500 high and a 788x490 list.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo PROC_ERR

        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width

        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub frmReportCheckInList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

    ''' <summary>
    ''' ComboBox2's fixed entries must match the Select Case labels in RefreshRoomChangeList
    ''' exactly, or choosing one adds no room-type condition.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo PROC_ERR

        Dim intRows As Integer
        Dim intCount As Integer
        ' "<所有>" is the text RefreshRoomChangeList compares against to skip the customer-source
        ' filter.
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")

        ' Customer-source names come from TR_Basic_Item rows of that item type that belong to the
        ' current chain or have a blank Chain_No, sorted by name.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim$(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"

        ' mds is reused for every query; it is cleared before being replaced and again after its
        ' rows are read.
        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If Not mds.Tables Is Nothing Then
                If mds.Tables.Count > 0 Then
                    intRows = mds.Tables(0).Rows.Count
                    If intRows > 0 Then
                        For intCount = 0 To intRows - 1
                            ' Null names are skipped. A name stored both under the chain and under
                            ' the blank chain is added twice, since nothing removes duplicates.
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Item_Name")) Then
                                ComboBox1.Items.Add(Trim$(mds.Tables(0).Rows(intCount)("Item_Name")))
                            End If
                        Next
                    End If
                End If
                mds.Clear()
            End If
        End If
        ' With both combos on "<所有>", the first refresh filters only by date window and chain.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    ''' <summary>
    ''' Clears and refills ListView1 from one query. Per record it adds a main row, then a row for
    ''' each of guests A and B whose name is not empty, and after all records a summary row. Totals
    ''' are taken only from main rows.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo PROC_ERR

        Dim CurRecord As System.Windows.Forms.ListViewItem
        Dim datTime As Date
        Dim dblRoomPrice As Double
        Dim intSelRow As Integer
        Dim intRows As Integer
        Dim intCount As Integer
        Dim strGuestName(1) As String   '客户名称
        Dim strGuestSex(1) As String    '客户性别
        Dim strGuestIDType(1) As String 'ID类型
        Dim strGuestID(1) As String     '客人ID
        Dim strGuestAddress(1) As String
        Dim strScreenType As String
        Dim strListNo As String
        Dim strOrderNO As String

        Dim lngRoomCount As Long
        Dim lngFreeCount As Long
        Dim lngLongCount As Long
        Dim lngTimeCount As Long
        Dim lngPeopleCount As Long
        Dim strTmpVar As String

        ' The selected row is remembered by position, not by record, so after a filter change the
        ' same index may point at a different row.
        intSelRow = 0
        If ListView1.SelectedItems.Count > 0 Then
            intSelRow = ListView1.SelectedItems.Item(0).Index
        End If
        ListView1.Items.Clear()

        lngRoomCount = 0
        lngFreeCount = 0
        lngLongCount = 0
        lngTimeCount = 0
        dblRoomPrice = 0
        lngPeopleCount = 0
        ' The wait indicator is hidden again on both the normal path and the error path.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        sqlstr = "SELECT a.Order_No,a.ListNo,a.Room_No,a.RoomPrice,a.Man_Name,a.SelectRoomTime,a.Cancel_Date,a.Sited_Days,a.Sited_TimeFlag,a.Sited_FreeFlag,a.Man_Address,"
        sqlstr = sqlstr & "a.Sited_LongFlag,a.Room_BillState,a.Man_Sex,a.Man_IDType,a.Man_IDNo,b.Custom_Type,a.Man_Count,"
        sqlstr = sqlstr & "a.Man_NameA,a.Man_SexA,a.Man_IDTypeA,a.Man_IDNoA,a.Man_AddressA,a.Man_NameB,a.Man_SexB,a.Man_IDTypeB,a.Man_IDNoB,a.Man_AddressB"
        ' Only room records with bill state 2 or 3 are read; further down, state 3 is labelled
        ' checkout and anything else check-in.
        sqlstr = sqlstr & " FROM TR_Order_Room_List a,TR_Order_Inform b WHERE a.Order_No=b.Order_No AND (a.Room_BillState =2 OR a.Room_BillState=3)"

        ' The window is inclusive at both ends and compares SelectRoomTime with picker values
        ' formatted to whole seconds.
        sqlstr = sqlstr & " AND a.SelectRoomTime>='" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "' And a.SelectRoomTime<='" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        sqlstr = sqlstr & " AND b.Chain_No='" & Trim$(main_ParamList.m_strCurrentChainNo) & "'"

        If Trim$(ComboBox1.Text) <> "<所有>" Then
            ' Single quotes in the chosen text are doubled so the value stays a single SQL string
            ' literal.
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim$(ComboBox1.Text), "'", "''") & "'"
        End If

        ' Day rooms require both the hourly and free flags to be zero but do not test the
        ' long-stay flag, so a long-stay row with the other flags at zero still appears under day
        ' rooms. Any other text, including "<所有>", adds no condition.
        Select Case Trim$(ComboBox2.Text)
            Case "日租房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0"
            Case "钟点房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=1"
            Case "免费房"
                sqlstr = sqlstr & " AND a.Sited_FreeFlag=1"
            Case "长包房"
                sqlstr = sqlstr & " AND a.Sited_LongFlag=1"
        End Select

        ' The search term must equal the order number, room number, room type, an ID type, an ID
        ' number or a sex. For the names and addresses of the main guest and guests A and B, it
        ' matches as a substring through LIKE '%term%'.
        If Trim$(TextBox1.Text).Length > 0 Then
            strTmpVar = Replace(Trim$(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " AND (a.Order_No='" & strTmpVar & "' OR a.Room_No='" & strTmpVar & "' OR Room_Type='" & strTmpVar & "'"
            sqlstr = sqlstr & " OR a.Man_Name LIKE '%" & strTmpVar & "%' OR a.Man_IDType='" & strTmpVar & "' OR a.Man_IDNo='" & strTmpVar & "' OR Man_Address LIKE '%" & strTmpVar & "%' OR a.Man_Sex='" & strTmpVar & "'"
            sqlstr = sqlstr & " OR a.Man_NameA LIKE '%" & strTmpVar & "%' OR a.Man_IDTypeA='" & strTmpVar & "' OR a.Man_IDNoA='" & strTmpVar & "' OR Man_AddressA LIKE '%" & strTmpVar & "%' OR a.Man_SexA='" & strTmpVar & "'"
            sqlstr = sqlstr & " OR a.Man_NameB LIKE '%" & strTmpVar & "%' OR a.Man_IDTypeB='" & strTmpVar & "' OR a.Man_IDNoB='" & strTmpVar & "' OR Man_AddressB LIKE '%" & strTmpVar & "%' OR a.Man_SexB='" & strTmpVar & "')"
        End If
        ' Ordering by order number, then room number, keeps the rooms of one order together.
        sqlstr = sqlstr & " Order By a.Order_No,a.Room_No ASC"

        If Not mds Is Nothing Then
            mds.Clear()
        End If
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If Not mds.Tables Is Nothing Then
                If mds.Tables.Count > 0 Then
                    intRows = mds.Tables(0).Rows.Count
                    If intRows > 0 Then
                        ' Rows.Count is reduced by one so intCount runs from 0 to the last row
                        ' index.
                        intRows = intRows - 1
                        For intCount = 0 To intRows
                            CurRecord = New ListViewItem
                            ' A null order number is shown as a space and leaves strOrderNO empty,
                            ' which later stops Button4_Click from opening that row.
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Order_No")) Then
                                strOrderNO = Trim$(mds.Tables(0).Rows(intCount)("Order_No"))
                                CurRecord.Text = strOrderNO
                            Else
                                strOrderNO = ""
                                CurRecord.Text = " "
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Room_No")) Then
                                CurRecord.SubItems.Add(Trim$(mds.Tables(0).Rows(intCount)("Room_No")))
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            strScreenType = "入住"
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Room_BillState")) Then
                                If mds.Tables(0).Rows(intCount)("Room_BillState") = 3 Then
                                    strScreenType = "退房"
                                End If
                            End If
                            CurRecord.SubItems.Add(strScreenType)

                            ' Only non-null prices are added to dblRoomPrice. Example: prices 100,
                            ' null and 80 give a total of 180 in the summary row.
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("RoomPrice")) Then
                                Dim dblTmp As Double = mds.Tables(0).Rows(intCount)("RoomPrice")
                                dblRoomPrice = dblRoomPrice + dblTmp
                                CurRecord.SubItems.Add(Trim$(dblTmp.ToString))
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("SelectRoomTime")) Then
                                datTime = CDate(mds.Tables(0).Rows(intCount)("SelectRoomTime"))
                                CurRecord.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Cancel_Date")) Then
                                datTime = CDate(mds.Tables(0).Rows(intCount)("Cancel_Date"))
                                CurRecord.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Sited_Days")) Then
                                CurRecord.SubItems.Add(Trim$(mds.Tables(0).Rows(intCount)("Sited_Days").ToString))
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            ' Each main row adds one to lngRoomCount. The label is overwritten in
                            ' the order long stay, hourly, free, so the last flag that is set
                            ' wins, but each count rises on its own. A row with both the long-stay
                            ' and free flags above 0 is labelled free and adds one to both
                            ' lngLongCount and lngFreeCount.
                            strScreenType = "日租"
                            lngRoomCount = lngRoomCount + 1
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Sited_LongFlag")) Then
                                If (mds.Tables(0).Rows(intCount)("Sited_LongFlag") > 0) Then
                                    strScreenType = "长包"
                                    lngLongCount = lngLongCount + 1
                                End If
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Sited_TimeFlag")) Then
                                If (mds.Tables(0).Rows(intCount)("Sited_TimeFlag") > 0) Then
                                    strScreenType = "钟点"
                                    lngTimeCount = lngTimeCount + 1
                                End If
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Sited_FreeFlag")) Then
                                If (mds.Tables(0).Rows(intCount)("Sited_FreeFlag") > 0) Then
                                    strScreenType = "免费"
                                    lngFreeCount = lngFreeCount + 1
                                End If
                            End If
                            CurRecord.SubItems.Add(strScreenType)

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Custom_Type")) Then
                                CurRecord.SubItems.Add(Trim$(mds.Tables(0).Rows(intCount)("Custom_Type")))
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_Count")) Then
                                CurRecord.SubItems.Add(Trim$(mds.Tables(0).Rows(intCount)("Man_Count").ToString))
                                ' Null guest counts add nothing to the people total.
                                lngPeopleCount = lngPeopleCount + mds.Tables(0).Rows(intCount)("Man_Count")
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_Name")) Then
                                strScreenType = Trim$(mds.Tables(0).Rows(intCount)("Man_Name"))
                                ' Name, ID number and address pass through CreateGuestInformPSW
                                ' with codes 0, 1 and 3, and the returned text is what is shown.
                                ' Sex and ID type are shown as stored.
                                strScreenType = main_ParamList.CreateGuestInformPSW(0, strScreenType)
                                CurRecord.SubItems.Add(strScreenType)
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_Sex")) Then
                                CurRecord.SubItems.Add(Trim$(mds.Tables(0).Rows(intCount)("Man_Sex")))
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_IDType")) Then
                                CurRecord.SubItems.Add(Trim$(mds.Tables(0).Rows(intCount)("Man_IDType")))
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_IDNo")) Then
                                strScreenType = Trim$(mds.Tables(0).Rows(intCount)("Man_IDNo"))
                                strScreenType = main_ParamList.CreateGuestInformPSW(1, strScreenType)
                                CurRecord.SubItems.Add(strScreenType)
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_Address")) Then
                                strScreenType = Trim$(mds.Tables(0).Rows(intCount)("Man_Address"))
                                strScreenType = main_ParamList.CreateGuestInformPSW(3, strScreenType)
                                CurRecord.SubItems.Add(strScreenType)
                            Else
                                CurRecord.SubItems.Add(" ")
                            End If

                            '----获取主人的其他客人信息----
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_NameA")) Then
                                ' Guest A's fields go into slot 0 and guest B's into slot 1, with
                                ' nulls becoming empty. An empty name later decides whether that
                                ' guest gets a row at all.
                                strGuestName(0) = Trim$(mds.Tables(0).Rows(intCount)("Man_NameA"))
                            Else
                                strGuestName(0) = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_SexA")) Then
                                strGuestSex(0) = Trim$(mds.Tables(0).Rows(intCount)("Man_SexA"))
                            Else
                                strGuestSex(0) = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_IDTypeA")) Then
                                strGuestIDType(0) = Trim$(mds.Tables(0).Rows(intCount)("Man_IDTypeA"))
                            Else
                                strGuestIDType(0) = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_IDNoA")) Then
                                strGuestID(0) = Trim$(mds.Tables(0).Rows(intCount)("Man_IDNoA"))
                            Else
                                strGuestID(0) = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_AddressA")) Then
                                strGuestAddress(0) = Trim$(mds.Tables(0).Rows(intCount)("Man_AddressA"))
                            Else
                                strGuestAddress(0) = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_NameB")) Then
                                strGuestName(1) = Trim$(mds.Tables(0).Rows(intCount)("Man_NameB"))
                            Else
                                strGuestName(1) = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_SexB")) Then
                                strGuestSex(1) = Trim$(mds.Tables(0).Rows(intCount)("Man_SexB"))
                            Else
                                strGuestSex(1) = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_IDTypeB")) Then
                                strGuestIDType(1) = Trim$(mds.Tables(0).Rows(intCount)("Man_IDTypeB"))
                            Else
                                strGuestIDType(1) = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_IDNoB")) Then
                                strGuestID(1) = Trim$(mds.Tables(0).Rows(intCount)("Man_IDNoB"))
                            Else
                                strGuestID(1) = ""
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("Man_AddressB")) Then
                                strGuestAddress(1) = Trim$(mds.Tables(0).Rows(intCount)("Man_AddressB"))
                            Else
                                strGuestAddress(1) = ""
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(intCount)("ListNo")) Then
                                strListNo = Trim$(mds.Tables(0).Rows(intCount)("ListNo").ToString)
                            Else
                                ' A null ListNo is stored as "0" in the tags.
                                strListNo = "0"
                            End If
                            ' ListNo goes in the item Tag and the order number in SubItems(1).Tag.
                            ' Button4_Click reads both, and guest rows carry the same values, so
                            ' they open the same record as their main row.
                            CurRecord.Tag = strListNo
                            CurRecord.SubItems(1).Tag = strOrderNO
                            ' The main row is added before its guest rows so they sit directly
                            ' below it.
                            ListView1.Items.Add(CurRecord)

                            '----加入客户其他信息客户----
                            If strGuestName(0).Length > 0 Then
                                ' The text plus nine blank subitems fill columns 0 to 9, so the
                                ' guest's name lands in column 10, the Man_Name column of the main
                                ' row. Sex, ID type, ID number and address then line up as well.
                                ' Guest rows add nothing to any total.
                                CurRecord = New ListViewItem
                                CurRecord.Text = " "
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")

                                strScreenType = strGuestName(0)
                                strScreenType = main_ParamList.CreateGuestInformPSW(0, strScreenType)
                                CurRecord.SubItems.Add(strScreenType)
                                CurRecord.SubItems.Add(strGuestSex(0))
                                CurRecord.SubItems.Add(strGuestIDType(0))

                                strScreenType = strGuestID(0)
                                strScreenType = main_ParamList.CreateGuestInformPSW(1, strScreenType)
                                CurRecord.SubItems.Add(strScreenType)

                                strScreenType = strGuestAddress(0)
                                strScreenType = main_ParamList.CreateGuestInformPSW(3, strScreenType)
                                CurRecord.SubItems.Add(strScreenType)
                                CurRecord.Tag = strListNo
                                CurRecord.SubItems(1).Tag = strOrderNO
                                ListView1.Items.Add(CurRecord)
                            End If

                            ' Guest B's row is built the same way and is added even when guest A
                            ' had no name.
                            If strGuestName(1).Length > 0 Then
                                CurRecord = New ListViewItem
                                CurRecord.Text = " "
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")
                                CurRecord.SubItems.Add(" ")

                                strScreenType = strGuestName(1)
                                strScreenType = main_ParamList.CreateGuestInformPSW(0, strScreenType)
                                CurRecord.SubItems.Add(strScreenType)
                                CurRecord.SubItems.Add(strGuestSex(1))
                                CurRecord.SubItems.Add(strGuestIDType(1))

                                strScreenType = strGuestID(1)
                                strScreenType = main_ParamList.CreateGuestInformPSW(1, strScreenType)
                                CurRecord.SubItems.Add(strScreenType)

                                strScreenType = strGuestAddress(1)
                                strScreenType = main_ParamList.CreateGuestInformPSW(3, strScreenType)
                                CurRecord.SubItems.Add(strScreenType)
                                CurRecord.Tag = strListNo
                                CurRecord.SubItems(1).Tag = strOrderNO
                                ListView1.Items.Add(CurRecord)
                            End If
                        Next

                        ' Added only when the query returned at least one record. Columns: price
                        ' total in 3, hourly and free counts in 4 and 5, long-stay count in 8,
                        ' people total in 9 under the guest-count column, room total in 10. It is
                        ' padded to the same 15 columns as the data rows.
                        CurRecord = New ListViewItem
                        CurRecord.Text = "合计:"
                        CurRecord.SubItems.Add(" ")
                        CurRecord.SubItems.Add(" ")
                        CurRecord.SubItems.Add(Trim$(dblRoomPrice.ToString))
                        CurRecord.SubItems.Add("钟点房:" & Trim$(lngTimeCount.ToString))
                        CurRecord.SubItems.Add("免费房:" & Trim$(lngFreeCount.ToString))
                        CurRecord.SubItems.Add(" ")
                        CurRecord.SubItems.Add(" ")
                        CurRecord.SubItems.Add("长包房:" & Trim$(lngLongCount.ToString))
                        CurRecord.SubItems.Add(Trim$(lngPeopleCount.ToString))
                        CurRecord.SubItems.Add("总房数:" & Trim$(lngRoomCount.ToString))
                        CurRecord.SubItems.Add(" ")
                        CurRecord.SubItems.Add(" ")
                        CurRecord.SubItems.Add(" ")
                        CurRecord.SubItems.Add(" ")
                        ' UseItemStyleForSubItems makes the MistyRose background cover the whole
                        ' row.
                        CurRecord.UseItemStyleForSubItems = True
                        CurRecord.BackColor = Color.MistyRose
                        ' Empty tags, together with the caption check in Button4_Click, keep the
                        ' summary row from opening the editor.
                        CurRecord.Tag = ""
                        CurRecord.SubItems(1).Tag = ""
                        ListView1.Items.Add(CurRecord)
                    End If
                End If
                mds.Clear()
            End If
        End If

        ' The remembered position is reselected only if the new list still has that many rows, so
        ' an empty result selects nothing.
        If ListView1.Items.Count > intSelRow Then
            ListView1.Items(intSelRow).Selected = True
        End If
        UcWaiterFor1.Visible = False
PROC_EXIT:
        Exit Sub

' Unlike the other handlers, this one reports the error, since the list may already be cleared and
' only partly refilled.
PROC_ERR:
        UcWaiterFor1.Visible = False
        MsgBox("刷新数据失败,列表可能不完整: " & Err.Description, MsgBoxStyle.Exclamation, Me.Text)
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Call RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo PROC_ERR
        ' The print setup dialog receives the list view itself, the form title, and a subtitle
        ' recording the filters, the print time and the current user.
        Dim frmEnd As New frmListViewPrintSet
        frmEnd.m_objListView = ListView1
        frmEnd.m_strReportTitle = Me.Text
        frmEnd.m_strReportSubTitle = "日期:" & DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 客源类型:" & Trim$(ComboBox1.Text) & ", 方式:" & Trim$(ComboBox2.Text) & ", 查找:" & Trim$(TextBox1.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim$(main_ParamList.m_strUserName)
        frmEnd.ShowDialog()
        ' If the dialog saved its column config, the config is read again and header clickability
        ' reapplied, the same step as at load.
        If frmEnd.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        ' Disposed explicitly because a form shown with ShowDialog is not disposed when it closes.
        frmEnd.Dispose()
        frmEnd = Nothing
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens ShowCheckInEdit for the selected row and reloads the list only when it returns True.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo PROC_ERR
        Dim strOrderNO As String
        Dim strListNo As String
        If ListView1.Items.Count > 0 AndAlso ListView1.SelectedItems.Count > 0 Then
            ' The summary row is recognised by its caption and ignored.
            If Trim$(ListView1.SelectedItems(0).Text) = "合计:" Then
                Exit Sub
            End If
            strOrderNO = Trim$(ListView1.SelectedItems(0).SubItems(1).Tag)
            ' Order numbers shorter than 10 characters are not opened; this covers the summary
            ' row's empty tag and rows whose order number was null.
            If strOrderNO.Length < 10 Then
                Exit Sub
            End If
            strListNo = Trim$(ListView1.SelectedItems(0).Tag)
            If ShowCheckInEdit(strOrderNO, strListNo, "", False, "", False, False, Nothing, False) Then
                Call RefreshRoomChangeList()
            End If
        End If
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo PROC_ERR
        ' Choosing a customer source only moves focus to the search box, so Enter can run the
        ' query; the list itself is not refreshed.
        TextBox1.Focus()
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' A double-click behaves exactly like Button4.
        Call Button4_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo PROC_ERR
        ' When m_blnReportFindLongDay is False, the start may not be earlier than
        ' m_datReportServerDay. An earlier pick keeps its time-of-day but takes that day's date,
        ' so a pick of 22:00 on an earlier day becomes m_datReportServerDay's date at 22:00:00.
        ' The value is assigned as text and converted back to a date, and that assignment fires
        ' this handler again.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
PROC_EXIT:
        Exit Sub

PROC_ERR:
        Err.Clear()
        Resume PROC_EXIT
    End Sub
End Class
