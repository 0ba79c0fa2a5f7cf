Partial Public Class frmReportHotelDayReport
    Inherits DevComponents.DotNetBar.OfficeForm

    ''' <summary>
    ''' Writes the month and year plan figures into the first ListView1 row whose trimmed text
    ''' equals p_strItemName, and fills in each plan's completion percentage next to it. It reads
    ''' the actual month value from column 2 and the year value from column 7, and writes into
    ''' columns 3, 4, 8 and 9. That matches the layout RefreshHotelAllItemTJPos builds when
    ''' CheckBoxX25 is checked, where those four cells are left blank on item rows. Any runtime
    ''' error is cleared silently, so a missing row or column just leaves the list unchanged.
    ''' </summary>
    Private Sub SetRowItemPlanVal(ByVal p_strItemName As String, ByVal p_fltMonth As Double, ByVal p_fltYear As Double, ByVal p_intSeachRowCount As Integer)
        On Error GoTo err_

        Dim i As Integer
        Dim ls_month, ls_year, ls_percent As Double
        ' Only the first p_intSeachRowCount rows are searched, so a zero or negative count means
        ' nothing is looked at.
        If p_intSeachRowCount <= 0 Then Exit Sub

        With ListView1
            For i = 0 To p_intSeachRowCount - 1
                ' Item rows are stored with leading spaces, and Trim removes them so a bare item
                ' name matches. A row prefixed with the "抛" marker keeps that marker after
                ' trimming, so it never matches a plain name.
                If Trim(.Items(i).Text) = p_strItemName Then

                    ' Both actual values are read before any cell is overwritten, because columns
                    ' 2 and 7 are the inputs for the percentages below.
                    ls_month = main_ParamList.StringToDouble(.Items(i).SubItems(2).Text)
                    ls_year = main_ParamList.StringToDouble(.Items(i).SubItems(7).Text)

                    ' The plan value is always written, even when it is zero, so the cell shows
                    ' "0" rather than staying blank.
                    .Items(i).SubItems(3).Text = Trim(p_fltMonth.ToString)
                    If p_fltMonth = 0 Then
                        ls_percent = 0
                    Else
                        ' Completion is actual times 100 divided by plan, rounded to two decimals.
                        ' For example, a month actual of 4500 against a plan of 6000 gives 75,
                        ' shown as "75%". A zero plan is guarded above to avoid dividing by zero.
                        ls_percent = Math.Round((ls_month * 100) / p_fltMonth, 2)
                    End If
                    ' A zero percentage, whether from a zero plan or a zero actual, leaves column
                    ' 4 unchanged instead of showing "0%".
                    If ls_percent <> 0 Then .Items(i).SubItems(4).Text = Trim(ls_percent.ToString) & "%"
                    ' The year half repeats the month logic: plan into column 8, completion
                    ' against the year actual from column 7 into column 9.
                    .Items(i).SubItems(8).Text = Trim(p_fltYear.ToString)
                    If p_fltYear = 0 Then
                        ls_percent = 0
                    Else
                        ls_percent = Math.Round((ls_year * 100) / p_fltYear, 2)
                    End If
                    ' This returns early without writing column 9, so a zero year percentage
                    ' leaves that cell as it was. Only the first matching row is ever updated.
                    If ls_percent = 0 Then Exit Sub
                    .Items(i).SubItems(9).Text = Trim(ls_percent.ToString) & "%"
                    Exit Sub
                End If
            Next
        End With
        Exit Sub

' Errors are cleared and not reported, so a caller cannot tell a failed update from a missing row.
err_:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Builds the hotel-wide summary block in ListView1 with one query. The query returns one row
    ''' per department and item, carrying six period values: today, month-to-date, the same span one
    ''' month earlier, year-to-date, and the same month and year-to-date spans one year earlier. The
    ''' method appends a summary row, then a lettered subtotal row for each AppID group, then the
    ''' group's item rows. Group subtotals and the grand total are written back once their figures
    ''' are complete. CheckBoxX25 switches between a 10-column and a 14-column layout, and
    ''' CheckBoxX24 turns on marking and exclusion of some consumption items.
    ''' </summary>
    Private Sub RefreshHotelAllItemTJPos(ByVal p_intTypeID As Integer)
        On Error GoTo err_

        Dim lvi As ListViewItem
        Dim j, ls_TypeID As Integer
        Dim lstrStartDate, lstrEndDate, lstr_MonthStartDate, lstrYearCurrentDate As String
        Dim lstrMonthLastDate, lstrMonthLastEndDate, lstrYearLastDate, lstrYearLastEndDate, lstrLastYearStartDate As String
        Dim ls_month_day, ls_month_val, ls_month_valB, ls_year_val, ls_year_day, ls_percent As Double
        Dim ls_day_sub, ls_month_sub, ls_monthb_sub, ls_year_sub, ls_monthl_sub, ls_yearl_sub As Double
        Dim ls_day_totle, ls_month_totle, ls_monthb_totle, ls_year_totle, ls_monthl_totle, ls_yearl_totle As Double

        Dim li_ShowRoomRowCount, li_RoomRowCount As Integer
        Dim lstrAppID, lstrzview, ls_strItemName As String
        Dim li_subIndex, li_TotleIndex As Integer

        ' The business day runs from the date in DateTime1 at the time of day in DateTime2 until
        ' the same time on the next day. The end is built by parsing the start back and adding one
        ' day.
        lstrStartDate = DateTime1.Value.ToString("yyyy-MM-dd") & " " & DateTime2.Value.ToString("HH:mm")
        lstrEndDate = (main_ParamList.StringToDate(lstrStartDate)).AddDays(1).ToString("yyyy-MM-dd HH:mm:ss")
        ' Mid keeps the first eight characters, "yyyy-MM-", and "01" is appended, so the month
        ' window opens on day 01 of the report month at the same cut-off time.
        lstr_MonthStartDate = Mid(DateTime1.Value.ToString("yyyy-MM-dd"), 1, 8) & "01 " & DateTime2.Value.ToString("HH:mm")
        ' Mid keeps "yyyy-" and "01-01" is appended, giving the first day of the report year at
        ' the cut-off time for the year-to-date window.
        lstrYearCurrentDate = Mid(DateTime1.Value.ToString("yyyy-MM-dd"), 1, 5) & "01-01 " & DateTime2.Value.ToString("HH:mm")

        ' This is the comparison window one month back. Both the month start and the day-after end
        ' are shifted by one month, so it covers the same run of days in the previous month.
        lstrMonthLastDate = (main_ParamList.StringToDate(lstr_MonthStartDate)).AddMonths(-1).ToString("yyyy-MM-dd HH:mm:ss")
        lstrMonthLastEndDate = (main_ParamList.StringToDate(lstrEndDate)).AddMonths(-1).ToString("yyyy-MM-dd HH:mm:ss")

        ' These are the windows one year back: the same month-to-date span last year, and last
        ' year's start of year through the same day last year.
        lstrYearLastDate = (main_ParamList.StringToDate(lstr_MonthStartDate)).AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss")
        lstrYearLastEndDate = (main_ParamList.StringToDate(lstrEndDate)).AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss")
        lstrLastYearStartDate = (main_ParamList.StringToDate(lstrYearCurrentDate)).AddYears(-1).ToString("yyyy-MM-dd HH:mm:ss")

        ' The first branch takes room rows already stored for the day in TR_RepHotelDayReport
        ' (TypeID 9, SubID above 0). It tags them MRID 0 with the fixed AppID '客房' so they sort
        ' ahead of everything else and form the first group. The chain number has its single
        ' quotes doubled before it is embedded.
        sqlstr = "SELECT 0 AS MRID,'客房' AS AppID,ItemName,DayVal,MonthVal,MonthValB,YearVal,LMonthVal,LYearVal"
        sqlstr = sqlstr & " FROM TR_RepHotelDayReport WHERE Chain_No='" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "' AND HotelDate='" & DateTime1.Value.ToString("yyyy-MM-dd") & "' And TypeID=9 AND SubID>0"

        ' The second branch sums an inner union of six calls to TCP_HotelAllDepartTJ, one per
        ' period. Each call puts its SumVal in exactly one column and zeros in the rest. Grouping
        ' by APPID and ItemName then collapses them into one row per item with all six period
        ' values side by side.
        sqlstr = sqlstr & " UNION SELECT 1 AS MRID,APPID,ItemName,Sum(DayVal)AS DayVal,SUM(MonthVal)AS MonthVal,SUM(MonthValB)AS MonthValB,SUM(YearVal)AS YearVal,"
        sqlstr = sqlstr & " SUM(LMonthVal)AS LMonthVal,SUM(LYearVal)AS LYearVal FROM ("

        ' This is the day branch: start of business day to the next day's cut-off.
        sqlstr = sqlstr & " SELECT APPID,ItemName,SumVal AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TCP_HotelAllDepartTJ('" & lstrStartDate & "','" & lstrEndDate & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"

        ' This is the month-to-date branch, which becomes MonthVal.
        sqlstr = sqlstr & " UNION SELECT APPID,ItemName,0 AS DayVal,SumVal AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TCP_HotelAllDepartTJ('" & lstr_MonthStartDate & "','" & lstrEndDate & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"

        ' This is the previous-month window, which becomes MonthValB and is the base of the
        ' month-on-month percentage.
        sqlstr = sqlstr & " UNION SELECT APPID,ItemName,0 AS DayVal,0 AS MonthVal,SumVal AS MonthValB,0 AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TCP_HotelAllDepartTJ('" & lstrMonthLastDate & "','" & lstrMonthLastEndDate & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"

        ' This is the year-to-date branch, which becomes YearVal.
        sqlstr = sqlstr & " UNION SELECT APPID,ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,SumVal AS YearVal,0 AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TCP_HotelAllDepartTJ('" & lstrYearCurrentDate & "','" & lstrEndDate & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"

        ' The same month-to-date span one year earlier becomes LMonthVal. It is the base for
        ' comparing this month's value with last year's.
        sqlstr = sqlstr & " UNION SELECT APPID,ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,SumVal AS LMonthVal,0 AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TCP_HotelAllDepartTJ('" & lstrYearLastDate & "','" & lstrYearLastEndDate & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"

        ' Last year's year-to-date span becomes LYearVal, the base for the year-on-year
        ' percentage.
        sqlstr = sqlstr & " UNION SELECT APPID,ItemName,0 AS DayVal,0 AS MonthVal,0 AS MonthValB,0 AS YearVal,0 AS LMonthVal,SumVal AS LYearVal"
        sqlstr = sqlstr & " FROM dbo.TCP_HotelAllDepartTJ('" & lstrLastYearStartDate & "','" & lstrYearLastEndDate & "','" & Replace(Trim(main_ParamList.m_strCurrentChainNo), "'", "''") & "')"
        ' The ordering puts the room rows (MRID 0) first, then keeps all rows of one APPID
        ' together. The grouping loop below depends on that, because it starts a new group
        ' whenever AppID differs from the previous row.
        sqlstr = sqlstr & " )t GROUP BY APPID,ItemName ORDER BY MRID ASC,APPID ASC,ItemName ASC"

        ' Any previous result set is cleared before mds is replaced. mds is shared form state and
        ' is cleared again after the rows have been copied into the list.
        If Not mds Is Nothing Then mds.Clear()
        mds = GetDateSet(sqlstr, True, False)

        Dim ls_delte As Boolean
        If Not mds Is Nothing Then
            If mds.Tables.Count > 0 Then

                ' Nothing is added to the list when the query returns no rows; not even the
                ' summary row appears.
                li_RoomRowCount = mds.Tables(0).Rows.Count
                If li_RoomRowCount > 0 Then
                    li_subIndex = 0
                    li_ShowRoomRowCount = 0
                    ls_delte = False
                    ls_day_sub = 0
                    ls_month_sub = 0
                    ls_monthb_sub = 0
                    ls_year_sub = 0
                    ls_monthl_sub = 0
                    ls_yearl_sub = 0
                    ls_day_totle = 0
                    ls_month_totle = 0
                    ls_monthb_totle = 0
                    ls_year_totle = 0
                    ls_monthl_totle = 0
                    ls_yearl_totle = 0

                    ' This is the summary row for the whole block, labelled with p_intTypeID. Its
                    ' cells start as spaces and get the grand totals after the loop. It carries 9
                    ' placeholder sub-items, or 13 when CheckBoxX25 adds the extra columns, so
                    ' later writes by column index stay in range.
                    lvi = New ListViewItem
                    ls_TypeID = p_intTypeID
                    lvi.Text = Trim(ls_TypeID.ToString) & ".酒店综合营业汇总"
                    lvi.BackColor = Color.WhiteSmoke
                    lvi.UseItemStyleForSubItems = True
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    lvi.SubItems.Add(" ")
                    If CheckBoxX25.Checked = True Then
                        lvi.SubItems.Add(" ")
                        lvi.SubItems.Add(" ")
                        lvi.SubItems.Add(" ")
                        lvi.SubItems.Add(" ")
                    End If
                    ListView1.Items.Add(lvi)
                    ' The summary row's index is remembered so its cells can be filled once every
                    ' group has been added to the totals.
                    li_TotleIndex = ListView1.Items.Count - 1

                    lstrAppID = ""
                    ' The row count is reduced by one so the For loop runs over indexes 0 through
                    ' count-1.
                    li_RoomRowCount = li_RoomRowCount - 1
                    For j = 0 To li_RoomRowCount
                        ' A null AppID is stored as the string "0", so such rows are grouped and
                        ' labelled under "0".
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("AppID")) Then
                            lstrzview = mds.Tables(0).Rows(j).Item("AppID")
                        Else
                            lstrzview = 0
                        End If

                        ' A change of AppID closes the current group. Its accumulated subtotals
                        ' are written into its header row, and then a new header row is started.
                        If lstrzview <> lstrAppID Then
                            ' li_subIndex stays 0 until the first group header exists, and a
                            ' header always sits after the summary row, so a value of 0 means
                            ' there is no earlier group to close.
                            If li_subIndex > 0 Then
                                ListView1.Items(li_subIndex).SubItems(1).Text = Trim(ls_day_sub.ToString)
                                ListView1.Items(li_subIndex).SubItems(2).Text = Trim(ls_month_sub.ToString)

                                ' With CheckBoxX25 checked, group cells use the wide layout: day
                                ' 1, month 2, previous month 5, change 6, year 7, last-year month
                                ' 10, change 11, last-year year 12, change 13. Columns 3, 4, 8 and
                                ' 9 are left for SetRowItemPlanVal to fill with plan figures.
                                If CheckBoxX25.Checked = True Then
                                    ListView1.Items(li_subIndex).SubItems(5).Text = Trim(ls_monthb_sub.ToString)
                                    If ls_monthb_sub = 0 Then
                                        ls_percent = 100
                                    Else
                                        ' The change is (current - base) * 100 / base, rounded to
                                        ' two decimals. For example, a month of 1200 against a
                                        ' previous month of 1000 gives 20%, and 800 against 1000
                                        ' gives -20%. When the base is zero the change is shown as
                                        ' 100%, even if the current value is also zero.
                                        ls_percent = Math.Round(((ls_month_sub - ls_monthb_sub) * 100) / ls_monthb_sub, 2)
                                    End If
                                    ListView1.Items(li_subIndex).SubItems(6).Text = Trim(ls_percent.ToString) & "%"

                                    ListView1.Items(li_subIndex).SubItems(7).Text = Trim(ls_year_sub.ToString)
                                    ListView1.Items(li_subIndex).SubItems(10).Text = Trim(ls_monthl_sub.ToString)
                                    If ls_monthl_sub = 0 Then
                                        ls_percent = 100
                                    Else
                                        ls_percent = Math.Round(((ls_month_sub - ls_monthl_sub) * 100) / ls_monthl_sub, 2)
                                    End If
                                    ListView1.Items(li_subIndex).SubItems(11).Text = Trim(ls_percent.ToString) & "%"

                                    ListView1.Items(li_subIndex).SubItems(12).Text = Trim(ls_yearl_sub.ToString)
                                    If ls_yearl_sub = 0 Then
                                        ls_percent = 100
                                    Else
                                        ls_percent = Math.Round(((ls_year_sub - ls_yearl_sub) * 100) / ls_yearl_sub, 2)
                                    End If
                                    ListView1.Items(li_subIndex).SubItems(13).Text = Trim(ls_percent.ToString) & "%"

                                Else
                                    ' Without CheckBoxX25, the narrow layout is used: previous
                                    ' month 3, change 4, year 5, last-year month 6, change 7,
                                    ' last-year year 8, change 9.
                                    ListView1.Items(li_subIndex).SubItems(3).Text = Trim(ls_monthb_sub.ToString)
                                    If ls_monthb_sub = 0 Then
                                        ls_percent = 100
                                    Else
                                        ls_percent = Math.Round(((ls_month_sub - ls_monthb_sub) * 100) / ls_monthb_sub, 2)
                                    End If
                                    ListView1.Items(li_subIndex).SubItems(4).Text = Trim(ls_percent.ToString) & "%"

                                    ListView1.Items(li_subIndex).SubItems(5).Text = Trim(ls_year_sub.ToString)
                                    ListView1.Items(li_subIndex).SubItems(6).Text = Trim(ls_monthl_sub.ToString)
                                    If ls_monthl_sub = 0 Then
                                        ls_percent = 100
                                    Else
                                        ls_percent = Math.Round(((ls_month_sub - ls_monthl_sub) * 100) / ls_monthl_sub, 2)
                                    End If
                                    ListView1.Items(li_subIndex).SubItems(7).Text = Trim(ls_percent.ToString) & "%"

                                    ListView1.Items(li_subIndex).SubItems(8).Text = Trim(ls_yearl_sub.ToString)
                                    If ls_yearl_sub = 0 Then
                                        ls_percent = 100
                                    Else
                                        ls_percent = Math.Round(((ls_year_sub - ls_yearl_sub) * 100) / ls_yearl_sub, 2)
                                    End If
                                    ListView1.Items(li_subIndex).SubItems(9).Text = Trim(ls_percent.ToString) & "%"
                                End If
                            End If
                            ' The header counter gives each group a letter: Chr(64 + 1) is "A", 2
                            ' is "B", and so on.
                            li_ShowRoomRowCount = li_ShowRoomRowCount + 1
                            lvi = New ListViewItem
                            lvi.Text = " " & UCase(Chr(64 + li_ShowRoomRowCount)) & "." & lstrzview
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                            If CheckBoxX25.Checked = True Then
                                lvi.SubItems.Add(" ")
                                lvi.SubItems.Add(" ")
                                lvi.SubItems.Add(" ")
                                lvi.SubItems.Add(" ")
                            End If
                            lvi.BackColor = Color.Beige
                            lvi.UseItemStyleForSubItems = True
                            ListView1.Items.Add(lvi)
                            li_subIndex = ListView1.Items.Count - 1
                            lstrAppID = lstrzview

                            ' The closed group's subtotals are added into the grand totals only
                            ' here, when the next group begins. For the very first header they are
                            ' still zero, so nothing is added. The last group is added after the
                            ' loop ends.
                            ls_day_totle = ls_day_totle + ls_day_sub
                            ls_month_totle = ls_month_totle + ls_month_sub
                            ls_monthb_totle = ls_monthb_totle + ls_monthb_sub
                            ls_year_totle = ls_year_totle + ls_year_sub
                            ls_monthl_totle = ls_monthl_totle + ls_monthl_sub
                            ls_yearl_totle = ls_yearl_totle + ls_yearl_sub

                            ' The subtotals are reset so the new group starts accumulating from
                            ' zero.
                            ls_day_sub = 0
                            ls_month_sub = 0
                            ls_monthb_sub = 0
                            ls_year_sub = 0
                            ls_monthl_sub = 0
                            ls_yearl_sub = 0
                        End If

                        ' Each result row becomes one item row under the current group header.
                        lvi = New ListViewItem
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("ItemName")) Then
                            ls_strItemName = mds.Tables(0).Rows(j).Item("ItemName")
                        Else
                            ls_strItemName = ""
                        End If

                        ' An item is marked only when CheckBoxX24 is checked, its name contains
                        ' "消费", and GetItemDepartIsHad returns True for the name with its last two
                        ' characters removed. A name of exactly those two characters is therefore
                        ' checked as an empty string.
                        ls_delte = False
                        If CheckBoxX24.Checked = True Then
                            If InStr(ls_strItemName, "消费") > 0 Then
                                If GetItemDepartIsHad(Mid(ls_strItemName, 1, ls_strItemName.Length - 2)) = True Then ls_delte = True
                            End If
                        End If

                        ' Marked rows get the "抛" prefix and later a blue colour. Their values are
                        ' still displayed but are kept out of the group subtotals and grand
                        ' totals.
                        If ls_delte = True Then
                            lvi.Text = "  抛 " & ls_strItemName
                        Else
                            lvi.Text = "     " & ls_strItemName
                        End If

                        ' The day value is shown even when it is zero, while the later columns
                        ' show a space for zero. A null day leaves a space and adds nothing.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("DayVal")) Then 'DayVal
                            ls_month_day = mds.Tables(0).Rows(j).Item("DayVal")
                            lvi.SubItems.Add(Trim(ls_month_day.ToString))
                            If ls_delte = False Then
                                ls_day_sub = ls_day_sub + ls_month_day
                            End If
                        Else
                            lvi.SubItems.Add(" ")
                        End If

                        ' A null month value is treated as zero, because ls_month_val feeds both
                        ' percentage calculations that follow.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("MonthVal")) Then 'MonthVal
                            ls_month_val = mds.Tables(0).Rows(j).Item("MonthVal")
                            If ls_month_val = 0 Then
                                lvi.SubItems.Add(" ")
                            Else
                                lvi.SubItems.Add(Trim(ls_month_val.ToString))
                            End If
                            If ls_delte = False Then
                                ls_month_sub = ls_month_sub + ls_month_val
                            End If
                        Else
                            ls_month_val = 0
                            lvi.SubItems.Add(" ")
                        End If

                        ' In the wide layout, two blank cells are inserted here so that the
                        ' previous-month value lands in column 5, matching the header rows.
                        ' SetRowItemPlanVal later writes month plan figures into these cells.
                        If CheckBoxX25.Checked = True Then
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                        End If

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("MonthValB")) Then   'MonthValB
                            ls_month_valB = mds.Tables(0).Rows(j).Item("MonthValB")
                            If ls_month_valB = 0 Then
                                lvi.SubItems.Add(" ")
                            Else
                                lvi.SubItems.Add(Trim(ls_month_valB.ToString))
                            End If
                            If ls_delte = False Then
                                ls_monthb_sub = ls_monthb_sub + ls_month_valB
                            End If
                        Else
                            ls_month_valB = 0
                            lvi.SubItems.Add(" ")
                        End If

                        ' The item's month-on-month change uses the same rule as the subtotals: a
                        ' zero base gives 100%. Unlike the plain value cells, it is always shown.
                        If ls_month_valB = 0 Then
                            ls_percent = 100
                        Else
                            ls_percent = Math.Round(((ls_month_val - ls_month_valB) * 100) / ls_month_valB, 2)
                        End If
                        lvi.SubItems.Add(Trim(ls_percent.ToString) & "%")

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("YearVal")) Then 'YearVal
                            ls_year_val = mds.Tables(0).Rows(j).Item("YearVal")
                            If ls_year_val = 0 Then
                                lvi.SubItems.Add(" ")
                            Else
                                lvi.SubItems.Add(Trim(ls_year_val.ToString))
                            End If
                            If ls_delte = False Then
                                ls_year_sub = ls_year_sub + ls_year_val
                            End If
                        Else
                            ls_year_val = 0
                            lvi.SubItems.Add(" ")
                        End If

                        ' Two more blank cells keep last year's month value in column 10 of the
                        ' wide layout, leaving columns 8 and 9 for the year plan figures.
                        If CheckBoxX25.Checked = True Then
                            lvi.SubItems.Add(" ")
                            lvi.SubItems.Add(" ")
                        End If

                        ' ls_month_day is reused here for last year's month value. The day value
                        ' it held earlier has already been displayed and added to the subtotal.
                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("LMonthVal")) Then   'LMonthVal
                            ls_month_day = mds.Tables(0).Rows(j).Item("LMonthVal")
                            If ls_month_day = 0 Then
                                lvi.SubItems.Add(" ")
                            Else
                                lvi.SubItems.Add(Trim(ls_month_day.ToString))
                            End If
                            If ls_delte = False Then
                                ls_monthl_sub = ls_monthl_sub + ls_month_day
                            End If
                        Else
                            ls_month_day = 0
                            lvi.SubItems.Add(" ")
                        End If

                        ' This compares this month with the same month-to-date span last year. For
                        ' example, a month of 1500 against 1000 gives 50%.
                        If ls_month_day = 0 Then
                            ls_percent = 100
                        Else
                            ls_percent = Math.Round(((ls_month_val - ls_month_day) * 100) / ls_month_day, 2)
                        End If
                        lvi.SubItems.Add(Trim(ls_percent.ToString) & "%")

                        If Not IsDBNull(mds.Tables(0).Rows(j).Item("LYearVal")) Then 'LYearVal
                            ls_year_day = mds.Tables(0).Rows(j).Item("LYearVal")
                            If ls_year_day = 0 Then
                                lvi.SubItems.Add(" ")
                            Else
                                lvi.SubItems.Add(Trim(ls_year_day.ToString))
                            End If
                            If ls_delte = False Then
                                ls_yearl_sub = ls_yearl_sub + ls_year_day
                            End If
                        Else
                            ls_year_day = 0
                            lvi.SubItems.Add(" ")
                        End If

                        ' This compares this year-to-date with last year's year-to-date, with the
                        ' same zero-base rule.
                        If ls_year_day = 0 Then
                            ls_percent = 100
                        Else
                            ls_percent = Math.Round(((ls_year_val - ls_year_day) * 100) / ls_year_day, 2)
                        End If
                        lvi.SubItems.Add(Trim(ls_percent.ToString) & "%")

                        ' The previous-month value and its change cells get a light background, in
                        ' whichever layout is active.
                        If CheckBoxX25.Checked = True Then
                            lvi.SubItems(5).BackColor = Color.WhiteSmoke
                            lvi.SubItems(6).BackColor = Color.WhiteSmoke
                        Else
                            lvi.SubItems(3).BackColor = Color.WhiteSmoke
                            lvi.SubItems(4).BackColor = Color.WhiteSmoke
                        End If
                        ' Turning off the item-wide style is what lets the individual cell
                        ' background colours set above show.
                        lvi.UseItemStyleForSubItems = False

                        If ls_delte = True Then
                            lvi.ForeColor = Color.Blue
                        End If
                        ListView1.Items.Add(lvi)

                    Next

                    ' The last group never meets a following AppID, so its subtotals are added to
                    ' the totals and written into its header row here, using the same column
                    ' layouts as inside the loop.
                    If li_subIndex > 0 Then
                        ls_day_totle = ls_day_totle + ls_day_sub
                        ls_month_totle = ls_month_totle + ls_month_sub
                        ls_monthb_totle = ls_monthb_totle + ls_monthb_sub
                        ls_year_totle = ls_year_totle + ls_year_sub
                        ls_monthl_totle = ls_monthl_totle + ls_monthl_sub
                        ls_yearl_totle = ls_yearl_totle + ls_yearl_sub

                        ListView1.Items(li_subIndex).SubItems(1).Text = Trim(ls_day_sub.ToString)
                        ListView1.Items(li_subIndex).SubItems(2).Text = Trim(ls_month_sub.ToString)

                        If CheckBoxX25.Checked = True Then
                            ListView1.Items(li_subIndex).SubItems(5).Text = Trim(ls_monthb_sub.ToString)
                            If ls_monthb_sub = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_month_sub - ls_monthb_sub) * 100) / ls_monthb_sub, 2)
                            End If
                            ListView1.Items(li_subIndex).SubItems(6).Text = Trim(ls_percent.ToString) & "%"
                            ListView1.Items(li_subIndex).SubItems(7).Text = Trim(ls_year_sub.ToString)
                            ListView1.Items(li_subIndex).SubItems(10).Text = Trim(ls_monthl_sub.ToString)

                            If ls_monthl_sub = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_month_sub - ls_monthl_sub) * 100) / ls_monthl_sub, 2)
                            End If
                            ListView1.Items(li_subIndex).SubItems(11).Text = Trim(ls_percent.ToString) & "%"
                            ListView1.Items(li_subIndex).SubItems(12).Text = Trim(ls_yearl_sub.ToString)

                            If ls_yearl_sub = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_year_sub - ls_yearl_sub) * 100) / ls_yearl_sub, 2)
                            End If
                            ListView1.Items(li_subIndex).SubItems(13).Text = Trim(ls_percent.ToString) & "%"
                        Else
                            ListView1.Items(li_subIndex).SubItems(3).Text = Trim(ls_monthb_sub.ToString)
                            If ls_monthb_sub = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_month_sub - ls_monthb_sub) * 100) / ls_monthb_sub, 2)
                            End If
                            ListView1.Items(li_subIndex).SubItems(4).Text = Trim(ls_percent.ToString) & "%"
                            ListView1.Items(li_subIndex).SubItems(5).Text = Trim(ls_year_sub.ToString)
                            ListView1.Items(li_subIndex).SubItems(6).Text = Trim(ls_monthl_sub.ToString)

                            If ls_monthl_sub = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_month_sub - ls_monthl_sub) * 100) / ls_monthl_sub, 2)
                            End If
                            ListView1.Items(li_subIndex).SubItems(7).Text = Trim(ls_percent.ToString) & "%"
                            ListView1.Items(li_subIndex).SubItems(8).Text = Trim(ls_yearl_sub.ToString)

                            If ls_yearl_sub = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_year_sub - ls_yearl_sub) * 100) / ls_yearl_sub, 2)
                            End If
                            ListView1.Items(li_subIndex).SubItems(9).Text = Trim(ls_percent.ToString) & "%"

                        End If
                    End If

                    ' The grand totals from every group are written into the summary row. This
                    ' only happens when that row's index is above 0, that is, when ListView1
                    ' already held rows before this call.
                    If li_TotleIndex > 0 Then
                        ListView1.Items(li_TotleIndex).SubItems(1).Text = Trim(ls_day_totle.ToString)
                        ListView1.Items(li_TotleIndex).SubItems(2).Text = Trim(ls_month_totle.ToString)
                        If CheckBoxX25.Checked = True Then
                            ListView1.Items(li_TotleIndex).SubItems(5).Text = Trim(ls_monthb_totle.ToString)
                            If ls_monthb_totle = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_month_totle - ls_monthb_totle) * 100) / ls_monthb_totle, 2)
                            End If
                            ListView1.Items(li_TotleIndex).SubItems(6).Text = Trim(ls_percent.ToString) & "%"
                            ListView1.Items(li_TotleIndex).SubItems(7).Text = Trim(ls_year_totle.ToString)
                            ListView1.Items(li_TotleIndex).SubItems(10).Text = Trim(ls_monthl_totle.ToString)
                            If ls_monthl_totle = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_month_totle - ls_monthl_totle) * 100) / ls_monthl_totle, 2)
                            End If
                            ListView1.Items(li_TotleIndex).SubItems(11).Text = Trim(ls_percent.ToString) & "%"
                            ListView1.Items(li_TotleIndex).SubItems(12).Text = Trim(ls_yearl_totle.ToString)
                            If ls_yearl_totle = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_year_totle - ls_yearl_totle) * 100) / ls_yearl_totle, 2)
                            End If
                            ListView1.Items(li_TotleIndex).SubItems(13).Text = Trim(ls_percent.ToString) & "%"
                        Else
                            ListView1.Items(li_TotleIndex).SubItems(3).Text = Trim(ls_monthb_totle.ToString)
                            If ls_monthb_totle = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_month_totle - ls_monthb_totle) * 100) / ls_monthb_totle, 2)
                            End If
                            ListView1.Items(li_TotleIndex).SubItems(4).Text = Trim(ls_percent.ToString) & "%"
                            ListView1.Items(li_TotleIndex).SubItems(5).Text = Trim(ls_year_totle.ToString)
                            ListView1.Items(li_TotleIndex).SubItems(6).Text = Trim(ls_monthl_totle.ToString)
                            If ls_monthl_totle = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_month_totle - ls_monthl_totle) * 100) / ls_monthl_totle, 2)
                            End If
                            ListView1.Items(li_TotleIndex).SubItems(7).Text = Trim(ls_percent.ToString) & "%"
                            ListView1.Items(li_TotleIndex).SubItems(8).Text = Trim(ls_yearl_totle.ToString)
                            If ls_yearl_totle = 0 Then
                                ls_percent = 100
                            Else
                                ls_percent = Math.Round(((ls_year_totle - ls_yearl_totle) * 100) / ls_yearl_totle, 2)
                            End If
                            ListView1.Items(li_TotleIndex).SubItems(9).Text = Trim(ls_percent.ToString) & "%"
                        End If
                    End If
                End If
            End If

            ' The result set is cleared once its rows have been copied, so the data lives only in
            ' ListView1 from here on.
            mds.Clear()
        End If
        Exit Sub

' Unlike SetRowItemPlanVal, an error here is shown to the user in a message box before being
' cleared. Rows added before the error stay in the list.
err_:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Err.Clear()
    End Sub

End Class
