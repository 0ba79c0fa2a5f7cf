' Shows the in-house room list for one hotel day and branch from TR_RepHotelDayList in ListView1.
' It offers filters for customer-source type, rent mode and free-text search, adds a highlighted
' totals row, and can add a price and room-charge summary below. Load sets the day and the filter
' lists and arms TimerRF, whose single tick runs RefreshRoomChangeList; Button1, Enter in the
' search box and RefreshNewHotelDay run it again. Every query goes through the shared sqlstr text
' and mds dataset, which each step clears before and after use. CheckBox1 decides whether the
' summary is built, and its state is kept in main_ParamList.m_blnReportCheckFlag(9) between
' openings of the form.
Option Strict Off
Option Explicit On
Imports DevComponents.DotNetBar

''' <summary>
''' Holds the hotel day passed to the constructor and the server date read at load. A day whose year
''' is 1900 or earlier is treated as not given.
''' </summary>
Public Class frmReportHotelSitedList
    ''' <summary>
    ''' Read once at load, only to derive the default day when no hotel day was passed.
    ''' </summary>
    Private m_datServerTime As Date
    Private m_datDefHotelDate As Date

    ''' <summary>
    ''' The hotel day is only stored here. The Load handler applies it to DateTime1 once the
    ''' controls exist.
    ''' </summary>
    Public Sub New(ByVal p_datHotelDay As Date) ' 调用 InitializeComponent
        InitializeComponent()
        m_datDefHotelDate = p_datHotelDay
    End Sub
    '根据新的酒店日期刷新
    Public Sub RefreshNewHotelDay(ByVal p_datHotelDay As Date)
        ' Any failure here is cleared and dropped, so a caller pushing a new day never receives an
        ' error.
        On Error GoTo err_
        ' A Date left at its default has year 1, so unset days are ignored. The list reloads only
        ' when the calendar day really changes, so pushing the same day twice costs one query.
        If p_datHotelDay.Year > 1900 Then
            If DateTime1.Value.Date <> p_datHotelDay.Date Then
                DateTime1.Value = p_datHotelDay.Date
                RefreshRoomChangeList()
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub
    '窗体卸载时
    Private Sub frmReportHotelSitedList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error GoTo err_
        ' Stores the summary checkbox in slot 9 of the shared report flags, so the next opening of
        ' this report starts with the same choice.
        If CheckBox1.Checked Then
            main_ParamList.m_blnReportCheckFlag(9) = True
        Else
            main_ParamList.m_blnReportCheckFlag(9) = False
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub
    '窗体加载
    Private Sub frmReportHotelSitedList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo err_
        ''查找清空
        TextBox1.Text = ""

        ' Restores the summary choice saved by the FormClosing handler.
        If main_ParamList.m_blnReportCheckFlag(9) Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
        ' Without a passed day the report opens on the day before the hotel system date; a system
        ' date on the 10th opens the 9th.
        m_datServerTime = GetHotelSystemDate()
        If m_datDefHotelDate.Year > 1900 Then
            DateTime1.Value = m_datDefHotelDate.Date
        Else
            DateTime1.Value = m_datServerTime.Date.AddDays(-1)
        End If
        ' DateTime2 only carries the night-check time. It feeds the print subtitle and the start
        ' of the bill-item window in Button4_Click; the list query never reads it.
        DateTime2.Value = main_ParamList.m_datNightCheckTime


        ' ReadReportConfigSub lays out the columns. Headers accept clicks, and so sorting, only
        ' when it reports success.
        If ReadReportConfigSub(ListView1) Then
            ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
        Else
            ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
        End If
        ' Must run before the first refresh. It sets both combos to <所有>; with an empty ComboBox1
        ' the refresh would add CustomType='' and find nothing.
        InitBasicItem()
        '初始化刷新定时器
        TimerRF.Enabled = True
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub TimerRF_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TimerRF.Tick
        On Error GoTo err_
        ' Disabling the timer first makes it fire once. Focus then lands in the search box, ready
        ' for typing.
        TimerRF.Enabled = False
        RefreshRoomChangeList()
        TextBox1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        On Error GoTo err_
        ' Passes the clicked column index to ListViewSetOrder. The event only fires while the
        ' header style is Clickable.
        ListViewSetOrder(ListView1, e.Column)
        Exit Sub
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Stretches GroupBox1 to the right edge and gives GroupBox2 the same width and all the height
    ''' below its top. The list is inset 4 px across and 10 px down; an 800-wide client area with
    ''' GroupBox1 at left 5 gives both boxes width 795 and the list 791.
    ''' </summary>
    Private Sub ReSizeForm()
        On Error GoTo err_
        GroupBox1.Width = ClientSize.Width - GroupBox1.Left
        GroupBox2.Width = GroupBox1.Width
        GroupBox2.Height = ClientSize.Height - GroupBox2.Top
        ListView1.Width = GroupBox2.Width - 4
        ListView1.Height = GroupBox2.Height - 10
        Exit Sub
err_:
        Err.Clear()
    End Sub
    Private Sub frmReportHotelSitedList_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ReSizeForm()
    End Sub

    ''' <summary>
    ''' Fills the two filter lists. The rent-mode texts must match the Select Case literals in
    ''' RefreshRoomChangeList exactly, or choosing one adds no condition.
    ''' </summary>
    Private Sub InitBasicItem()
        On Error GoTo err_
        '添加客源类型
        ComboBox1.Items.Add("<所有>")
        ComboBox2.Items.Add("<所有>")
        ComboBox2.Items.Add("日租房")
        ComboBox2.Items.Add("钟点房")
        ComboBox2.Items.Add("免费房")
        ComboBox2.Items.Add("长包房")
        ComboBox2.Items.Add("凌晨房")

        '初始化客源类型
        sqlstr = "SELECT Item_Name FROM TR_Basic_Item WHERE Item_Type='客源类型' AND (Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "' OR Chain_No='')"
        sqlstr = sqlstr & " ORDER BY Item_Name ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                Dim acount As Integer = mds.Tables.Item(0).Rows.Count
                If acount > 0 Then
                    For i As Integer = 0 To acount - 1
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Item_Name")) Then
                            ComboBox1.Items.Add(Trim(CStr(mds.Tables(0).Rows(i)("Item_Name"))))
                        End If
                    Next
                End If
            End If
            mds.Clear()
        End If
        ' RefreshRoomChangeList treats any ComboBox1 text other than <所有> as a CustomType filter,
        ' so these defaults make the first refresh unfiltered.
        ComboBox1.Text = "<所有>"
        ComboBox2.Text = "<所有>"

        Exit Sub
err_:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Rebuilds the whole list: filtered detail rows, a totals row, and, when CheckBox1 is ticked,
    ''' a spacer, a header and the summary rows. Every row carries 24 subitems after its text so the
    ''' columns line up. The selected index is restored after the rebuild.
    ''' </summary>
    Private Sub RefreshRoomChangeList()
        On Error GoTo err_
        Dim datTIme As Date
        Dim strTemp As String

        Dim dblRoom As Double
        ' Running totals of the seven TJ_ charge columns, indexes 0 to 6 in the order they are
        ' read below.
        Dim intTJHeji(6) As Double
        Dim dblTemp As Double
        Dim iCursel As Integer
        Dim LstView As ListViewItem

        Dim i As Integer
        Dim icount As Integer

        Dim llngIsTimeSum As Long
        Dim llngIsFreeSum As Long
        Dim llngIsLongSum As Long
        Dim lintDayIncount As Integer
        Dim llngLateIn As Long

        ' lngSumManCount is raised once per real room row, not per guest; lngManCount sums
        ' Man_Count. lintDayIncount grows in step with lngSumManCount and numbers the rows.
        Dim lngManCount As Long
        Dim lngSumManCount As Long
        llngIsTimeSum = 0
        llngIsFreeSum = 0
        llngIsLongSum = 0
        lngSumManCount = 0
        lintDayIncount = 0
        llngLateIn = 0
        lngManCount = 0
        dblRoom = 0
        For i = 0 To 6
            intTJHeji(i) = 0
        Next
        iCursel = 0
        ' Keeps the selected position by index, not by content, so after a refresh with other
        ' filters a different row may be selected.
        If ListView1.SelectedItems.Count > 0 Then '恢复列表定位
            iCursel = ListView1.SelectedItems(0).Index
        End If
        ListView1.Items.Clear()
        ' Shows the waiting overlay; both the normal exit and the error handler hide it again.
        UcWaiterFor1.ShowWaitFor("正在刷新数据,请稍后。。。", 0)
        ' The base query fixes hotel day and branch. The filters below only narrow it, and the
        ' detail rows come back in RowID order.
        sqlstr = "SELECT * FROM TR_RepHotelDayList WHERE HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' AND Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"

        If Trim(ComboBox1.Text) <> "<所有>" Then
            ' Single quotes are doubled so a source type containing an apostrophe still forms a
            ' valid string literal.
            sqlstr = sqlstr & " AND CustomType='" & Replace(Trim(ComboBox1.Text), "'", "''") & "'"
        End If

        ' 日租房 means neither hourly nor free, so a long-stay room with both flags at 0 also
        ' matches. Text not listed here adds no condition.
        Select Case Trim(ComboBox2.Text)
            Case "日租房"
                sqlstr = sqlstr & " AND Sited_TimeFlag=0 AND Sited_FreeFlag=0"
            Case "钟点房"
                sqlstr = sqlstr & " AND Sited_TimeFlag=1"
            Case "免费房"
                sqlstr = sqlstr & " AND Sited_FreeFlag=1"
            Case "长包房"
                sqlstr = sqlstr & " AND Sited_LongFlag=1"
            Case "凌晨房"
                sqlstr = sqlstr & " And MorningIn=1"
        End Select
        ' Search text is matched exactly against order, room, room type, ID and customer/VIP
        ' numbers. It is matched as a substring against the four name columns.
        If Trim(TextBox1.Text).Length > 0 Then
            strTemp = Replace(Trim(TextBox1.Text), "'", "''")
            sqlstr = sqlstr & " AND (Order_No='" & strTemp & "' OR Room_No='" & strTemp & "' OR Room_Type='" & strTemp & "' OR CustomName LIKE '%" & strTemp & "%'"
            sqlstr = sqlstr & " OR CustomIDNo='" & strTemp & "' OR Custom_No='" & strTemp & "' OR Vip_SubNo='" & strTemp & "' OR MainName Like '%" & strTemp & "%' OR ManNameA Like '%" & strTemp & "%' OR ManNameB Like '%" & strTemp & "%')"
        End If
        sqlstr = sqlstr & " ORDER BY RowID ASC"
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then
                icount = mds.Tables.Item(0).Rows.Count
                If icount > 0 Then
                    icount = icount - 1
                    For i = 0 To icount
                        LstView = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(i)("Room_No")) Then
                            strTemp = Trim(mds.Tables(0).Rows(i)("Room_No"))
                        Else
                            strTemp = ""
                        End If
                        ' Rows whose Room_No is the checked-out or temporary-account marker are
                        ' account lines, not rooms. They get no sequence number, a descriptive
                        ' label, blanks up to the price column and Tag "0".
                        If strTemp = "已退房" Then
                            LstView.Text = " "
                            LstView.SubItems.Add(strTemp)
                            LstView.SubItems.Add("已退房账目")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.Tag = "0"
                        ElseIf strTemp = "临时帐" Then
                            LstView.Text = " "
                            LstView.SubItems.Add(strTemp)
                            LstView.SubItems.Add("临时账户账目")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.Tag = "0"
                        Else
                            ' Only real rooms are numbered, so the first column counts rooms.
                            ' Rooms around two account lines still read 1, 2, 3.
                            lintDayIncount = lintDayIncount + 1
                            LstView.Text = Trim(lintDayIncount.ToString)
                            LstView.SubItems.Add(strTemp)
                            If Not IsDBNull(mds.Tables(0).Rows(i)("BListNo")) Then
                                ' The Tag keeps BListNo, which Button4_Click passes to
                                ' ShowOrderConsume next to the order number.
                                LstView.Tag = Trim(mds.Tables(0).Rows(i)("BListNo").ToString)
                            Else
                                LstView.Tag = "0"
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Order_No")) Then
                                LstView.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i)("Order_No"))))
                            Else
                                LstView.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("SelectRoomTime")) Then  '入住时间
                                datTIme = CDate(mds.Tables(0).Rows(i)("SelectRoomTime"))
                                LstView.SubItems.Add(datTIme.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                LstView.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i)("Cancel_Date")) Then  '退房时间
                                datTIme = CDate(mds.Tables(0).Rows(i)("Cancel_Date"))
                                LstView.SubItems.Add(datTIme.ToString("yyyy-MM-dd HH:mm"))
                            Else
                                LstView.SubItems.Add(" ")
                            End If

                            ' Rent mode starts as 日租. Each set flag overwrites it in the order
                            ' long-stay, hourly, free, early-morning, so the last one wins. A row
                            ' with Sited_TimeFlag=1 and MorningIn=1 shows 凌晨 yet is added to both
                            ' the hourly and the early-morning counts.
                            strTemp = "日租"

                            lngSumManCount = lngSumManCount + 1
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_LongFlag")) Then
                                ' The comparison is late-bound on the raw field value, which
                                ' Option Strict Off allows.
                                If mds.Tables(0).Rows(i)("Sited_LongFlag") > 0 Then
                                    strTemp = "长包"
                                    llngIsLongSum = llngIsLongSum + 1
                                End If
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_TimeFlag")) Then
                                If mds.Tables(0).Rows(i)("Sited_TimeFlag") > 0 Then
                                    strTemp = "钟点"
                                    llngIsTimeSum = llngIsTimeSum + 1
                                End If
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Sited_FreeFlag")) Then
                                If mds.Tables(0).Rows(i)("Sited_FreeFlag") > 0 Then
                                    strTemp = "免费"
                                    llngIsFreeSum = llngIsFreeSum + 1
                                End If
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("MorningIn")) Then
                                If mds.Tables(0).Rows(i)("MorningIn") > 0 Then
                                    strTemp = "凌晨"
                                    llngLateIn = llngLateIn + 1
                                End If
                            End If
                            LstView.SubItems.Add(strTemp)
                            If Not IsDBNull(mds.Tables(0).Rows(i)("RoomPrice")) Then
                                dblTemp = CDbl(mds.Tables(0).Rows(i)("RoomPrice"))
                                LstView.SubItems.Add(Trim(dblTemp.ToString))
                                ' The room-price total sums real rooms only; account lines never
                                ' reach this branch.
                                dblRoom = dblRoom + dblTemp
                            Else
                                LstView.SubItems.Add(" ")
                            End If
                        End If

                        ' The seven charge columns are filled for account lines and rooms alike,
                        ' so their totals include account lines. strTemp is not touched in this
                        ' block, and the branch below relies on that.
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TJ_RoomVal")) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(i)("TJ_RoomVal"))
                            LstView.SubItems.Add(Trim(dblTemp.ToString))
                            intTJHeji(0) = intTJHeji(0) + dblTemp
                        Else
                            LstView.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TJ_TelVal")) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(i)("TJ_TelVal"))
                            LstView.SubItems.Add(Trim(dblTemp.ToString))
                            intTJHeji(1) = intTJHeji(1) + dblTemp
                        Else
                            LstView.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TJ_FBVal")) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(i)("TJ_FBVal"))
                            LstView.SubItems.Add(Trim(dblTemp.ToString))
                            intTJHeji(2) = intTJHeji(2) + dblTemp
                        Else
                            LstView.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TJ_PCVal")) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(i)("TJ_PCVal"))
                            LstView.SubItems.Add(Trim(dblTemp.ToString))
                            intTJHeji(3) = intTJHeji(3) + dblTemp
                        Else
                            LstView.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TJ_VIPVal")) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(i)("TJ_VIPVal"))
                            LstView.SubItems.Add(Trim(dblTemp.ToString))
                            intTJHeji(4) = intTJHeji(4) + dblTemp
                        Else
                            LstView.SubItems.Add(" ")
                        End If
                        If Not IsDBNull(mds.Tables(0).Rows(i)("TJ_OtherVal")) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(i)("TJ_OtherVal"))
                            LstView.SubItems.Add(Trim(dblTemp.ToString))
                            intTJHeji(5) = intTJHeji(5) + dblTemp
                        Else
                            LstView.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(i)("TJ_SumVal")) Then
                            dblTemp = CDbl(mds.Tables(0).Rows(i)("TJ_SumVal"))
                            LstView.SubItems.Add(Trim(dblTemp.ToString))
                            intTJHeji(6) = intTJHeji(6) + dblTemp
                        Else
                            LstView.SubItems.Add(" ")
                        End If


                        ' strTemp still holds the Room_No marker for account lines but a rent-mode
                        ' label for rooms. This picks the row tail: eleven blanks and a Linen tint
                        ' for account lines, eleven guest columns for rooms.
                        If strTemp = "已退房" Then
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.BackColor = Color.Linen
                            LstView.UseItemStyleForSubItems = True
                        ElseIf strTemp = "临时帐" Then
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.SubItems.Add(" ")
                            LstView.BackColor = Color.Linen
                            LstView.UseItemStyleForSubItems = True
                        Else


                            If Not IsDBNull(mds.Tables(0).Rows(i)("Room_Type")) Then
                                LstView.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i)("Room_Type"))))
                            Else
                                LstView.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i)("CustomType")) Then
                                LstView.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i)("CustomType"))))
                            Else
                                LstView.SubItems.Add(" ")
                            End If


                            If Not IsDBNull(mds.Tables(0).Rows(i)("Man_Count")) Then
                                LstView.SubItems.Add(Trim(mds.Tables(0).Rows(i)("Man_Count").ToString))
                                ' Adds Man_Count late-bound into the guest total shown under this
                                ' column in the totals row.
                                lngManCount = lngManCount + mds.Tables(0).Rows(i)("Man_Count")
                            Else
                                LstView.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i)("CustomName")) Then
                                strTemp = Trim(CStr(mds.Tables(0).Rows(i)("CustomName")))
                                ' Names and the ID number are not shown raw. They pass through
                                ' main_ParamList.CreateGuestInformPSW, with mode 0 for names and 1
                                ' for the ID number.
                                strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp)
                                LstView.SubItems.Add(strTemp)
                            Else
                                LstView.SubItems.Add(" ")
                            End If


                            If Not IsDBNull(mds.Tables(0).Rows(i)("CustomSex")) Then
                                LstView.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i)("CustomSex"))))
                            Else
                                LstView.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i)("CustomIDNo")) Then
                                strTemp = Trim(CStr(mds.Tables(0).Rows(i)("CustomIDNo")))
                                strTemp = main_ParamList.CreateGuestInformPSW(1, strTemp)
                                LstView.SubItems.Add(strTemp)
                            Else
                                LstView.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("ManNameA")) Then
                                strTemp = Trim(CStr(mds.Tables(0).Rows(i)("ManNameA")))
                                strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp)
                                LstView.SubItems.Add(strTemp)
                            Else
                                LstView.SubItems.Add(" ")
                            End If

                            If Not IsDBNull(mds.Tables(0).Rows(i)("ManNameB")) Then
                                strTemp = Trim(CStr(mds.Tables(0).Rows(i)("ManNameB")))
                                strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp)
                                LstView.SubItems.Add(strTemp)
                            Else
                                LstView.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("MainName")) Then
                                strTemp = Trim(CStr(mds.Tables(0).Rows(i)("MainName")))
                                strTemp = main_ParamList.CreateGuestInformPSW(0, strTemp)
                                LstView.SubItems.Add(strTemp)
                            Else
                                LstView.SubItems.Add(" ")
                            End If


                            If Not IsDBNull(mds.Tables(0).Rows(i)("Vip_SubNo")) Then
                                LstView.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i)("Vip_SubNo"))))
                            Else
                                LstView.SubItems.Add(" ")
                            End If
                            If Not IsDBNull(mds.Tables(0).Rows(i)("Custom_No")) Then
                                LstView.SubItems.Add(Trim(CStr(mds.Tables(0).Rows(i)("Custom_No"))))
                            Else
                                LstView.SubItems.Add(" ")
                            End If

                        End If
                        ListView1.Items.Add(LstView)
                    Next
                    ' The totals row is added only when the query returned rows. Its cells sit
                    ' under the matching detail columns: price total under room price, charge
                    ' totals under the charge columns, guest count under Man_Count.
                    LstView = New ListViewItem
                    LstView.Text = " "
                    LstView.SubItems.Add("合计:")
                    LstView.SubItems.Add("免费房:" & Trim(llngIsFreeSum.ToString))
                    LstView.SubItems.Add("钟点:" & Trim(llngIsTimeSum.ToString) & " 长包:" & Trim(llngIsLongSum.ToString))
                    ' The daily-rent count is all rooms minus hourly ones, so free and long-stay
                    ' rooms stay in it. Ten rooms with 2 hourly and 1 free show 日租数:8 and 免费房:1.
                    LstView.SubItems.Add("日租数:" & Trim((lngSumManCount - llngIsTimeSum).ToString))
                    LstView.SubItems.Add(" ")
                    LstView.SubItems.Add(Trim(dblRoom.ToString))
                    LstView.SubItems.Add(Trim(intTJHeji(0).ToString))
                    LstView.SubItems.Add(Trim(intTJHeji(1).ToString))
                    LstView.SubItems.Add(Trim(intTJHeji(2).ToString))
                    LstView.SubItems.Add(Trim(intTJHeji(3).ToString))
                    LstView.SubItems.Add(Trim(intTJHeji(4).ToString))
                    LstView.SubItems.Add(Trim(intTJHeji(5).ToString))
                    LstView.SubItems.Add(Trim(intTJHeji(6).ToString))

                    LstView.SubItems.Add("凌晨房:" & Trim(llngLateIn.ToString))
                    LstView.SubItems.Add("出租数:" & Trim(lngSumManCount.ToString))

                    LstView.SubItems.Add(Trim(lngManCount.ToString))
                    LstView.SubItems.Add(" ")
                    LstView.SubItems.Add(" ")
                    LstView.SubItems.Add(" ")
                    LstView.SubItems.Add(" ")
                    LstView.SubItems.Add(" ")
                    LstView.SubItems.Add(" ")
                    LstView.SubItems.Add(" ")
                    LstView.SubItems.Add(" ")
                    LstView.UseItemStyleForSubItems = True
                    LstView.BackColor = Color.MistyRose
                    ListView1.Items.Add(LstView)
                End If
            End If
            mds.Clear()
        End If

        ' The summary ignores the source-type, rent-mode and search filters; its queries use only
        ' day and branch.
        If CheckBox1.Checked Then
            '统计项目
            Dim iListCount As Integer
            Dim iOldCount As Integer
            Dim iNewCount As Integer
            Dim iRoomCount As Integer
            Dim strTemp1 As String
            iOldCount = ListView1.Items.Count
            iListCount = 0
            ' With an empty list, for example when the day has no rows, no summary is added.
            If iOldCount > 0 Then
                ' A blank spacer row separates the detail list from the summary.
                LstView = New ListViewItem
                LstView.Text = " "
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                ListView1.Items.Add(LstView)

                ' Header for two summary blocks: price and room count in columns 1–2, charge item
                ' and room count in columns 3–4. UseItemStyleForSubItems must be False for the
                ' per-subitem tint to show.
                LstView = New ListViewItem
                LstView.Text = " "
                LstView.SubItems.Add("房价")
                LstView.SubItems.Add("房间数")
                LstView.SubItems.Add("房费方式")
                LstView.SubItems.Add("房间数")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems.Add(" ")
                LstView.SubItems(1).BackColor = Color.MistyRose
                LstView.SubItems(2).BackColor = Color.MistyRose
                LstView.SubItems(3).BackColor = Color.MistyRose
                LstView.SubItems(4).BackColor = Color.MistyRose
                LstView.UseItemStyleForSubItems = False
                ListView1.Items.Add(LstView)


                ' Counts rows with BListNo>0 per room price, lowest price first. Three rooms at
                ' 168 and one at 198 give the rows "168 / 3 间" and "198 / 1 间".
                sqlstr = "SELECT RoomPrice,COUNT(ListNo)AS CountSum FROM TR_RepHotelDayList WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                sqlstr = sqlstr & " AND HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
                '应该使用实际住房才对,而不是包含联房
                sqlstr = sqlstr & " AND BListNo>0 GROUP BY RoomPrice ORDER BY RoomPrice ASC"
                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        icount = mds.Tables.Item(0).Rows.Count
                        If icount > 0 Then
                            icount = icount - 1
                            For i = 0 To icount

                                If Not IsDBNull(mds.Tables(0).Rows(i)("RoomPrice")) Then
                                    dblTemp = CDbl(mds.Tables(0).Rows(i)("RoomPrice"))
                                Else
                                    dblTemp = 0
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(i)("CountSum")) Then
                                    iRoomCount = CInt(mds.Tables(0).Rows(i)("CountSum"))
                                Else
                                    iRoomCount = 0
                                End If

                                LstView = New ListViewItem
                                LstView.Text = " "
                                LstView.SubItems.Add(Trim(dblTemp.ToString))
                                LstView.SubItems.Add(Trim(iRoomCount.ToString) & " 间")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                LstView.SubItems.Add(" ")
                                ListView1.Items.Add(LstView)
                            Next
                        End If
                    End If
                    mds.Clear()
                End If


                ' Snapshot of the row count after the price block. It decides whether each charge
                ' item fills an existing row or needs a new one.
                iListCount = ListView1.Items.Count
                iNewCount = 0
                ' One row per distinct TJ_RoomVal among rooms, with a room count. The account
                ' lines add one row per distinct value carrying the value times its occurrences
                ' and count 0; two 已退房 lines of 50 give one row of 100.
                sqlstr = "SELECT '房费'AS ItemName,TJ_RoomVal,COUNT(ListNo)AS CountSum FROM TR_RepHotelDayList WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                sqlstr = sqlstr & " AND HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"

                sqlstr = sqlstr & " AND BListNo>0 GROUP BY TJ_RoomVal"

                sqlstr = sqlstr & " UNION SELECT '已退房'AS ItemName,Sum(TJ_RoomVal)AS TJ_RoomVal,0 AS CountSum FROM TR_RepHotelDayList WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                sqlstr = sqlstr & " AND HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
                sqlstr = sqlstr & " AND Room_No='已退房' GROUP BY TJ_RoomVal"
                sqlstr = sqlstr & " UNION SELECT '临时帐'AS ItemName,Sum(TJ_RoomVal)AS TJ_RoomVal,0 AS CountSum FROM TR_RepHotelDayList WHERE Chain_No='" & Trim(main_ParamList.m_strCurrentChainNo) & "'"
                sqlstr = sqlstr & " AND HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "'"
                sqlstr = sqlstr & " AND Room_No='临时帐' GROUP BY TJ_RoomVal ORDER BY ItemName ASC,TJ_RoomVal ASC"

                If Not mds Is Nothing Then mds.Clear()
                mds = GetDateSet(sqlstr, True, False)
                If Not mds Is Nothing Then
                    If mds.Tables.Count > 0 Then
                        icount = mds.Tables.Item(0).Rows.Count
                        If icount > 0 Then
                            icount = icount - 1
                            For i = 0 To icount
                                ' Maps item i to row index iOldCount+2+i, which is the i-th price
                                ' row. With 12 detail rows and 3 price rows the list holds 17
                                ' rows: i=0 fills row 14, while i=3 gives iNewCount 18 and appends
                                ' a new row.
                                iNewCount = iOldCount + i + 3

                                If Not IsDBNull(mds.Tables(0).Rows(i)("ItemName")) Then
                                    strTemp1 = Trim(CStr(mds.Tables(0).Rows(i)("ItemName")))
                                Else
                                    strTemp1 = ""
                                End If

                                If Not IsDBNull(mds.Tables(0).Rows(i)("TJ_RoomVal")) Then
                                    dblTemp = CDbl(mds.Tables(0).Rows(i)("TJ_RoomVal"))
                                Else
                                    dblTemp = 0
                                End If
                                If Not IsDBNull(mds.Tables(0).Rows(i)("CountSum")) Then
                                    iRoomCount = CInt(mds.Tables(0).Rows(i)("CountSum"))
                                Else
                                    iRoomCount = 0
                                End If
                                If iNewCount > iListCount Then
                                    LstView = New ListViewItem
                                    LstView.Text = " "
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(strTemp1 & " " & Trim(dblTemp.ToString))
                                    ' Account items have no meaningful room count, so their count
                                    ' cell stays blank.
                                    If (strTemp1 <> "已退房") And (strTemp1 <> "临时帐") Then
                                        LstView.SubItems.Add(Trim(iRoomCount.ToString) & " 间")
                                    Else
                                        LstView.SubItems.Add(" ")
                                    End If

                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    LstView.SubItems.Add(" ")
                                    ListView1.Items.Add(LstView)
                                Else
                                    ' Reuses an existing price row and writes only columns 3 and
                                    ' 4, leaving the price block in columns 1–2 intact.
                                    ListView1.Items(iNewCount - 1).SubItems(3).Text = strTemp1 & " " & Trim(dblTemp.ToString)

                                    If (strTemp1 <> "已退房") And (strTemp1 <> "临时帐") Then
                                        ListView1.Items(iNewCount - 1).SubItems(4).Text = Trim(iRoomCount.ToString) & " 间"
                                    End If
                                End If
                            Next
                        End If
                    End If
                    mds.Clear()
                End If



            End If
        End If


        ' The index is checked against the new row count first. With no earlier selection iCursel
        ' is 0, so the first row gets selected.
        If ListView1.Items.Count > iCursel Then '恢复列表定位
            ListView1.Items(iCursel).Selected = True
        End If
        UcWaiterFor1.Visible = False
        Exit Sub
err_:
        UcWaiterFor1.Visible = False
        Err.Clear()
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        RefreshRoomChangeList()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo err_
        ' Hands the live ListView, title and a subtitle to the print-setup dialog.
        Dim MyFrm As New frmListViewPrintSet
        MyFrm.m_objListView = ListView1
        MyFrm.m_strReportTitle = Me.Text
        MyFrm.m_blnPageVerTypeFlg = True
        ' The subtitle records the day, night-check time, all three filters, the print time and
        ' the user, so a printout shows what it was filtered by.
        MyFrm.m_strReportSubTitle = "酒店日期:" & DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm") & ", 客源类型:" & Trim(ComboBox1.Text) & ", 方式:" & Trim(ComboBox2.Text) & ", 查找:" & Trim(TextBox1.Text) & ", 打印:" & Now.ToString("yyyy-MM-dd HH:mm") & ", 打印人:" & Trim(main_ParamList.m_strUserName)
        MyFrm.ShowDialog()
        ' If the dialog saved a new column setup, the list is laid out again and header
        ' clickability reapplied.
        If MyFrm.m_blnSaveConfitFlag Then
            '如果保存设置重新生定义
            If ReadReportConfigSub(ListView1) Then
                ListView1.HeaderStyle = ColumnHeaderStyle.Clickable
            Else
                ListView1.HeaderStyle = ColumnHeaderStyle.Nonclickable
            End If
        End If
        MyFrm.Dispose()
        MyFrm = Nothing
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub TextBox1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox1.KeyDown
        ' Enter in the search box runs the same refresh as Button1.
        If e.KeyCode = Keys.Enter Then
            Button1_Click(sender, e)
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        On Error GoTo err_
        If ListView1.Items.Count > 0 Then
            If ListView1.SelectedItems.Count > 0 Then
                Dim strtemp As String
                strtemp = Trim(ListView1.SelectedItems(0).SubItems(1).Text)
                ' The totals row has nothing to drill into.
                If strtemp = "合计:" Then Exit Sub
                If strtemp = "已退房" Or strtemp = "临时帐" Then
                    '调用消费记录
                    Dim datBase As New Date
                    ' Account lines open bill items for a 24-hour window that starts at the
                    ' night-check time on the chosen day. A 06:00 night-check time gives 06:00
                    ' that day to 06:00 the next.
                    datBase = CDate(DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm:ss"))
                    Dim MyFrm As New frmReportBillItemList
                    MyFrm.m_strBillType = strtemp  '单据类型
                    MyFrm.m_datStartTime = datBase
                    MyFrm.m_datEndTime = datBase.AddDays(1)
                    MyFrm.ShowDialog()
                    MyFrm.Dispose()
                    MyFrm = Nothing
                Else
                    ' Rows with a blank first column are skipped; these are the spacer, header and
                    ' summary rows. Room rows pass their order number and BListNo tag.
                    If Trim(ListView1.SelectedItems(0).Text).Length > 0 Then
                        ShowOrderConsume(Trim(ListView1.SelectedItems(0).SubItems(2).Text), Trim(ListView1.SelectedItems(0).Tag), False, False, Nothing, False)
                    End If
                End If
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        On Error GoTo err_
        ' Changing a filter only moves focus to the search box; the new filter takes effect on the
        ' next refresh.
        TextBox1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        On Error GoTo err_
        TextBox1.Focus()
        Exit Sub
err_:
        Err.Clear()
    End Sub


    Private Sub ListView1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.DoubleClick
        ' Double-click drills in exactly as Button4 does.
        Button4_Click(sender, e)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub DateTime1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DateTime1.ValueChanged
        On Error GoTo err_
        ' Unless long-range lookups are allowed, days before main_ParamList.m_datReportServerDay
        ' are not accepted.
        If main_ParamList.m_blnReportFindLongDay = False Then
            If DateTime1.Value < main_ParamList.m_datReportServerDay Then
                ' Moves the value to that day while keeping the current time of day. The string is
                ' converted to Date implicitly under Option Strict Off.
                DateTime1.Value = main_ParamList.m_datReportServerDay.ToString("yyyy-MM-dd") & " " & DateTime1.Value.ToString("HH:mm:ss")
            End If
        End If
        Exit Sub
err_:
        Err.Clear()
    End Sub
End Class
