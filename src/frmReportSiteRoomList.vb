''' <summary>
''' Shows a room-stay report for the current chain over a start/end time range, filtered by customer
''' type, customer source and stay mode, and lets the user print it. Load seeds the range from the
''' server date and the night-check time, fills the three filter combo boxes from TR_Basic_Item,
''' then calls RefreshRoomChangeList, which Button1 also calls. RefreshRoomChangeList turns the
''' combo box texts into a WHERE clause, queries dbo.TR_RoomCountSum, writes one list row per
''' grouped result in a fixed 19-column layout, and appends a totals row. The shared sqlstr and mds
''' are rebuilt and cleared on every query, and most handlers swallow errors through On Error GoTo
''' errH with Err.Clear.
''' </summary>
Public Class frmReportSiteRoomList
    ''' <summary>
    ''' Server time read once in Load; only its date part is used to build the default report range.
    ''' </summary>
    Private m_datServerTime As Date

    Private Sub frmReportSiteRoomList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error from the server calls or the list configuration ends loading quietly at errH,
        ' leaving the controls as far as they were filled.
        On Error GoTo errH
        Dim datTempDay As Date

        m_datServerTime = GetServerDate()
        ' The string relies on implicit conversion to Date: the server's current date joined with
        ' the time of day of the night-check setting. If that time is 06:00:00, the start becomes
        ' 06:00:00 on the server's current day.
        datTempDay = (m_datServerTime.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datNightCheckTime.ToString("HH:mm:ss"))
        ' Assigning Value raises DateTime1_ValueChanged, which may push the start forward to the
        ' report server day; the end below is still computed from datTempDay, not from the
        ' possibly adjusted start.
        Me.DateTime1.Value = datTempDay
        ' 23.9999 hours is 23 h 59 min 59.64 s, so a 06:00:00 start gives an end just before
        ' 06:00:00 on the next day.
        Me.DateTime2.Value = datTempDay.AddHours(23.9999)

        ' Column headers become clickable, and so sortable through ListView1_ColumnClick, only
        ' when ReadReportConfigSub returns True for this list; Button2_Click repeats this check
        ' after the print setup dialog saves.
        If ReadReportConfigSub(Me.ListView1) Then
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If

        ' The filter combo boxes must be filled and set to <所有> before the first refresh, because
        ' RefreshRoomChangeList reads their Text to decide which filters to apply.
        Call InitBasicItem()

        Call RefreshRoomChangeList()
        Exit Sub

errH:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo errH
        ' Sorting is handed to ListViewSetOrder with the clicked column index.
        Call ListViewSetOrder(Me.ListView1, e.Column)
        Exit Sub

errH:
        Err.Clear()
    End Sub
    Private Sub ReSizeForm()
        On Error GoTo errH
        ' GroupBox1 stretches to the right edge of the client area, GroupBox2 takes the same width
        ' and fills the height below its top, and the list is inset 4 pixels in width and 10 in
        ' height; e.g. a 600-pixel-high client area with GroupBox2.Top at 80 gives GroupBox2 520
        ' and the list 510 pixels.
        Me.GroupBox1.Width = Me.ClientSize.Width - Me.GroupBox1.Left
        Me.GroupBox2.Width = Me.GroupBox1.Width
        Me.GroupBox2.Height = Me.ClientSize.Height - Me.GroupBox2.Top
        Me.ListView1.Width = Me.GroupBox2.Width - 4
        Me.ListView1.Height = Me.GroupBox2.Height - 10

        Exit Sub

errH:
        Err.Clear()
    End Sub
    Private Sub frmReportSiteRoomList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Call ReSizeForm()
    End Sub

#Region " '-------------------------------------------常用函数列表---------------------------------------"
    '初始化基础数据
    Private Sub InitBasicItem()
        On Error GoTo errH

        ' ComboBox1 (customer type) and ComboBox3 (customer source) start with only the <所有> entry
        ' and get the rest from the query below; ComboBox2's stay modes are fixed and must match
        ' the Case labels in RefreshRoomChangeList.
        Me.ComboBox1.Items.Add("<所有>")

        Me.ComboBox2.Items.Add("<所有>")
        Me.ComboBox2.Items.Add("日租房")
        Me.ComboBox2.Items.Add("钟点房")
        Me.ComboBox2.Items.Add("免费房")
        Me.ComboBox2.Items.Add("长包房")

        Me.ComboBox3.Items.Add("<所有>")


        ' Two item lists are read in one query: rows tagged MRID 1 hold 客源类型 names and rows tagged
        ' MRID 2 hold 客源渠道 names, each taken from the current chain or from items with an empty
        ' Chain_No. Quotes in the chain number are doubled so it stays one SQL literal.
        sqlstr = "SELECT 1 AS MRID,Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' OR Chain_No='')"
        sqlstr = sqlstr & " UNION Select 2 AS MRID,Item_Name From TR_Basic_Item WHERE (Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' Or Chain_No='') AND Item_Type='客源渠道'"
        ' Sorting by MRID first keeps each group together and alphabetical; UNION also drops any
        ' repeat of the same MRID and name, such as one item present for both the chain and the
        ' empty chain.
        sqlstr = sqlstr & " ORDER BY MRID,Item_Name ASC"
        ' mds is shared with RefreshRoomChangeList, so its previous contents are cleared before it
        ' is replaced with the new result.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim intCnt As Integer = mds.Tables(0).Rows.Count
                If intCnt > 0 Then
                    Dim intLoop As Integer
                    Dim intMrID As Integer
                    For intLoop = 0 To intCnt - 1
                        ' A row whose MRID is null gets 0 and matches neither branch, so it is
                        ' skipped; null names are skipped too.
                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("MRID"))) Then
                            intMrID = (mds.Tables(0).Rows(intLoop).Item("MRID"))
                        Else
                            intMrID = 0
                        End If
                        'Custom_Type
                        If intMrID = 1 Then
                            If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Item_Name"))) Then
                                Me.ComboBox1.Items.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Item_Name")))
                            End If
                        ElseIf intMrID = 2 Then
                            If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Item_Name"))) Then
                                Me.ComboBox3.Items.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Item_Name")))
                            End If
                        End If
                    Next intLoop
                End If
            End If
            mds.Clear()
        End If
        ' Setting the text to <所有> leaves both customer filters off for the first refresh.
        Me.ComboBox1.Text = "<所有>"

        Me.ComboBox2.Text = "<所有>"

        Me.ComboBox3.Text = "<所有>"

        Exit Sub

errH:
        Err.Clear()
    End Sub

    '刷新住房的数据统计数据
    Private Sub RefreshRoomChangeList()
        ' Any failure jumps to errH, which hides the wait indicator, empties the list and reports
        ' the error text in a message box.
        On Error GoTo errH

        Dim dblRoomVal As Double
        Dim dblBarVal As Double
        Dim dblOnHookVal As Double
        Dim dblAllVal As Double
        Dim dblRoomRealPrice As Double
        Dim dblTempVal As Double
        Dim dblRoomPrice_T As Double = 0
        Dim dblRoomVal_T As Double = 0
        Dim dblBarVal_T As Double = 0
        Dim dblOnHookVal_T As Double = 0
        Dim dblAllVal_T As Double = 0

        Dim datTime As Date
        Dim mlivResult As ListViewItem
        Dim intID As Long
        Dim strWhere As String
        Dim intCnt As Integer
        Dim intLoop As Integer
        Dim intSelectIndex As Integer

        Dim strCustomType As String
        Dim strTimeType As String


        ' Only the index of the selected row is kept, not the row itself, so after reloading the
        ' same position is selected again even if the data moved; with nothing selected, index 0
        ' selects the first row.
        intSelectIndex = 0
        If Me.ListView1.SelectedItems.Count > 0 Then
            intSelectIndex = Me.ListView1.SelectedItems(0).Index
        End If

        Me.ListView1.Items.Clear()

        ' The wait indicator is shown before the query and hidden on both the normal and the error
        ' path.
        Me.UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)

        intID = 0
        strWhere = ""

        '客源特征
        strCustomType = ""
        ' Customer type and customer source filters are joined with AND when both are set, and
        ' either one alone is used otherwise; <所有> means no filter for that box. Each value is
        ' trimmed and has its quotes doubled.
        If Trim(Me.ComboBox1.Text) <> "<所有>" Then

            strCustomType = " Custom_Type='" & Replace(Trim(Me.ComboBox1.Text), "'", "''") & "'"

            If Trim(Me.ComboBox3.Text) <> "<所有>" Then
                strCustomType = strCustomType & " AND Custom_Source='" & Replace(Trim(Me.ComboBox3.Text), "'", "''") & "'"
            End If
        ElseIf Trim(Me.ComboBox3.Text) <> "<所有>" Then
            strCustomType = " Custom_Source='" & Replace(Trim(Me.ComboBox3.Text), "'", "''") & "'"
        End If

        strTimeType = ""
        ' The stay-mode text picks a flag condition; any text outside these four cases, including
        ' <所有>, adds no condition.
        Select Case Trim(Me.ComboBox2.Text)
            Case "日租房"
                ' This filter excludes hourly, free and long-stay rows.
                strTimeType = "(Sited_TimeFlag=0 AND Sited_FreeFlag=0 AND ISNULL(Sited_LongFlag,0)=0)" 'Sited_TimeFlag
            Case "钟点房"
                strTimeType = "Sited_TimeFlag=1"
            Case "免费房"
                strTimeType = "Sited_FreeFlag=1"
            Case "长包房"
                strTimeType = "Sited_LongFlag=1"
        End Select

        ' The stay-mode condition is appended to the customer filters, e.g. type A plus 钟点房 gives
        ' " Custom_Type='A' AND Sited_TimeFlag=1"; alone it is just prefixed with a space.
        If strTimeType.Length > 0 Then
            If strCustomType.Length > 0 Then
                strCustomType = strCustomType & " AND " & strTimeType
            Else
                strCustomType = strCustomType & " " & strTimeType
            End If
        End If

        ' strTimeType is reused here as the fourth function argument: the end value's date joined
        ' with the time of day of m_datHalfDayNoAddTime2.
        strTimeType = Me.DateTime2.Value.ToString("yyyy-MM-dd") & " " & main_ParamList.m_datHalfDayNoAddTime2.ToString("HH:mm:ss")
        ' Rows from dbo.TR_RoomCountSum for the chain and the picked start and end are grouped by
        ' every non-money column, so the three money columns are summed per distinct combination
        ' of those columns.
        sqlstr = "SELECT Room_No,Room_Type,SelectRoomTime,Cancel_Date,Sited_Days,Custom_No,Vip_SubNo,RoomPrice,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,SUM(RoomScoreSum)AS SumRoomVal,SUM(RoomBarSum)AS SumBarVal,SUM(AllScoreSum)AS SumAllVal"
        sqlstr = sqlstr & ",Custom_Type,Custom_Source,Man_Name,Man_TelNo,Remarks FROM dbo.TR_RoomCountSum('" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "','" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm:ss") & "','" & strTimeType & "')"

        ' The WHERE clause is added only when some filter was built, since the filter string is
        ' empty otherwise.
        If strCustomType.Length > 0 Then
            sqlstr = sqlstr & " WHERE " & strCustomType
        End If

        sqlstr = sqlstr & " GROUP BY Room_No,Room_Type,SelectRoomTime,Cancel_Date,Sited_Days,Custom_No,Vip_SubNo,RoomPrice,Sited_LongFlag,Sited_TimeFlag,Sited_FreeFlag,Custom_Type,Custom_Source,Man_Name,Man_TelNo,Remarks ORDER BY Room_No ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        strCustomType = ""
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                intCnt = mds.Tables(0).Rows.Count
                If intCnt > 0 Then
                    ' intCnt becomes the last row index because the For bound is inclusive.
                    intCnt = intCnt - 1
                    For intLoop = 0 To intCnt
                        ' Each result row gets a running sequence number as its item text, then
                        ' exactly 18 sub-items in a fixed order, with a single space written for
                        ' null values so later columns never shift. The totals row and the colour
                        ' indexes 12 to 15 depend on this order.
                        mlivResult = New ListViewItem
                        intID = intID + 1
                        mlivResult.Text = Trim(intID.ToString)

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Custom_Type"))) Then
                            mlivResult.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Custom_Type")))
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Custom_Source"))) Then
                            mlivResult.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Custom_Source")))
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Man_Name"))) Then
                            strTimeType = Trim(mds.Tables(0).Rows(intLoop).Item("Man_Name"))
                            ' The guest name is passed through main_ParamList.CreateGuestInformPSW
                            ' with mode 0 and its result is shown instead of the raw value; the
                            ' phone number below uses mode 2.
                            strTimeType = main_ParamList.CreateGuestInformPSW(0, strTimeType)
                            mlivResult.SubItems.Add(strTimeType)
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Man_TelNo"))) Then
                            strTimeType = Trim(mds.Tables(0).Rows(intLoop).Item("Man_TelNo"))
                            strTimeType = main_ParamList.CreateGuestInformPSW(2, strTimeType)
                            mlivResult.SubItems.Add(strTimeType)
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        '添加一个入住时间，一个退房时间，一个停留时间，停留方式，房价，房费，房吧，杂项，收入合计, 会员号，协议号，备注
                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Room_No"))) Then
                            strTimeType = Trim(mds.Tables(0).Rows(intLoop).Item("Room_No"))
                            mlivResult.SubItems.Add(strTimeType)

                            '排除合计行
                            strCustomType = strCustomType & " AND Room_No<>'" & strTimeType & "'"
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Room_Type"))) Then
                            mlivResult.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Room_Type")))
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("SelectRoomTime"))) Then
                            datTime = (mds.Tables(0).Rows(intLoop).Item("SelectRoomTime"))
                            mlivResult.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Cancel_Date"))) Then
                            datTime = (mds.Tables(0).Rows(intLoop).Item("Cancel_Date"))
                            mlivResult.SubItems.Add(datTime.ToString("yyyy-MM-dd HH:mm"))
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Sited_Days"))) Then
                            mlivResult.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Sited_Days").ToString))
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        ' The stay mode shown starts as daily and each set flag overrides it in
                        ' turn, so free wins over hourly, and hourly over long-stay; e.g. a row
                        ' with both Sited_LongFlag and Sited_TimeFlag set shows 钟点.
                        strTimeType = "日租"
                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Sited_LongFlag"))) Then
                            If mds.Tables(0).Rows(intLoop).Item("Sited_LongFlag") > 0 Then
                                strTimeType = "长包"
                            End If
                        End If
                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Sited_TimeFlag"))) Then
                            If mds.Tables(0).Rows(intLoop).Item("Sited_TimeFlag") > 0 Then
                                strTimeType = "钟点"
                            End If
                        End If
                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Sited_FreeFlag"))) Then
                            If mds.Tables(0).Rows(intLoop).Item("Sited_FreeFlag") > 0 Then
                                strTimeType = "免费"
                            End If
                        End If
                        mlivResult.SubItems.Add(strTimeType)

                        ' Each non-null price, room charge and bar charge is both shown and added
                        ' to its running total for the totals row.
                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("RoomPrice"))) Then
                            dblRoomRealPrice = (mds.Tables(0).Rows(intLoop).Item("RoomPrice"))
                            mlivResult.SubItems.Add(Trim(dblRoomRealPrice.ToString))
                            dblRoomPrice_T = dblRoomPrice_T + dblRoomRealPrice
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("SumRoomVal"))) Then
                            dblRoomVal = (mds.Tables(0).Rows(intLoop).Item("SumRoomVal"))
                            mlivResult.SubItems.Add(Trim(dblRoomVal.ToString))
                            dblRoomVal_T = dblRoomVal_T + dblRoomVal
                        Else
                            dblRoomVal = 0
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("SumBarVal"))) Then
                            dblBarVal = (mds.Tables(0).Rows(intLoop).Item("SumBarVal"))
                            mlivResult.SubItems.Add(Trim(dblBarVal.ToString))
                            dblBarVal_T = dblBarVal_T + dblBarVal
                        Else
                            dblBarVal = 0
                            mlivResult.SubItems.Add(" ")
                        End If

                        ' The row total is not shown yet; it is first needed to derive the
                        ' other-charges column, which comes before it.
                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("SumAllVal"))) Then
                            dblAllVal = (mds.Tables(0).Rows(intLoop).Item("SumAllVal"))
                            dblAllVal_T = dblAllVal_T + dblAllVal
                        Else
                            dblAllVal = 0
                        End If

                        ' Other charges are what remains of the total after room and bar charges,
                        ' with nulls counted as 0; e.g. total 350, room 300, bar 20 gives 30. Zero
                        ' results are left blank.
                        dblOnHookVal = dblAllVal - dblRoomVal - dblBarVal
                        If dblOnHookVal = 0 Then
                            mlivResult.SubItems.Add(" ")
                        Else
                            mlivResult.SubItems.Add(Trim(dblOnHookVal.ToString))
                        End If

                        If dblAllVal = 0 Then
                            mlivResult.SubItems.Add(" ")
                        Else
                            mlivResult.SubItems.Add(Trim(dblAllVal.ToString))
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Vip_SubNo"))) Then
                            mlivResult.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Vip_SubNo")))
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Custom_No"))) Then
                            mlivResult.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Custom_No")))
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        '备注
                        If Not IsDBNull((mds.Tables(0).Rows(intLoop).Item("Remarks"))) Then
                            mlivResult.SubItems.Add(Trim(mds.Tables(0).Rows(intLoop).Item("Remarks")))
                        Else
                            mlivResult.SubItems.Add(" ")
                        End If

                        ' Sub-items 12 to 15 are room charge, bar charge, other charges and total;
                        ' UseItemStyleForSubItems must be False or these per-cell colours are
                        ' ignored.
                        mlivResult.SubItems(12).BackColor = System.Drawing.Color.Linen
                        mlivResult.SubItems(13).BackColor = System.Drawing.Color.Linen
                        mlivResult.SubItems(14).BackColor = System.Drawing.Color.Linen
                        mlivResult.SubItems(15).BackColor = System.Drawing.Color.Linen
                        mlivResult.UseItemStyleForSubItems = False

                        Me.ListView1.Items.Add(mlivResult)

                    Next intLoop

                    '合计
                    mlivResult = New ListViewItem
                    mlivResult.Text = "合计:"

                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(Trim(dblRoomPrice_T.ToString))
                    mlivResult.SubItems.Add(Trim(dblRoomVal_T.ToString))
                    mlivResult.SubItems.Add(Trim(dblBarVal_T.ToString))
                    ' The other-charges total is derived the same way as per row, but rounded to
                    ' two decimals.
                    dblTempVal = Math.Round(dblAllVal_T - dblRoomVal_T - dblBarVal_T, 2)
                    mlivResult.SubItems.Add(Trim(dblTempVal.ToString))

                    mlivResult.SubItems.Add(Trim(dblAllVal_T.ToString))
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")
                    mlivResult.SubItems.Add(" ")


                    ' Turning UseItemStyleForSubItems back on lets the row colour apply to every
                    ' cell of the totals row.
                    mlivResult.UseItemStyleForSubItems = True
                    mlivResult.BackColor = System.Drawing.Color.MistyRose

                    Me.ListView1.Items.Add(mlivResult)

                End If
            End If
            ' The shared dataset is cleared once the list is filled, even when it came back with
            ' no tables or rows.
            mds.Clear()
        End If


        ' The old index is reselected only if it still exists in the reloaded list.
        If Me.ListView1.Items.Count > intSelectIndex Then
            Me.ListView1.Items(intSelectIndex).Selected = True
        End If

        Me.UcWaiterFor1.Visible = False

        Exit Sub

errH:
        Me.UcWaiterFor1.Visible = False
        Me.ListView1.Items.Clear()
        MsgBox("刷新数据失败:" & Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub
#End Region

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        ' Filters and dates take effect only when this button is pressed; changing a combo box
        ' does not reload the list.
        Call RefreshRoomChangeList()

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo errH
        Dim objForm As frmListViewPrintSet

        ' The print setup dialog gets the list itself plus a title and a subtitle recording the
        ' date range, customer type, stay mode, print time and current user.
        objForm = New frmListViewPrintSet
        objForm.m_objListView = Me.ListView1
        objForm.m_strReportTitle = Me.Text
        objForm.m_strReportSubTitle = "日期:" & Me.DateTime1.Value.ToString("yyyy-MM-dd HH:mm") & "至" & Me.DateTime2.Value.ToString("yyyy-MM-dd HH:mm") & ", 客源类型:" & Trim(Me.ComboBox1.Text) & ", 方式:" & Trim(Me.ComboBox2.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        Call objForm.ShowDialog()
        ' If the dialog saved a new layout, the report configuration is read again and header
        ' clickability is reset the same way as in Load.
        If objForm.m_blnSaveConfitFlag Then
            If ReadReportConfigSub(Me.ListView1) Then
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                Me.ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If

        ' The dialog is disposed explicitly because a form shown with ShowDialog is not disposed
        ' when it closes.
        Call objForm.Dispose()
        objForm = Nothing
        Exit Sub

errH:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        ' Enter reuses the refresh button's handler, passing the key event as its arguments.
        If e.KeyCode = Keys.Enter Then
            Call Button1_Click(sender, e)
        End If
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo errH
        ' Choosing a value only moves focus to the list; the new filter applies on the next
        ' refresh.
        Me.ListView1.Focus()
        Exit Sub

errH:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo errH
        Me.ListView1.Focus()
        Exit Sub

errH:
        Err.Clear()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo errH

        ' Unless m_blnReportFindLongDay is set, the start may not lie before m_datReportServerDay:
        ' an earlier start keeps its time of day but takes that day's date, e.g. 06:00 two days
        ' earlier becomes 06:00 on the report day.
        If Not main_ParamList.m_blnReportFindLongDay Then
            If Me.DateTime1.Value < main_ParamList.m_datReportServerDay Then
                Me.DateTime1.Value = (main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & Me.DateTime1.Value.ToString("HH:mm:ss"))
            End If
        End If

        Exit Sub

errH:
        Err.Clear()
    End Sub
End Class
