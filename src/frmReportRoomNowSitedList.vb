''' <summary>
''' Lists the rooms currently occupied in the current chain: one main row per order-room line, up to
''' two extra rows for companion guests, and a highlighted totals row at the end. On load the form
''' fills both combo boxes and then calls RefreshRoomChangeList. That method runs two queries with
''' identical filters: one supplies the rows, the other supplies the customer names that
''' GetCustomName looks up. Each row keeps its list number in Tag and its order number in the Tag of
''' its room cell, and the edit handler reads both. Most handlers clear Err, so an error leaves the
''' list as far as it got.
''' </summary>
Public Class frmReportRoomNowSitedList
    ''' <summary>
    ''' Filled from GetServerDate when the form loads.
    ''' </summary>
    Private m_datServerTime As DateTime
    ''' <summary>
    ''' Holds the customer number and name rows from the second query in RefreshRoomChangeList. Each
    ''' refresh clears and replaces it before the main rows are built, and GetCustomName reads its
    ''' table 0.
    ''' </summary>
    Private m_mds As New DataSet

    ''' <summary>
    ''' Scans table 0 of m_mds in order and returns the trimmed CustomName of the first row whose
    ''' trimmed Custom_No equals p_strCustomNo. The result is "" if m_mds has no rows, if nothing
    ''' matches, if the first match has a null name (the loop stops there and tries no later
    ''' duplicate), or if any error occurs. Only the stored side is trimmed, so the caller must pass
    ''' a trimmed number.
    ''' </summary>
    Private Function GetCustomName(ByVal p_strCustomNo As String) As String
        On Error GoTo err_Renamed
        Dim i_count As Integer
        ' Preset so that every early exit and the error path return an empty name.
        GetCustomName = ""
        If Not m_mds Is Nothing Then
            If Not m_mds.Tables.Count <= 0 Then
                If m_mds.Tables(0).Rows.Count > 0 Then

                    For i_count = 0 To m_mds.Tables(0).Rows.Count - 1
                        If IsDBNull(m_mds.Tables(0).Rows(i_count)("Custom_No")) = False Then
                            If Trim(m_mds.Tables(0).Rows(i_count)("Custom_No")) = p_strCustomNo Then
                                If IsDBNull(m_mds.Tables(0).Rows(i_count)("CustomName")) = True Then
                                    Exit For
                                Else
                                    GetCustomName = Trim(m_mds.Tables(0).Rows(i_count)("CustomName"))
                                    Exit Function
                                End If
                            End If
                        End If
                    Next
                End If
            End If
        End If
        Exit Function
err_Renamed:
        Err.Clear()
    End Function

    Private Sub frmReportRoomNowSitedList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo err_Renamed
        ' An empty search box means the first refresh adds no search condition.
        TextBox1.Text = ""
        m_datServerTime = GetServerDate()
        ' The Boolean result of ReadReportConfigSub decides whether the column headers are
        ' clickable, and so whether ListView1_ColumnClick can sort.
        If ReadReportConfigSub(ListView1) = True Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' InitBasicItem must run before the first refresh because it sets both combo boxes to
        ' "<所有>", which the refresh treats as no filter. If the combo text were empty, Trim("")
        ' would differ from "<所有>", the query would gain a Custom_Type='' condition and match only
        ' rows with an empty customer type.
        InitBasicItem()
        RefreshRoomChangeList()
        ' Timer1 disables itself on its first tick and then shows ListView1.
        Timer1.Enabled = True
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_Renamed
        ' Sorting by the clicked column index is left to ListViewSetOrder.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches GroupBox1 to the right edge of the client area. GroupBox2 gets the same width and
    ''' runs down to the bottom, and ListView1 is inset by 4 pixels in width and 10 in height.
    ''' Example: an 800x600 client area with GroupBox1.Left = 0 and GroupBox2.Top = 60 gives
    ''' GroupBox2 800x540 and the list 796x530.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo err_Renamed
        GroupBox1.Width = Me.ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = Me.ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub frmReportRoomNowSitedList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Keeps the group boxes and the list tied to the client area on every resize.
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills ComboBox1 with "&lt;所有&gt;" followed by the customer-source names from TR_Basic_Item.
    ''' Fills ComboBox2 with "&lt;所有&gt;" and the four rent modes that RefreshRoomChangeList
    ''' recognises. Items are appended without clearing, so a second call would duplicate every
    ''' entry.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo err_Renamed
        Dim m_intCount As Integer
        Dim i As Integer

        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ' These four captions must stay identical to the Case labels in RefreshRoomChangeList,
        ' which compares the trimmed combo text against them.
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")

        ' Takes source types whose Chain_No is the current chain or empty, sorted by name
        ' ascending.
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        ' mds is also used by RefreshRoomChangeList, so it is cleared before being replaced and
        ' again after its names are copied.
        If Not (mds Is Nothing) Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not (mds Is Nothing) Then
            If Not mds.Tables.Count <= 0 Then
                m_intCount = mds.Tables(0).Rows.Count
                If m_intCount > 0 Then
                    For i = 0 To m_intCount - 1
                        ' Null names are skipped; the others are trimmed before being added.
                        If IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) = False Then ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(i)("Item_Name")))

                    Next
                End If
            End If
            mds.Clear()
        End If

        ' Setting both texts to "<所有>" is what makes the first refresh unfiltered.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Rebuilds ListView1 from the database using the current filters and keeps the selected
    ''' position. Rows are order-room lines with Room_BillState 2 whose order has Order_State 0 or 1
    ''' and belongs to the current chain, sorted by room number. Counters built up in the loop feed
    ''' the totals row appended after the last room.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo err_Renamed
        ' m_dblTotalCount sums RoomPrice and m_lngTotal counts main rows. m_lngNCount, m_lngCount
        ' and m_lngTCount count the hourly, free and long-term flags, and m_lngH sums Man_Count.
        Dim m_dblTotalCount As Double
        Dim m_Cnt As Integer
        Dim m_lngCount As Long
        Dim m_strTemp As String
        Dim m_tmpItem As ListViewItem
        Dim m_lngNCount As Long
        Dim m_lngTCount As Long
        Dim m_lngCount2 As Long
        Dim m_lngTotal As Long
        Dim m_dateCheckIn As DateTime
        Dim m_dblPrice As Double
        Dim m_lngH As Long
        Dim m_intCount As Integer
        Dim i As Integer
        Dim m_strtempno As String
        Dim m_strTemp1 As String
        Dim m_strOrderNo As String
        Dim m_strAddress() As String
        Dim m_strIDNo() As String
        Dim m_strIDType() As String
        Dim m_strSex() As String
        Dim m_strName() As String

        ' Index 0 holds the A companion and index 1 the B companion of the current row. Every
        ' field is overwritten for each row, so nothing carries over from one row to the next.
        ReDim m_strAddress(1)
        ReDim m_strName(1), m_strSex(1), m_strIDType(1), m_strIDNo(1)
        m_lngCount = 0
        m_lngNCount = 0
        m_lngTCount = 0
        m_lngTotal = 0
        m_dblTotalCount = 0
        m_lngH = 0
        m_intCount = 0
        ' Remembers the index rather than the item, because every item is recreated. With no
        ' selection the index stays 0, so the first row is selected after the refresh.
        If ListView1.SelectedItems.Count > 0 Then
            m_intCount = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' The wait indicator is hidden both on the normal path and in the error handler, so an
        ' error partway through does not leave it on screen.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        Dim m_strselect1 As String
        Dim m_strOper As String = ""
        ' The second query joins customer numbers to TR_Custom_Inform for the current chain. It
        ' receives exactly the same filter clauses as sqlstr, so it covers the same order-room
        ' lines and GetCustomName can resolve each row's Custom_No.
        m_strselect1 = "SELECT b.Custom_No,c.CustomName"
        m_strselect1 += " FROM TR_Order_Room_List a,TR_Order_Inform b,TR_Custom_Inform c"
        m_strselect1 += " WHERE c.CustomNo=b.Custom_No And c.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' And a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND a.Room_BillState=2 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        sqlstr = "SELECT a.Order_No,a.ListNo,a.Room_No,a.Room_BillState,a.Room_Price,a.RoomPrice,a.SelectRoomTime,a.Cancel_Date,a.Sited_Days,a.Sited_TimeFlag,a.Sited_FreeFlag,"
        sqlstr += "a.Sited_LongFlag,b.Custom_Type,a.Man_Name,a.Man_Sex,a.Man_Count,a.Man_IDType,a.Man_IDNo,a.Man_Address,b.Custom_No,"
        sqlstr += "a.Man_NameA,a.Man_SexA,a.Man_IDTypeA,a.Man_IDNoA,a.Man_AddressA,a.Man_NameB,a.Man_SexB,a.Man_IDTypeB,a.Man_IDNoB,a.Man_AddressB"
        sqlstr += " FROM TR_Order_Room_List a,TR_Order_Inform b"
        sqlstr += " WHERE a.Order_No=b.Order_No AND (b.Order_State=0 OR b.Order_State=1) AND a.Room_BillState=2 AND b.Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
        ' Each filter is appended to both queries in the same form, and single quotes in the
        ' user's text are doubled before it is embedded.
        If Trim(ComboBox1.Text) <> "<所有>" Then
            sqlstr = sqlstr & " AND b.Custom_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
            m_strselect1 = m_strselect1 & " AND b.Custom_Type='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If
        ' Day rent requires both the hourly and the free flag to be 0; the long-term flag is not
        ' tested. Each other mode tests only its own flag. "<所有>" or any unlisted text adds no
        ' condition.
        Select Case Trim(ComboBox2.Text)
            Case "日租房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0"
                m_strselect1 = m_strselect1 & " AND a.Sited_TimeFlag=0 AND a.Sited_FreeFlag=0"
            Case "钟点房"
                sqlstr = sqlstr & " AND a.Sited_TimeFlag=1"
                m_strselect1 = m_strselect1 & " AND a.Sited_TimeFlag=1"
            Case "免费房"
                sqlstr = sqlstr & " AND a.Sited_FreeFlag=1"
                m_strselect1 = m_strselect1 & " AND a.Sited_FreeFlag=1"
            Case "长包房"
                sqlstr = sqlstr & " AND a.Sited_LongFlag=1"
                m_strselect1 = m_strselect1 & " AND a.Sited_LongFlag=1"
        End Select
        ' The search term is matched exactly against order number, room number, ID type, ID number
        ' and sex. It is matched as a substring (LIKE '%term%') against names and addresses, for
        ' the main guest and both companions. Example: "12" matches room "12" exactly, and also
        ' any name or address that contains "12".
        If Trim(TextBox1.Text).Length > 0 Then
            Dim m_strtrim As String
            m_strtrim = Replace(Trim(TextBox1.Text), "'", "''")

            sqlstr = sqlstr & " AND (a.Order_No='" & m_strtrim & "' OR a.Room_No='" & m_strtrim & "'"
            sqlstr = sqlstr & " OR a.Man_Name LIKE '%" & m_strtrim & "%' OR a.Man_IDType='" & m_strtrim & "' OR a.Man_IDNo='" & m_strtrim & "' OR Man_Address LIKE '%" & m_strtrim & "%' OR a.Man_Sex='" & m_strtrim & "'"
            sqlstr = sqlstr & " OR a.Man_NameA LIKE '%" & m_strtrim & "%' OR a.Man_IDTypeA='" & m_strtrim & "' OR a.Man_IDNoA='" & m_strtrim & "' OR Man_AddressA LIKE '%" & m_strtrim & "%' OR a.Man_SexA='" & m_strtrim & "'"
            sqlstr = sqlstr & " OR a.Man_NameB LIKE '%" & m_strtrim & "%' OR a.Man_IDTypeB='" & m_strtrim & "' OR a.Man_IDNoB='" & m_strtrim & "' OR Man_AddressB LIKE '%" & m_strtrim & "%' OR a.Man_SexB='" & m_strtrim & "')"
            m_strselect1 = m_strselect1 & " AND (a.Order_No='" & m_strtrim & "' OR a.Room_No='" & m_strtrim & "'"
            m_strselect1 = m_strselect1 & " OR a.Man_Name LIKE '%" & m_strtrim & "%' OR a.Man_IDType='" & m_strtrim & "' OR a.Man_IDNo='" & m_strtrim & "' OR Man_Address LIKE '%" & m_strtrim & "%' OR a.Man_Sex='" & m_strtrim & "'"
            m_strselect1 = m_strselect1 & " OR a.Man_NameA LIKE '%" & m_strtrim & "%' OR a.Man_IDTypeA='" & m_strtrim & "' OR a.Man_IDNoA='" & m_strtrim & "' OR Man_AddressA LIKE '%" & m_strtrim & "%' OR a.Man_SexA='" & m_strtrim & "'"
            m_strselect1 = m_strselect1 & " OR a.Man_NameB LIKE '%" & m_strtrim & "%' OR a.Man_IDTypeB='" & m_strtrim & "' OR a.Man_IDNoB='" & m_strtrim & "' OR Man_AddressB LIKE '%" & m_strtrim & "%' OR a.Man_SexB='" & m_strtrim & "')"

        End If
        ' Only the main query is ordered; GetCustomName simply takes the first matching row of the
        ' second result.
        sqlstr = sqlstr & " ORDER BY a.Room_No ASC"
        If Not (mds Is Nothing) Then mds.Clear()
        If Not (m_mds Is Nothing) Then m_mds.Clear()
        ' Both results replace the previous ones. If mds comes back as Nothing, no rows are built
        ' and the list stays empty.
        mds = GetDateSet(sqlstr, True, False)
        m_mds = GetDateSet(m_strselect1, True, False)
        If Not (mds Is Nothing) Then
            If Not mds.Tables.Count <= 0 Then
                m_Cnt = mds.Tables(0).Rows.Count
                If m_Cnt > 0 Then
                    ' The upper bound is count minus 1, so i visits each row exactly once.
                    m_Cnt = m_Cnt - 1
                    For i = 0 To m_Cnt
                        m_tmpItem = New ListViewItem
                        ' A null order number leaves m_strOrderNo empty, which later makes the
                        ' edit handler refuse this row.
                        If IsDBNull(mds.Tables(0).Rows(i)("Order_No")) = False Then
                            m_strOrderNo = Trim(mds.Tables(0).Rows(i)("Order_No"))
                            m_tmpItem.Text = m_strOrderNo
                        Else
                            m_strOrderNo = ""
                            m_tmpItem.Text = " "
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Room_No")) = False Then
                            m_tmpItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Room_No")))
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        '状态
                        m_strTemp = "入住"
                        ' The status column defaults to the check-in label; only Room_BillState =
                        ' 3 switches it to the check-out label.
                        If IsDBNull(mds.Tables(0).Rows(i)("Room_BillState")) = False Then
                            If mds.Tables(0).Rows(i)("Room_BillState") = 3 Then
                                m_strTemp = "退房"
                            End If
                        End If
                        m_tmpItem.SubItems.Add(m_strTemp)
                        If IsDBNull(mds.Tables(0).Rows(i)("Room_Price")) = False Then
                            m_dblPrice = mds.Tables(0).Rows(i)("Room_Price")
                            m_tmpItem.SubItems.Add(Trim(m_dblPrice.ToString))
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        ' The price total adds RoomPrice (column 4), not Room_Price (column 3).
                        ' Example: rows with RoomPrice 100 and 80.5 give 180.5 under column 4 of
                        ' the totals row.
                        If IsDBNull(mds.Tables(0).Rows(i)("RoomPrice")) = False Then
                            m_dblPrice = mds.Tables(0).Rows(i)("RoomPrice")
                            m_dblTotalCount = m_dblTotalCount + m_dblPrice
                            m_tmpItem.SubItems.Add(Trim(m_dblPrice.ToString))
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("SelectRoomTime")) = False Then
                            m_dateCheckIn = mds.Tables(0).Rows(i)("SelectRoomTime")
                            m_tmpItem.SubItems.Add(m_dateCheckIn.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Cancel_Date")) = False Then
                            m_dateCheckIn = mds.Tables(0).Rows(i)("Cancel_Date")
                            m_tmpItem.SubItems.Add(m_dateCheckIn.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Sited_Days")) = False Then
                            m_tmpItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Sited_Days").ToString))
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        ' The rent-type label defaults to day rent. Long-term, hourly and free are
                        ' then checked in that order, so the last flag that is set decides the
                        ' label. Each set flag still adds to its own counter: a row with both the
                        ' long-term and free flags set shows the free label but adds 1 to both
                        ' m_lngTCount and m_lngCount.
                        m_strTemp = "日租"
                        ' Every main row counts as one room, whatever its flags.
                        m_lngTotal = m_lngTotal + 1
                        If IsDBNull(mds.Tables(0).Rows(i)("Sited_LongFlag")) = False Then
                            If mds.Tables(0).Rows(i)("Sited_LongFlag") > 0 Then
                                m_strTemp = "长包"
                                m_lngTCount = m_lngTCount + 1
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Sited_TimeFlag")) = False Then
                            If mds.Tables(0).Rows(i)("Sited_TimeFlag") > 0 Then
                                m_strTemp = "钟点"
                                m_lngNCount = m_lngNCount + 1
                            End If
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Sited_FreeFlag")) = False Then
                            If mds.Tables(0).Rows(i)("Sited_FreeFlag") > 0 Then
                                m_strTemp = "免费"
                                m_lngCount = m_lngCount + 1
                            End If
                        End If
                        m_tmpItem.SubItems.Add(m_strTemp)
                        If IsDBNull(mds.Tables(0).Rows(i)("Custom_Type")) = False Then
                            m_tmpItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Custom_Type")))
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_Count")) = False Then
                            m_tmpItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_Count").ToString))
                            ' m_lngH sums the guest count of each main row; companion rows add
                            ' nothing.
                            m_lngH = m_lngH + mds.Tables(0).Rows(i)("Man_Count")
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_Name")) = False Then
                            m_strTemp = Trim(mds.Tables(0).Rows(i)("Man_Name"))
                            ' Name, ID number and address go through
                            ' main_ParamList.CreateGuestInformPSW with codes 0, 1 and 3 before
                            ' display, while sex and ID type are shown as stored. The companion
                            ' rows below use the same codes.
                            m_strTemp = main_ParamList.CreateGuestInformPSW(0, m_strTemp)
                            m_tmpItem.SubItems.Add(m_strTemp)
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_Sex")) = False Then
                            m_tmpItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_Sex")))
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_IDType")) = False Then
                            m_tmpItem.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_IDType")))
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_IDNo")) = False Then
                            m_strTemp = Trim(mds.Tables(0).Rows(i)("Man_IDNo"))
                            m_strTemp = main_ParamList.CreateGuestInformPSW(1, m_strTemp)
                            m_tmpItem.SubItems.Add(m_strTemp)
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_Address")) = False Then
                            m_strTemp = Trim(mds.Tables(0).Rows(i)("Man_Address"))
                            m_strTemp = main_ParamList.CreateGuestInformPSW(3, m_strTemp)
                            m_tmpItem.SubItems.Add(m_strTemp)
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        ' The customer column shows "number|name". When GetCustomName finds no
                        ' name, the number is still shown, followed by a bare "|".
                        If IsDBNull(mds.Tables(0).Rows(i)("Custom_No")) = False Then
                            m_strTemp1 = Trim(mds.Tables(0).Rows(i)("Custom_No"))
                        Else
                            m_strTemp1 = ""
                        End If
                        If m_strTemp1.Length > 0 Then
                            m_strtempno = GetCustomName(m_strTemp1)
                            m_tmpItem.SubItems.Add(m_strTemp1 & "|" & m_strtempno)
                        Else
                            m_tmpItem.SubItems.Add(" ")
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_NameA")) = False Then
                            m_strName(0) = Trim(mds.Tables(0).Rows(i)("Man_NameA"))
                        Else
                            m_strName(0) = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_SexA")) = False Then
                            m_strSex(0) = Trim(mds.Tables(0).Rows(i)("Man_SexA"))
                        Else
                            m_strSex(0) = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_IDTypeA")) = False Then
                            m_strIDType(0) = Trim(mds.Tables(0).Rows(i)("Man_IDTypeA"))
                        Else
                            m_strIDType(0) = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_IDNoA")) = False Then
                            m_strIDNo(0) = Trim(mds.Tables(0).Rows(i)("Man_IDNoA"))
                        Else
                            m_strIDNo(0) = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_AddressA")) = False Then
                            m_strAddress(0) = Trim(mds.Tables(0).Rows(i)("Man_AddressA"))
                        Else
                            m_strAddress(0) = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_NameB")) = False Then
                            m_strName(1) = Trim(mds.Tables(0).Rows(i)("Man_NameB"))
                        Else
                            m_strName(1) = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_SexB")) = False Then
                            m_strSex(1) = Trim(mds.Tables(0).Rows(i)("Man_SexB"))
                        Else
                            m_strSex(1) = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_IDTypeB")) = False Then
                            m_strIDType(1) = Trim(mds.Tables(0).Rows(i)("Man_IDTypeB"))
                        Else
                            m_strIDType(1) = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_IDNoB")) = False Then
                            m_strIDNo(1) = Trim(mds.Tables(0).Rows(i)("Man_IDNoB"))
                        Else
                            m_strIDNo(1) = ""
                        End If
                        If IsDBNull(mds.Tables(0).Rows(i)("Man_AddressB")) = False Then
                            m_strAddress(1) = Trim(mds.Tables(0).Rows(i)("Man_AddressB"))
                        Else
                            m_strAddress(1) = ""
                        End If
                        ' ListNo goes into the item Tag, or "0" when it is null. Together with the
                        ' order number in SubItems(1).Tag it identifies the line passed to
                        ' ShowCheckInEdit.
                        If IsDBNull(mds.Tables(0).Rows(i)("ListNo")) = False Then
                            m_strOper = Trim(mds.Tables(0).Rows(i)("ListNo").ToString)
                        Else
                            m_strOper = "0"
                        End If

                        m_tmpItem.Tag = m_strOper
                        m_tmpItem.SubItems.Item(1).Tag = m_strOrderNo
                        ListView1.Items.Add(m_tmpItem)
                        ' A companion row is added only when its name is non-empty; the other
                        ' companion fields alone never produce a row. Ten blank cells fill columns
                        ' 1 to 10, so the guest details line up under columns 11 to 15 of the main
                        ' row, and the last blank fills the customer column.
                        If m_strName(0).Length > 0 Then
                            m_tmpItem = New ListViewItem
                            m_tmpItem.Text = " "
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_strTemp = m_strName(0)
                            m_strTemp = main_ParamList.CreateGuestInformPSW(0, m_strTemp)
                            m_tmpItem.SubItems.Add(m_strTemp)
                            m_tmpItem.SubItems.Add(m_strSex(0))
                            m_tmpItem.SubItems.Add(m_strIDType(0))
                            m_strTemp = m_strIDNo(0)
                            m_strTemp = main_ParamList.CreateGuestInformPSW(1, m_strTemp)
                            m_tmpItem.SubItems.Add(m_strTemp)
                            m_strTemp = m_strAddress(0)
                            m_strTemp = main_ParamList.CreateGuestInformPSW(3, m_strTemp)
                            m_tmpItem.SubItems.Add(m_strTemp)
                            m_tmpItem.SubItems.Add(" ")
                            ' Companion rows carry the same Tag and order number as their main
                            ' row, so editing from them opens the same order line.
                            m_tmpItem.Tag = m_strOper
                            m_tmpItem.SubItems.Item(1).Tag = m_strOrderNo
                            ListView1.Items.Add(m_tmpItem)
                        End If
                        If m_strName(1).Length > 0 Then
                            m_tmpItem = New ListViewItem
                            m_tmpItem.Text = " "
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.SubItems.Add(" ")
                            m_strTemp = m_strName(1)
                            m_strTemp = main_ParamList.CreateGuestInformPSW(0, m_strTemp)
                            m_tmpItem.SubItems.Add(m_strTemp)
                            m_tmpItem.SubItems.Add(m_strSex(1))
                            m_tmpItem.SubItems.Add(m_strIDType(1))
                            m_strTemp = m_strIDNo(1)
                            m_strTemp = main_ParamList.CreateGuestInformPSW(1, m_strTemp)
                            m_tmpItem.SubItems.Add(m_strTemp)
                            m_strTemp = m_strAddress(1)
                            m_strTemp = main_ParamList.CreateGuestInformPSW(3, m_strTemp)
                            m_tmpItem.SubItems.Add(m_strTemp)
                            m_tmpItem.SubItems.Add(" ")
                            m_tmpItem.Tag = m_strOper
                            m_tmpItem.SubItems.Item(1).Tag = m_strOrderNo
                            ListView1.Items.Add(m_tmpItem)
                        End If
                    Next
                    ' The totals row is built only when at least one row was returned, and it
                    ' reuses the main columns. Column 4 holds the RoomPrice sum, 5 the hourly
                    ' count, 6 the free count, 9 the long-term count, 10 the guest sum and 11 the
                    ' total rooms. Button4_Click checks its "合计:" text and empty tags to ignore
                    ' it.
                    m_tmpItem = New ListViewItem
                    m_tmpItem.Text = "合计:"
                    m_tmpItem.SubItems.Add(" ")
                    m_tmpItem.SubItems.Add(" ")
                    m_tmpItem.SubItems.Add(" ")
                    m_tmpItem.SubItems.Add(Trim(m_dblTotalCount.ToString))
                    m_tmpItem.SubItems.Add("钟点房:" & Trim(m_lngNCount.ToString))
                    m_tmpItem.SubItems.Add("免费房:" & Trim(m_lngCount.ToString))
                    m_tmpItem.SubItems.Add(" ")
                    m_tmpItem.SubItems.Add(" ")
                    m_tmpItem.SubItems.Add("长包房:" & Trim(m_lngTCount.ToString))
                    m_tmpItem.SubItems.Add(Trim(m_lngH.ToString))
                    m_tmpItem.SubItems.Add("总房数:" & Trim(m_lngTotal.ToString))
                    m_tmpItem.SubItems.Add(" ")
                    m_tmpItem.SubItems.Add(" ")
                    m_tmpItem.SubItems.Add(" ")
                    m_tmpItem.SubItems.Add(" ")
                    m_tmpItem.SubItems.Add(" ")
                    ' With UseItemStyleForSubItems set, the MistyRose background covers the whole
                    ' row.
                    m_tmpItem.UseItemStyleForSubItems = True
                    m_tmpItem.BackColor = Color.MistyRose
                    m_tmpItem.Tag = ""
                    m_tmpItem.SubItems.Item(1).Tag = ""
                    ListView1.Items.Add(m_tmpItem)
                End If
            End If
            mds.Clear()
        End If
        ' Reselects the remembered index only if it still exists; if the list has shrunk below it,
        ' nothing is selected.
        If ListView1.Items.Count > m_intCount Then
            ListView1.Items(m_intCount).Selected = True
        End If
        UcWaiterFor1.Visible = False
        Exit Sub
err_Renamed:
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Reruns the query with whatever filters are currently set.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshRoomChangeList()
    End Sub

    ''' <summary>
    ''' Hands ListView1 to frmListViewPrintSet with a subtitle built from the current filters, the
    ''' print time and the user name. If the dialog reports a saved configuration, header
    ''' clickability is re-evaluated with ReadReportConfigSub, as on load.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_Renamed
        Dim m_frmPrint As New frmListViewPrintSet
        Dim m_blnFlag As Boolean
        m_frmPrint.m_objListView = ListView1
        m_frmPrint.m_strReportTitle = Me.Text
        m_frmPrint.m_strReportSubTitle = "客源类型:" & Trim(ComboBox1.Text) & ", 方式:" & Trim(ComboBox2.Text) & ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        m_frmPrint.ShowDialog()
        m_blnFlag = m_frmPrint.m_blnSaveConfitFlag
        m_frmPrint.Dispose()
        m_frmPrint = Nothing
        If m_blnFlag = True Then
            If ReadReportConfigSub(ListView1) = True Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Opens ShowCheckInEdit for the selected row's order number and list number, and refreshes
    ''' only when it returns True. The totals row is rejected by its text. Any row whose order tag
    ''' is shorter than 10 characters is rejected too, including the empty tag left by a null order
    ''' number.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_Renamed
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                If Trim(ListView1.SelectedItems(0).Text) = "合计:" Then Exit Sub
                If Trim(ListView1.SelectedItems(0).SubItems.Item(1).Tag).Length < 10 Then Exit Sub
                If ShowCheckInEdit(Trim(ListView1.SelectedItems(0).SubItems.Item(1).Tag), Trim(ListView1.SelectedItems(0).Tag), "", False, "", False, False, Nothing, False) = True Then
                    RefreshRoomChangeList()
                End If
            End If
        End If
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_Renamed
        ' Choosing a source type only moves focus to the search box; the filter takes effect at
        ' the next refresh.
        TextBox1.Focus()
        Exit Sub
err_Renamed:
        Err.Clear()
    End Sub

    Private Sub ListView1_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-clicking a row behaves like Button4.
        Button4_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is disabled first, so this runs once each time it is enabled.
        Timer1.Enabled = False
        ListView1.Visible = True
    End Sub
End Class
